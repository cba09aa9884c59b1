Imports System.Data.OleDb
Imports solvaVel.PhoneData

Partial Public Class CallHistoryForm
    Public callbackfunction As NotifyOperationSuccCallbackfunction = Nothing
    Private intCallInTime As Long = 0
    Private intCallOutTime As Long = 0

    ''' <summary>
    ''' Buttons are registered with AddToControl after InitializeComponent, because the button
    ''' fields are Nothing until it has run.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        AddToControl(btnExit)
        AddToControl(btn_delete)
        AddToControl(btn_export2excel)
        AddToControl(btn_export2txt)

        AddToControl(btnSaveToXML)
        AddToControl(btnRestoreXMLFile)

        ' Form resizes reuse the list view's size handler, so both events run the same code.
        AddHandler Me.Resize, AddressOf lvwList_ClientSizeChanged
    End Sub

    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        Me.DelHistory()
    End Sub

    Private Sub btn_export2excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export2excel.Click
        Me.ExportToExcel()
    End Sub


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A new list selection reloads the detail labels.
    ''' </summary>
    Private Sub lvwList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadLabel()
    End Sub

    Private Sub lvwListLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub lvwListLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub


End Class
