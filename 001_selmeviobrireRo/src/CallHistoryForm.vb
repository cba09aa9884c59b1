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


    Friend cContactManager As ContactManager

    ''' <summary>The call kinds in CallType order, as the filter tree shows them.</summary>
    Private ReadOnly mstrKinds As String() = {"All calls", "Outgoing", "Outgoing, failed", "Incoming", "Missed"}

    ''' <summary>
    ''' Fills the filter tree with the call kinds and selects all calls, which lists them.
    ''' </summary>
    Protected Overrides Sub InitControls()
        For Each kind As CallType In [Enum].GetValues(GetType(CallType))
            tvwFilter.Nodes.Add(New TreeNode(mstrKinds(kind)) With {.Tag = kind})
        Next
        tvwFilter.SelectedNode = tvwFilter.Nodes(0)
    End Sub

    Private Sub tvwFilter_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwFilter.AfterSelect
        Me.ListCalls()
    End Sub

    ''' <summary>
    ''' Lists the phone's calls (calls.txt: id, number, CallType name, time, duration in seconds) of the
    ''' kind selected in the filter, and shows the total time of the calls in and out.
    ''' </summary>
    Private Sub ListCalls()
        Dim calls As List(Of String()) = MyPhone.ReadRecords("calls.txt")
        Dim kind As CallType = tvwFilter.SelectedNode.Tag
        intCallInTime = calls.Where(Function(r) r(2) = CallType.CallIn.ToString()).Sum(Function(r) CLng(r(4)))
        intCallOutTime = calls.Where(Function(r) r(2) = CallType.CallOut.ToString()).Sum(Function(r) CLng(r(4)))
        lbl_Duration.Text = String.Format("Incoming: {0}    Outgoing: {1}", TimeSpan.FromSeconds(intCallInTime), TimeSpan.FromSeconds(intCallOutTime))
        lvwList.Items.Clear()
        For Each r As String() In calls
            If kind = CallType.All OrElse r(2) = kind.ToString() Then
                lvwList.Items.Add(New ListViewItem(New String() {If(cContactManager.GetNameByNumber(r(1)), r(1)), r(3), TimeSpan.FromSeconds(CLng(r(4))).ToString()}) With {.Tag = r})
            End If
        Next
        LoadLabel()
    End Sub

    ''' <summary>
    ''' Shows the selected call's details; the links work only while a call is selected, and saving
    ''' as a contact only while its number has no contact.
    ''' </summary>
    Private Sub LoadLabel()
        lvwListLabel.Items.Clear()
        lbContact.Text = ""
        lbTime.Text = ""
        flowLayoutPanel.Enabled = lvwList.SelectedItems.Count > 0
        If lvwList.SelectedItems.Count = 0 Then Return
        Dim item As ListViewItem = lvwList.SelectedItems(0)
        Dim r As String() = item.Tag
        lbContact.Text = item.Text
        lbTime.Text = r(3)
        Dim titles As String() = {"Name", "Number", "Type", "Time", "Duration"}
        Dim values As String() = {item.Text, r(1), mstrKinds([Enum].Parse(GetType(CallType), r(2))), r(3), item.SubItems(2).Text}
        For i As Integer = 0 To titles.Length - 1
            lvwListLabel.Items.Add(titles(i)).SubItems.Add(values(i))
        Next
        llbSave.Enabled = cContactManager.GetNameByNumber(r(1)) Is Nothing
    End Sub

    ''' <summary>Shares the list's width among its columns: name and time two fifths each, duration the rest.</summary>
    Private Sub lvwList_ClientSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim part As Integer = lvwList.ClientSize.Width * 2 \ 5
        lvwList.Columns(0).Width = part
        lvwList.Columns(1).Width = part
        lvwList.Columns(2).Width = lvwList.ClientSize.Width - 2 * part - 1
    End Sub

    ''' <summary>Removes the selected calls from the phone after a confirmation, then tells callbackfunction.</summary>
    Private Sub DelHistory()
        If lvwList.SelectedItems.Count = 0 Then
            MsgBox("Select the calls to delete.")
            Return
        End If
        If MsgBox("Delete the " & lvwList.SelectedItems.Count & " selected call(s)?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Return
        Dim ids As List(Of String) = lvwList.SelectedItems.Cast(Of ListViewItem).Select(Function(i) DirectCast(i.Tag, String())(0)).ToList()
        MyPhone.WriteRecords("calls.txt", MyPhone.ReadRecords("calls.txt").Where(Function(r) Not ids.Contains(r(0))))
        ListCalls()
        If callbackfunction IsNot Nothing Then callbackfunction()
    End Sub

    ''' <summary>The listed calls under a header row, as the exports write them.</summary>
    Private Function ListedRows() As List(Of String())
        Dim rows As New List(Of String()) From {New String() {"Name", "Number", "Type", "Time", "Duration"}}
        For Each item As ListViewItem In lvwList.Items
            Dim r As String() = item.Tag
            rows.Add(New String() {item.Text, r(1), r(2), r(3), r(4)})
        Next
        Return rows
    End Function

    ''' <summary>The file the user chooses to save to, or Nothing.</summary>
    Private Function AskSaveFile(ByVal filter As String) As String
        Using dlg As New SaveFileDialog With {.Filter = filter}
            If dlg.ShowDialog() <> DialogResult.OK Then Return Nothing
            Return dlg.FileName
        End Using
    End Function

    Private Sub ExportToExcel()
        Dim fileName As String = AskSaveFile("Excel files (*.xls)|*.xls")
        If fileName Is Nothing Then Return
        Dim rows As List(Of String()) = ListedRows()
        Using xl As New ExcelTool
            For i As Integer = 0 To rows.Count - 1
                For j As Integer = 0 To rows(i).Length - 1
                    xl.SetCell(i + 1, j + 1, rows(i)(j))
                Next
            Next
            xl.SaveAs(fileName)
        End Using
    End Sub

    ''' <summary>Writes the listed calls to a text file, a call a line, tab-separated.</summary>
    Private Sub btn_export2txt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export2txt.Click
        Dim fileName As String = AskSaveFile("Text files (*.txt)|*.txt")
        If fileName Is Nothing Then Return
        IO.File.WriteAllLines(fileName, ListedRows().Select(Function(r) String.Join(vbTab, r)))
    End Sub

    ''' <summary>Saves all the phone's calls to an XML file, a Call element each.</summary>
    Private Sub btnSaveToXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveToXML.Click
        Dim fileName As String = AskSaveFile("XML files (*.xml)|*.xml")
        If fileName Is Nothing Then Return
        Dim calls = <Calls><%= From r In MyPhone.ReadRecords("calls.txt") Select <Call Id=<%= r(0) %> Number=<%= r(1) %> Type=<%= r(2) %> Time=<%= r(3) %> Duration=<%= r(4) %>/> %></Calls>
        calls.Save(fileName)
    End Sub

    ''' <summary>
    ''' Puts the calls of a saved XML file that the phone lacks (none with the same number, kind and
    ''' time) back on it, each with a new id.
    ''' </summary>
    Private Sub btnRestoreXMLFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestoreXMLFile.Click
        Dim fileName As String
        Using dlg As New OpenFileDialog With {.Filter = "XML files (*.xml)|*.xml"}
            If dlg.ShowDialog() <> DialogResult.OK Then Return
            fileName = dlg.FileName
        End Using
        Dim saved = XElement.Load(fileName).<Call>.ToList()
        Dim calls As List(Of String()) = MyPhone.ReadRecords("calls.txt")
        lblProgressPrompt.Text = "Restoring calls..."
        progressBar.Maximum = saved.Count
        progressBar.Value = 0
        plProgress.Visible = True
        For Each c In saved
            If Not calls.Any(Function(r) r(1) = c.@Number AndAlso r(2) = c.@Type AndAlso r(3) = c.@Time) Then
                Dim id As Integer = calls.Select(Function(r) CInt(r(0))).DefaultIfEmpty(0).Max() + 1
                calls.Add(New String() {id.ToString(), c.@Number, c.@Type, c.@Time, c.@Duration})
            End If
            progressBar.Value += 1
            Application.DoEvents()
        Next
        MyPhone.WriteRecords("calls.txt", calls)
        plProgress.Visible = False
        ListCalls()
    End Sub

    ''' <summary>The number of the selected call.</summary>
    Private Function SelectedNumber() As String
        Return DirectCast(lvwList.SelectedItems(0).Tag, String())(1)
    End Function

    Private Sub llbSMSTo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbSMSTo.LinkClicked
        Dim frm As New SendSMSForm(cContactManager)
        frm.txt_To.Text = SelectedNumber()
        frm.Show()
    End Sub

    Private Sub llbTelTo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbTelTo.LinkClicked
        MyPhone.Dial(SelectedNumber())
        Me.ListCalls()
    End Sub

    ''' <summary>Saves the selected call's number as a new contact, under a name the user gives.</summary>
    Private Sub llbSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbSave.LinkClicked
        Dim name As String = InputBox("Name of the new contact:", "Save as contact")
        If name = "" Then Return
        cContactManager.AddContact(name, SelectedNumber())
        MyPhone.WriteRecords("contacts.txt", cContactManager.ToRecords())
        Me.ListCalls()
    End Sub

End Class
