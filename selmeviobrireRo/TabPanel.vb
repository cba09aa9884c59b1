Imports selmevio.brireRo.TabPanelPage
Partial Public Class TabPanel
    Inherits Panel

#Region "member"
    Private m_TabBar As TabBar = Nothing
    Private m_Pages As TabPanelPageCollection = Nothing
    Private m_nIndexSelected As Integer = -1
    Private m_HostPanel As HostPanel = Nothing

    Private m_blnShowClose As Boolean = True
    Private m_MaxPageWidth As Integer = 260
    Private m_SelectedPageChanged As EventHandler
#End Region

#Region "creator"
    ''' <summary>
    ''' The bar gets this panel as its owner and is docked to the top. The host panel goes below it,
    ''' and the page collection is created last.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        m_TabBar = New TabBar(Me)
        m_TabBar.Dock = DockStyle.Top
        Me.Controls.Add(m_TabBar)

        m_HostPanel = New HostPanel
        Me.Controls.Add(m_HostPanel)
        m_HostPanel.Location = New Point(0, m_TabBar.Height)
        ' The host fills what the bar leaves. For example, a client height of 300 with a 25-pixel
        ' bar gives a host 275 tall at y = 25.
        m_HostPanel.Size = New Size(Me.ClientSize.Width, Me.ClientSize.Height - m_TabBar.Height)
        m_Pages = New TabPanelPageCollection(Me)

    End Sub

    Private Sub InitializeComponent()
        Me.BackColor = Color.White

    End Sub

#End Region

#Region "set properties "
    Public Event SelectedPageChanged As EventHandler

    Public ReadOnly Property Pages() As TabPanelPageCollection
        Get
            Return m_Pages
        End Get
    End Property

   
    Public Property ShowCloseButton() As Boolean
        Get
            Return m_blnShowClose
        End Get
        Set(ByVal Value As Boolean)
            m_blnShowClose = Value
            m_TabBar.ShowCloseButton = Value
        End Set
    End Property

   
    ''' <summary>
    ''' Stored here and pushed to the bar, so both always hold the same width.
    ''' </summary>
    Public Property MaxPageWidth() As Integer
        Get
            Return m_MaxPageWidth
        End Get
        Set(ByVal Value As Integer)
            m_MaxPageWidth = Value
            m_TabBar.MaxPageWidth = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter reads by the stored index, which starts at -1 before any page is selected. The
    ''' setter compares by reference, so a page that is not in the collection leaves the selection
    ''' unchanged.
    ''' </summary>
    Public Property SelectedPage() As TabPanelPage
        Get
            Return m_Pages(m_nIndexSelected)
        End Get
        Set(ByVal Value As TabPanelPage)
            For i As Integer = 0 To m_Pages.Count - 1
                If m_Pages(i) Is Value Then
                    SelectedIndex = i
                End If
            Next
        End Set
    End Property

    Public Property SelectedIndex() As Integer
        Get
            Return m_nIndexSelected
        End Get
        Set(ByVal Index As Integer)
            ' Only a real change recalculates the tab sizes and raises SelectedPageChanged.
            ' Setting the same index again does nothing.
            If (m_nIndexSelected <> Index) Then
                m_nIndexSelected = Index
                m_TabBar.CalculateTabSize()
                OnSelectedPageChanged(Me, EventArgs.Empty)

            End If
        End Set
    End Property

    ''' <summary>
    ''' A title change can alter tab widths, so the sizes are recalculated.
    ''' </summary>
    Private Sub TitleChanged(ByVal sender As Object, ByVal e As EventArgs)
        m_TabBar.CalculateTabSize()
    End Sub

#End Region
    Shared Sub New()
        Program.Startup()

    End Sub
    ''' <summary>
    ''' 客户显示
    ''' </summary>
    Public Class HostPanel
        Inherits Panel

        Public Sub New()
            Me.BackColor = Color.White
        End Sub
        Shared Sub New()
            Program.Startup()

        End Sub
    End Class
End Class
