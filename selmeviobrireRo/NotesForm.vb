Imports System.Data.OleDb
Imports selmevio.ndWin32
Imports solvaVel.PhoneData
Imports selmevio.NDConnectivity

Partial Public Class NotesForm : Inherits GuiBaseForm
    ''' <summary>
    ''' Set by edits to the title or body while a note is loaded. NotesForm_FormClosing reads it to
    ''' offer a save.
    ''' </summary>
    Private mblnHasChanged As Boolean = False
    Private mblnHasAddOrDel As Boolean = False
    ''' <summary>
    ''' This stays True while the form fills the text boxes itself, so txtNotes_TextChanged does not
    ''' mark those changes as edits.
    ''' </summary>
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


    ''' <summary>A note is the phone file Notes/&lt;title&gt;.txt, its time the file's.</summary>
    Private Function NotePath(ByVal strTitle As String) As String
        ' For example, the title "Shopping" gives "Notes/Shopping.txt".
        Return "Notes/" & strTitle & ".txt"
    End Function

    Protected Overrides Sub InitControls()
        CreateConnection()
    End Sub

    Private Function LoadList() As Boolean
        ' The guard is raised before the boxes are cleared, because clearing them raises
        ' TextChanged.
        mblnOnUpdating = True
        Me.lvwList.Items.Clear()
        Me.txt_Title.Text = ""
        Me.txtNotes.Text = ""
        Me.lbl_NoteTime.Text = ""
        ' An index of -1 means no note is loaded, so SaveNote and rename refuse until a row is
        ' selected.
        mintListViewIndex = -1
        mblnHasChanged = False
        For Each strFile As String In MyPhone.GetFiles("Notes")
            ' The title is the file name without its extension. The time comes from the phone file
            ' at "Notes/" plus the name, formatted as text.
            Me.lvwList.Items.Add(IO.Path.GetFileNameWithoutExtension(strFile)).SubItems.Add(MyPhone.GetFileTime("Notes/" & strFile).ToString("yyyy-MM-dd HH:mm:ss"))
        Next
        mblnOnUpdating = False
        ' The result is the connection state, not whether any notes were listed.
        Return MyPhone.IsConnected
    End Function

    Private Sub lvwList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwList.SelectedIndexChanged
        ' Deselecting returns here, so the boxes and the tracked index still hold the previously
        ' loaded note.
        If Me.lvwList.SelectedItems.Count = 0 Then Return
        Dim item As ListViewItem = Me.lvwList.SelectedItems(0)
        mblnOnUpdating = True
        mintListViewIndex = item.Index
        Me.txt_Title.Text = item.Text
        ' The body is read from the phone on each selection; the list keeps only titles and times.
        Me.txtNotes.Text = MyPhone.ReadFile(NotePath(item.Text))
        Me.lbl_NoteTime.Text = item.SubItems(1).Text
        ' The flag is reset after loading, so only typing done later counts as a change.
        mblnHasChanged = False
        mblnOnUpdating = False
    End Sub

    Private Sub txtNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged, txt_Title.TextChanged
        ' Edits to either the title or the body mark the note changed, but only when a note is
        ' loaded and the form is not filling the boxes.
        If Not mblnOnUpdating AndAlso mintListViewIndex >= 0 Then mblnHasChanged = True
    End Sub

    ''' <summary>Add, or rename the note shown, with AddNoteForm.</summary>
    Private Sub btn_add_ren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click, btn_ren.Click
        Dim strOldTitle As String = Nothing
        Using frm As New AddNoteForm
            ' Both buttons share this handler and sender picks the mode. Add leaves strOldTitle as
            ' Nothing, so WriteNote deletes nothing.
            If sender Is btn_ren Then
                If mintListViewIndex < 0 Then Return
                strOldTitle = Me.lvwList.Items(mintListViewIndex).Text
                frm.Title = strOldTitle
                frm.Memo = MyPhone.ReadFile(NotePath(strOldTitle))
            End If
            ' The title is trimmed here. Adding a title that already exists writes over that
            ' note's file.
            If frm.ShowDialog() = DialogResult.OK Then WriteNote(strOldTitle, frm.txt_Title.Text.Trim(), frm.txt_Memo.Text)
        End Using
    End Sub

    Private Sub btn_savemodify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_savemodify.Click
        SaveNote()
    End Sub

    Private Function SaveNote() As Boolean
        ' Without a loaded note or with a blank title, this returns False. NotesForm_FormClosing
        ' uses False to keep the form open.
        If mintListViewIndex < 0 OrElse Me.txt_Title.Text.Trim() = "" Then
            MsgBox("Please select a note and enter a title.")
            Return False
        End If
        ' The old title comes from the list row at the tracked index, so editing the title box
        ' renames the note.
        WriteNote(Me.lvwList.Items(mintListViewIndex).Text, Me.txt_Title.Text.Trim(), Me.txtNotes.Text)
        Return True
    End Function

    ''' <summary>Writes a note, drops its old title, and lists it selected.</summary>
    Private Sub WriteNote(ByVal strOldTitle As String, ByVal strTitle As String, ByVal strText As String)
        MyPhone.WriteFile(NotePath(strTitle), strText)
        ' The new file is written first; the old one is removed only when the title changed.
        ' Saving under the same title just overwrites the file.
        If strOldTitle IsNot Nothing AndAlso strOldTitle <> strTitle Then MyPhone.DeleteFile(NotePath(strOldTitle))
        ' LoadList clears the list, the boxes, the index and mblnHasChanged.
        LoadList()
        For Each item As ListViewItem In Me.lvwList.Items
            ' Selecting the matching row raises SelectedIndexChanged, which reloads that note into
            ' the boxes and sets the index.
            item.Selected = item.Text = strTitle
        Next
    End Sub

    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        If MsgBox("Delete the selected notes from the phone?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Return
        ' Every selected note is deleted. With none selected, only the list is reloaded.
        For Each item As ListViewItem In Me.lvwList.SelectedItems
            MyPhone.DeleteFile(NotePath(item.Text))
        Next
        LoadList()
    End Sub

    Private Sub btn_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export.Click
        Using dlg As New FolderBrowserDialog
            If dlg.ShowDialog() <> DialogResult.OK Then Return
            For Each item As ListViewItem In Me.lvwList.SelectedItems
                ' Each selected note is copied into the chosen folder as its title plus ".txt".
                MyPhone.CopyFromPhone(NotePath(item.Text), IO.Path.Combine(dlg.SelectedPath, item.Text & ".txt"))
            Next
        End Using
    End Sub

    Private Sub NotesForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        ' Answering Yes saves. If SaveNote fails the close is cancelled, while No closes and the
        ' edits are lost.
        If mblnHasChanged AndAlso MsgBox("Save the changes to the note?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then e.Cancel = Not SaveNote()
    End Sub
End Class
