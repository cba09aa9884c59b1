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


    ''' <summary>The phone folder of the notes: a note is the file Notes/&lt;title&gt;.txt, its time the file's.</summary>
    Private Const NOTES_DIR As String = "Notes/"

    Private Function NotePath(ByVal strTitle As String) As String
        Return NOTES_DIR & strTitle & ".txt"
    End Function

    Protected Overrides Sub InitControls()
        CreateConnection()
    End Sub

    ''' <summary>Lists the phone's notes (title, time) and clears the note shown; False when no phone is connected.</summary>
    Private Function LoadList() As Boolean
        mblnOnUpdating = True
        Me.lvwList.Items.Clear()
        Me.txt_Title.Text = ""
        Me.txtNotes.Text = ""
        Me.lbl_NoteTime.Text = ""
        mintListViewIndex = -1
        mblnHasChanged = False
        If MyPhone Is Nothing OrElse Not MyPhone.IsConnected Then
            mblnOnUpdating = False
            Return False
        End If
        For Each strFile As String In MyPhone.GetFiles(NOTES_DIR)
            If strFile.EndsWith(".txt") Then
                Dim item As ListViewItem = Me.lvwList.Items.Add(strFile.Substring(0, strFile.Length - 4))
                item.SubItems.Add(MyPhone.GetFileTime(NOTES_DIR & strFile).ToString("yyyy-MM-dd HH:mm:ss"))
            End If
        Next
        mblnOnUpdating = False
        Return True
    End Function

    Private Sub lvwList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwList.SelectedIndexChanged
        If Me.lvwList.SelectedItems.Count = 0 Then Return
        Dim item As ListViewItem = Me.lvwList.SelectedItems(0)
        mblnOnUpdating = True
        mintListViewIndex = item.Index
        Me.txt_Title.Text = item.Text
        Me.txtNotes.Text = MyPhone.ReadFile(NotePath(item.Text))
        Me.lbl_NoteTime.Text = item.SubItems(1).Text
        mblnHasChanged = False
        mblnOnUpdating = False
    End Sub

    Private Sub txtNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged, txt_Title.TextChanged
        If Not mblnOnUpdating AndAlso mintListViewIndex >= 0 Then mblnHasChanged = True
    End Sub

    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        EditNote(Nothing, "", "")
    End Sub

    Private Sub btn_ren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ren.Click
        If Me.lvwList.SelectedItems.Count = 0 Then
            MsgBox("Please select a note.")
            Return
        End If
        Dim strTitle As String = Me.lvwList.SelectedItems(0).Text
        EditNote(strTitle, strTitle, MyPhone.ReadFile(NotePath(strTitle)))
    End Sub

    ''' <summary>Asks for a note's title and text in AddNoteForm and writes the note to the phone (renamed when the title differs from strOldTitle).</summary>
    Private Sub EditNote(ByVal strOldTitle As String, ByVal strTitle As String, ByVal strText As String)
        Using frm As New AddNoteForm
            frm.Title = strTitle
            frm.Memo = strText
            If frm.ShowDialog() <> DialogResult.OK Then Return
            WriteNote(strOldTitle, frm.txt_Title.Text.Trim(), frm.txt_Memo.Text)
        End Using
    End Sub

    Private Sub btn_savemodify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_savemodify.Click
        SaveNote()
    End Sub

    ''' <summary>Writes the note shown to the phone; False when it was not written.</summary>
    Private Function SaveNote() As Boolean
        If mintListViewIndex < 0 Then
            MsgBox("Please select a note.")
            Return False
        End If
        If Me.txt_Title.Text.Trim() = "" Then
            MsgBox("Please enter a title.")
            Return False
        End If
        WriteNote(Me.lvwList.Items(mintListViewIndex).Text, Me.txt_Title.Text.Trim(), Me.txtNotes.Text)
        Return True
    End Function

    ''' <summary>Writes a note under its title, removes it under its old title, and lists it selected.</summary>
    Private Sub WriteNote(ByVal strOldTitle As String, ByVal strTitle As String, ByVal strText As String)
        MyPhone.WriteFile(NotePath(strTitle), strText)
        If strOldTitle IsNot Nothing AndAlso strOldTitle <> strTitle Then MyPhone.DeleteFile(NotePath(strOldTitle))
        LoadList()
        For Each item As ListViewItem In Me.lvwList.Items
            If item.Text = strTitle Then item.Selected = True
        Next
    End Sub

    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        If Me.lvwList.SelectedItems.Count = 0 Then
            MsgBox("Please select a note.")
            Return
        End If
        If MsgBox("Delete the selected notes from the phone?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Return
        For Each item As ListViewItem In Me.lvwList.SelectedItems
            MyPhone.DeleteFile(NotePath(item.Text))
        Next
        LoadList()
    End Sub

    Private Sub btn_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export.Click
        If Me.lvwList.SelectedItems.Count = 0 Then
            MsgBox("Please select a note.")
            Return
        End If
        Using dlg As New FolderBrowserDialog
            If dlg.ShowDialog() <> DialogResult.OK Then Return
            For Each item As ListViewItem In Me.lvwList.SelectedItems
                MyPhone.CopyFromPhone(NotePath(item.Text), IO.Path.Combine(dlg.SelectedPath, item.Text & ".txt"))
            Next
        End Using
    End Sub

    Private Sub NotesForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        If mblnHasChanged AndAlso MsgBox("Save the changes to the note?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then e.Cancel = Not SaveNote()
    End Sub

End Class
