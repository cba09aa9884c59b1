Imports System.Data.OleDb
Imports solvaVel.PhoneData

Partial Public Class CallHistoryForm
    ''' <summary>
    ''' DelHistory invokes this after it has removed calls and reloaded the list. While it is
    ''' Nothing, no one is notified.
    ''' </summary>
    Public callbackfunction As NotifyOperationSuccCallbackfunction = Nothing
    ''' <summary>
    ''' Total seconds of incoming calls, and below of outgoing calls. ListCalls recomputes both from
    ''' the whole file on every call, whichever kind is selected.
    ''' </summary>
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


    ''' <summary>
    ''' ListCalls calls GetNameByNumber on this for every listed call, so it must be assigned before
    ''' the first filter node is selected.
    ''' </summary>
    Friend cContactManager As ContactManager
    ''' <summary>The call kinds in CallType order.</summary>
    Private ReadOnly mstrKinds As String() = {"All calls", "Outgoing", "Outgoing, failed", "Incoming", "Missed"}
    ''' <summary>
    ''' These are the header texts for the exports and the detail rows. Their order matches a listed
    ''' row: name, then record fields 1 to 4.
    ''' </summary>
    Private ReadOnly mstrHeads As String() = {"Name", "Number", "Type", "Time", "Duration"}

    Protected Overrides Sub InitControls()
        For Each kind As String In mstrKinds
            tvwFilter.Nodes.Add(kind)
        Next
        ' Selecting node 0 raises AfterSelect, so ListCalls runs once here and the list starts
        ' with all calls.
        tvwFilter.SelectedNode = tvwFilter.Nodes(0)
    End Sub

    ''' <summary>Lists the calls (id, number, CallType, time, seconds) of the selected kind, and the totals.</summary>
    Private Sub ListCalls() Handles tvwFilter.AfterSelect
        Dim calls As List(Of String()) = MyPhone.ReadRecords("calls.txt")
        ' The node index is cast straight to CallType. This depends on mstrKinds following the
        ' enum order, with index 0 meaning CallType.All.
        Dim kind As CallType = tvwFilter.SelectedNode.Index
        ' The lambda sums field 4 of the records whose type text equals the enum name. For
        ' example, incoming calls of 30 and 90 seconds give 120, which is shown as 00:02:00.
        Dim total = Function(t As CallType) calls.Where(Function(r) r(2) = t.ToString()).Sum(Function(r) CLng(r(4)))
        intCallInTime = total(CallType.CallIn)
        intCallOutTime = total(CallType.CallOut)
        lbl_Duration.Text = String.Format("Incoming: {0}    Outgoing: {1}", TimeSpan.FromSeconds(intCallInTime), TimeSpan.FromSeconds(intCallOutTime))
        lvwList.Items.Clear()
        For Each r As String() In calls
            If kind = CallType.All OrElse r(2) = kind.ToString() Then
                ' The first column falls back to the number when GetNameByNumber returns Nothing.
                ' Tag keeps the whole record for LoadLabel, DelHistory, ListedRows and
                ' SelectedNumber.
                lvwList.Items.Add(New ListViewItem({If(cContactManager.GetNameByNumber(r(1)), r(1)), r(3), TimeSpan.FromSeconds(CLng(r(4))).ToString()}) With {.Tag = r})
            End If
        Next
        ' Items.Clear drops the selection, so LoadLabel empties the details and disables the links
        ' here.
        LoadLabel()
    End Sub

    ''' <summary>Shows the selected call's details; the links work only while a call is selected.</summary>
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
        ' The kind text is looked up in mstrKinds by the enum value parsed from field 2.
        ' Enum.Parse throws if that field is not a CallType name.
        Dim values As String() = {item.Text, r(1), mstrKinds([Enum].Parse(GetType(CallType), r(2))), r(3), item.SubItems(2).Text}
        For i As Integer = 0 To 4
            lvwListLabel.Items.Add(mstrHeads(i)).SubItems.Add(values(i))
        Next
    End Sub

    Private Sub lvwList_ClientSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        For Each c As ColumnHeader In lvwList.Columns
            ' Integer division gives three equal columns. For example, a client width of 602 gives
            ' 602 \ 3 - 1 = 199 for each column.
            c.Width = lvwList.ClientSize.Width \ 3 - 1
        Next
    End Sub

    Private Sub DelHistory()
        If MsgBox("Delete the selected calls?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Return
        ' The ids are field 0 of each selected record, so all selected calls are deleted together.
        Dim ids = lvwList.SelectedItems.Cast(Of ListViewItem).Select(Function(i) i.Tag(0)).ToList()
        ' The file is rewritten with every record whose id was not selected. With nothing
        ' selected, it is written back unchanged.
        MyPhone.WriteRecords("calls.txt", MyPhone.ReadRecords("calls.txt").Where(Function(r) Not ids.Contains(r(0))))
        ListCalls()
        If callbackfunction IsNot Nothing Then callbackfunction()
    End Sub

    ''' <summary>The listed calls under a header row.</summary>
    Private Function ListedRows() As List(Of String())
        ' Each row is the displayed name followed by record fields 1 to 4, with the id skipped.
        ' Type stays the enum name and Duration stays raw seconds.
        Return {mstrHeads}.Concat(From i As ListViewItem In lvwList.Items Select {i.Text}.Concat(CType(i.Tag, String()).Skip(1)).ToArray()).ToList()
    End Function

    ''' <summary>The file chosen, or Nothing.</summary>
    Private Function AskFile(ByVal dlg As FileDialog, ByVal ext As String) As String
        ' Using disposes the dialog it is given, so each caller passes a new dialog.
        Using dlg
            ' For example, "xls" gives the filter "xls files|*.xls".
            dlg.Filter = ext & " files|*." & ext
            Return If(dlg.ShowDialog() = DialogResult.OK, dlg.FileName, Nothing)
        End Using
    End Function

    Private Sub ExportToExcel()
        Dim fileName As String = AskFile(New SaveFileDialog, "xls")
        If fileName Is Nothing Then Return
        Dim rows As List(Of String()) = ListedRows()
        Using xl As New ExcelTool
            For i As Integer = 0 To rows.Count - 1
                For j As Integer = 0 To 4
                    ' Cells are set from index 1, so the header row goes into row 1 and the first
                    ' call into row 2.
                    xl.SetCell(i + 1, j + 1, rows(i)(j))
                Next
            Next
            xl.SaveAs(fileName)
        End Using
    End Sub

    Private Sub btn_export2txt_Click() Handles btn_export2txt.Click
        Dim fileName As String = AskFile(New SaveFileDialog, "txt")
        ' One tab-separated line per row, with the header line first.
        If fileName IsNot Nothing Then IO.File.WriteAllLines(fileName, ListedRows().Select(Function(r) String.Join(vbTab, r)))
    End Sub

    Private Sub btnSaveToXML_Click() Handles btnSaveToXML.Click
        Dim fileName As String = AskFile(New SaveFileDialog, "xml")
        If fileName Is Nothing Then Return
        ' Every record in the file is exported, not only the calls of the selected kind, and the
        ' id is left out.
        Dim calls = <Calls><%= From r In MyPhone.ReadRecords("calls.txt") Select <Call Number=<%= r(1) %> Type=<%= r(2) %> Time=<%= r(3) %> Duration=<%= r(4) %>/> %></Calls>
        calls.Save(fileName)
    End Sub

    ''' <summary>Puts back the saved calls the phone lacks (same number, kind and time), with new ids.</summary>
    Private Sub btnRestoreXMLFile_Click() Handles btnRestoreXMLFile.Click
        Dim fileName As String = AskFile(New OpenFileDialog, "xml")
        If fileName Is Nothing Then Return
        Dim calls As List(Of String()) = MyPhone.ReadRecords("calls.txt")
        plProgress.Visible = True
        For Each c In XElement.Load(fileName).<Call>
            If Not calls.Any(Function(r) r(1) = c.@Number AndAlso r(2) = c.@Type AndAlso r(3) = c.@Time) Then
                ' The new id is the largest numeric id plus one, and it counts calls added earlier
                ' in this loop. For example, ids 3 and 7 give 8, then 9; an empty file gives 1.
                calls.Add({(calls.Select(Function(r) CInt(r(0))).DefaultIfEmpty(0).Max() + 1).ToString(), c.@Number, c.@Type, c.@Time, c.@Duration})
            End If
            ' DoEvents lets the progress panel stay painted while the loop runs on the UI thread.
            Application.DoEvents()
        Next
        ' The file is written only once, after every saved call has been checked.
        MyPhone.WriteRecords("calls.txt", calls)
        plProgress.Visible = False
        ListCalls()
    End Sub

    Private Function SelectedNumber() As String
        ' This reads field 1 of the first selected record. It needs a selection, which LoadLabel
        ' ensures by disabling the links when nothing is selected.
        Return lvwList.SelectedItems(0).Tag(1)
    End Function

    Private Sub llbSMSTo_LinkClicked() Handles llbSMSTo.LinkClicked
        Dim frm As New SendSMSForm(cContactManager)
        ' The recipient box gets a single number, which SendSMSForm.GetNumbers reads back as one
        ' recipient.
        frm.txt_To.Text = SelectedNumber()
        frm.Show()
    End Sub

    Private Sub llbTelTo_LinkClicked() Handles llbTelTo.LinkClicked
        MyPhone.Dial(SelectedNumber())
        Me.ListCalls()
    End Sub

    Private Sub llbSave_LinkClicked() Handles llbSave.LinkClicked
        Dim name As String = InputBox("Name of the new contact:")
        ' InputBox returns "" on Cancel as well as on empty input, so both stop here.
        If name = "" Then Return
        cContactManager.AddContact(name, SelectedNumber())
        ' The whole contact list is written back. The list is then reloaded so the new name
        ' replaces the number in the first column.
        MyPhone.WriteRecords("contacts.txt", cContactManager.ToRecords())
        Me.ListCalls()
    End Sub

End Class
