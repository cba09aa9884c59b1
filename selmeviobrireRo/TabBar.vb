Imports selmevio.brireRo.TabPanelPage
Partial Friend Class TabBar
    Inherits Panel

#Region "Member"
    Private m_TabPanel As TabPanel = Nothing

    Private m_FontNormal As Font = Nothing
    Private m_FontActive As Font = Nothing
    ''' <summary>
    ''' Fixed palette: dark bar, lighter inactive tabs with white text, and a white active tab with
    ''' black text.
    ''' </summary>
    Private ColorBar As Color = Color.FromArgb(63, 82, 111)
    Private ColorPage As Color = Color.FromArgb(120, 135, 157)
    Private ColorPageActive As Color = Color.FromArgb(255, 255, 255)
    Private ColorPageText As Color = Color.FromArgb(255, 255, 255)
    Private ColorPageBorder As Color = Color.FromArgb(154, 166, 183)
    Private ColorPageTextActive As Color = Color.FromArgb(0, 0, 0)

    ''' <summary>
    ''' Upper limit in pixels for one tab's width. TabPanel pushes its own value through
    ''' MaxPageWidth.
    ''' </summary>
    Private m_MaxPageWidth As Integer = 260
    Private ReadOnly WidthClose As Integer = 18
    ''' <summary>
    ''' Space reserved for the three buttons (left, right, close), each 18 pixels wide: 3 × 18 = 54.
    ''' </summary>
    Private ReadOnly WidthButtonsAll As Integer = WidthClose * 3

    Private m_pbClose As PBCloseTab = Nothing
    Private m_pbLeft As PBLeftTab = Nothing
    Private components As System.ComponentModel.IContainer
    Private m_pbRight As PBRightTab = Nothing
    Private m_nOffsetTab As Integer = 0
    Private toolTip As ToolTip
    Private WithEvents imageList As ImageList
    Private m_nMouseInPage As Integer = -1
    Private m_MoveRightClicked As EventHandler
    Private m_MoveLeftClicked As EventHandler
    Private m_CloseClicked As EventHandler
#End Region

#Region "Method"
    Public Sub New(ByVal dockTab As TabPanel)
        ' Together these styles make the bar paint everything itself into a back buffer and
        ' repaint on every resize, which keeps tab redraws from flickering.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        ' Stored before InitializeComponent and InitControls run, so Pages already resolves during
        ' setup.
        m_TabPanel = dockTab
        InitializeComponent()
        InitControls()

        ' Bold marks the active tab, and regular is used for the others.
        m_FontActive = New Font("Arial", 9, FontStyle.Bold)
        m_FontNormal = New Font("Arial", 9, FontStyle.Regular)

        ' The tooltip texts mean move right, move left and close.
        toolTip.SetToolTip(m_pbRight, "右移")
        toolTip.SetToolTip(m_pbLeft, "左移")
        toolTip.SetToolTip(m_pbClose, "关闭")
    End Sub


    ''' <summary>
    ''' The pages belong to the TabPanel. The bar only reads them through it.
    ''' </summary>
    Private ReadOnly Property Pages() As TabPanelPageCollection
        Get
            Return m_TabPanel.Pages
        End Get
    End Property

#Region "set properties"
    Public Event MoveRightClicked As EventHandler
    Public Event MoveLeftClicked As EventHandler
    Public Event CloseClicked As EventHandler

    Public Property MaxPageWidth() As Integer
        Get
            Return m_MaxPageWidth
        End Get
        Set(ByVal Value As Integer)
            m_MaxPageWidth = Value
            CalculateTabSize()
        End Set
    End Property

    ''' <summary>
    ''' Write-only. It only toggles the close button's visibility.
    ''' </summary>
    Public WriteOnly Property ShowCloseButton() As Boolean
        Set(ByVal Value As Boolean)
            m_pbClose.Visible = Value
        End Set
    End Property

#End Region

#Region "Button click functions"

    ''' <summary>
    ''' Scrolls first and then raises MoveLeftClicked, so handlers run after the move.
    ''' </summary>
    Private Sub m_pbLeft_Click(ByVal sender As Object, ByVal e As EventArgs)
        MovePageLeft()
        OnMoveLeftClicked()
    End Sub

    ''' <summary>
    ''' Scrolls first and then raises MoveRightClicked, so handlers run after the move.
    ''' </summary>
    Private Sub m_pbRight_Click(ByVal sender As Object, ByVal e As EventArgs)
        MovePageRight()
        OnMoveRightClicked()
    End Sub

#End Region

#Region "Scroll the pages"

#End Region

#End Region

#Region "Embedded class "
    Public Class PBButton
        Inherits PictureBox

        ''' <summary>
        ''' Each tab button is 16 × 16 with a hand cursor, inside the 18 pixels the bar reserves per
        ''' button.
        ''' </summary>
        Public Sub New()
            Me.Size = New Size(16, 16)
            Me.Cursor = Cursors.Hand
        End Sub
        Shared Sub New()
            Program.Startup()

        End Sub
    End Class

    Public Class PBCloseTab
        Inherits PBButton

        Shared Sub New()
            Program.Startup()

        End Sub
    End Class

    Public Class PBLeftTab
        Inherits PBButton

        Private m_EnableImage As Image = Nothing
        Private m_DisableImage As Image = Nothing

#Region "set properties"

        Public Property EnableImage() As Image
            Get
                Return m_EnableImage
            End Get
            Set(ByVal Value As Image)
                m_EnableImage = Value
            End Set
        End Property

        Public WriteOnly Property DisableImage() As Image
            Set(ByVal Value As Image)
                m_DisableImage = Value
            End Set
        End Property
#End Region

        Shared Sub New()
            Program.Startup()

        End Sub
    End Class

    Public Class PBRightTab
        Inherits PBButton

        Private m_EnableImage As Image = Nothing
        Private m_DisableImage As Image = Nothing

#Region "set properties"
        Public Property EnableImage() As Image
            Get
                Return m_EnableImage
            End Get
            Set(ByVal Value As Image)
                m_EnableImage = Value
            End Set
        End Property

        Public WriteOnly Property DisableImage() As Image
            Set(ByVal Value As Image)
                m_DisableImage = Value
            End Set
        End Property

#End Region

        Shared Sub New()
            Program.Startup()

        End Sub
    End Class

#End Region
    Shared Sub New()
        Program.Startup()

    End Sub
End Class
