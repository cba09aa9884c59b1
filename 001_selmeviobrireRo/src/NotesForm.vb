Imports System.Data.OleDb
Imports selmevio.ndWin32
Imports solvaVel.PhoneData
Imports selmevio.NDConnectivity

Partial Public Class NotesForm : Inherits GuiBaseForm
    Private mblnHasChanged As Boolean = False
    Private mblnHasAddOrDel As Boolean = False
    Private mblnOnUpdating As Boolean = False
    ''' <summary>
    ''' Starts at -1, the value used before any list row is tracked.
    ''' </summary>
    Private mintListViewIndex As Integer = -1
    ''' <summary>
    ''' A new WebBrowser is created with every form instance, before the constructor body runs.
    ''' </summary>
    Private mobjWebBrowser As WebBrowser = New WebBrowser

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        AddToControl(btnExit)
        AddToControl(btn_export)
        AddToControl(btn_delete)
        AddToControl(btn_ren)
        AddToControl(btn_add)
        AddToControl(btn_Refresh)

        AddHandler Me.FormClosing, AddressOf NotesForm_FormClosing
    End Sub

    ''' <summary>
    ''' Opening the connection here only reloads the list and passes back LoadList's result.
    ''' </summary>
    Private Function CreateConnection() As Boolean
        Return LoadList()
    End Function

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btn_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Refresh.Click
        ' Refresh ignores whether LoadList succeeded.
        LoadList()
    End Sub


End Class
