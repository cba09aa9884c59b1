Public Class TabPanelPage
#Region "member"
    Private m_strTitle As String = ""
    Private m_objCtrl As Object = Nothing
    Private m_Border As Rectangle = Rectangle.Empty
    ''' <summary>
    ''' Friend field that stays 0 until code in this assembly sets it.
    ''' </summary>
    Friend WidthText As Integer = 0
#End Region

#Region "set property"
    ''' <summary>
    ''' Rejects a null form with ArgumentNullException. The title is taken from the given text.
    ''' </summary>
    Public Sub New(ByVal PageForm As Object, ByVal text As String)
        If PageForm Is Nothing Then
            Throw New ArgumentNullException("Control")
        End If
        m_objCtrl = PageForm
        m_strTitle = text
    End Sub

    ''' <summary>
    ''' This overload does not check for null and leaves the title at its initial empty value.
    ''' </summary>
    Public Sub New(ByVal PageForm As Object)
        m_objCtrl = PageForm
    End Sub
    Public ReadOnly Property PageForm() As Object
        Get
            Return m_objCtrl
        End Get
        
    End Property

    Public Property Text() As String
        Get
            Return m_strTitle
        End Get
        Set(ByVal Value As String)
            m_strTitle = Value
            RaiseEvent TitleChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Event TitleChanged As EventHandler

    Public Property Visible() As Boolean
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' nothing to do
        End Set
    End Property

    ''' <summary>
    ''' Friend write-only setters: only this assembly sets the selection, border, owner panel and
    ''' tooltip state, and none of them can be read back here.
    ''' </summary>
    Friend WriteOnly Property Selected() As Boolean
        Set(ByVal Value As Boolean)
            m_blnSelected = Value
        End Set
    End Property

    Friend WriteOnly Property Border() As Rectangle
        Set(ByVal Value As Rectangle)
            m_Border = Value
        End Set
    End Property

    Friend WriteOnly Property TabPanel() As TabPanel
        Set(ByVal Value As TabPanel)
            m_TabPanel = Value
        End Set
    End Property

    Friend WriteOnly Property ShowToolTip() As Boolean
        Set(ByVal Value As Boolean)
            m_blnShowToolTip = Value
        End Set
    End Property

    Private m_blnSelected As Boolean = False
    Private m_blnShowToolTip As Boolean = False
    Private m_TabPanel As TabPanel = Nothing
#End Region

#Region "event"
    ''' <summary>
    ''' Closes the page: a form closes and its page leaves the collection; any other control
    ''' leaves at once.
    ''' </summary>
    Public Sub Close()
        Dim frm As Form = TryCast(m_objCtrl, Form)
        If frm IsNot Nothing Then
            frm.Close()
        ElseIf m_TabPanel IsNot Nothing Then
            m_TabPanel.Pages.RemovePage(Me)
        End If
    End Sub

#End Region
    Shared Sub New()
        Program.Startup()

    End Sub
End Class
