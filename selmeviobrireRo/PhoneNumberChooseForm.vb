' Lets the user pick message recipients with two lists: lvwList holds candidate numbers from every
' contact, and lvwSelect holds the chosen ones. InitControls seeds lvwSelect from the string set
' through Numbers, so Numbers must be set before it runs. FillList then rebuilds the candidates
' and leaves out anything already chosen, so a number sits in only one list. The add and remove
' buttons move rows between the lists and refill. SelectedNumbers returns the chosen list as the
' dialog's result.
Imports selmevio.ndWin32
Imports selmevio.iPhone
Imports solvaVel.PhoneData
Partial Public Class PhoneNumberChooseForm
    Inherits GuiBaseForm
    ''' <summary>
    ''' One row's data: column 0 shows Name, column 1 shows Number, and the whole pair is kept in
    ''' the row's Tag.
    ''' </summary>
    Private Structure PairObject
        Dim Name As String
        Dim Number As String
        Public Sub New(ByVal name As String, ByVal num As String)
            Me.Name = name
            Me.Number = num
        End Sub
    End Structure
    Private cContactManager As ContactManager
    Private mblnSort As Boolean = False
    Private mstrNumbers As String = ""
    Public Sub New(ByRef pContactManager As ContactManager)

        cContactManager = pContactManager
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddToControl(btn_Cancel)
        AddToControl(btn_OK)
    End Sub
    Public WriteOnly Property Numbers() As String
        Set(ByVal value As String)
            mstrNumbers = value
        End Set
    End Property
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub lvwlist_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)

    End Sub

    ''' <summary>The chosen numbers, separated by ;</summary>
    Public Function SelectedNumbers() As String
        ' Reads column 1 of every chosen row, so an empty lvwSelect gives "".
        Return String.Join(";", Me.lvwSelect.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
    End Function

    ''' <summary>The numbers given through Numbers start chosen.</summary>
    Protected Overrides Sub InitControls()
        ' GetNumbers splits the incoming string. Each number shows its contact name if one is
        ' known, and otherwise the number itself.
        For Each strNumber As String In SendSMSForm.GetNumbers(mstrNumbers)
            AddRow(Me.lvwSelect, New PairObject(If(cContactManager.GetNameByNumber(strNumber), strNumber), strNumber))
        Next
        FillList()
    End Sub

    ''' <summary>Lists the unchosen numbers matching txt_Search by name or number.</summary>
    Private Sub FillList()
        Dim strSearch As String = Me.txt_Search.Text.Trim().ToLower()
        ' With nothing chosen, Split returns a single empty entry, so the only values excluded are
        ' empty ones.
        Dim colChosen As String() = SelectedNumbers().Split(";"c)
        Me.lvwList.Items.Clear()
        For Each objContact As ContactDTO In cContactManager.Contacts
            Dim strName As String = ContactManager.GetName(objContact)
            For Each objProperty As PropertyDTO In objContact.PropertyList
                ' Every property in a contact's PropertyList becomes a candidate, with no filter
                ' on property type. Name matching ignores case. The number is compared with the
                ' lowered search text as is. An empty search matches everything, because
                ' Contains("") is True.
                If Not colChosen.Contains(objProperty.Value) AndAlso (strName.ToLower().Contains(strSearch) OrElse objProperty.Value.Contains(strSearch)) Then AddRow(Me.lvwList, New PairObject(strName, objProperty.Value))
            Next
        Next
    End Sub

    Private Sub AddRow(ByVal lvw As ListView, ByVal objPair As PairObject)
        lvw.Items.Add(New ListViewItem({objPair.Name, objPair.Number}) With {.Tag = objPair})
    End Sub

    Private Sub txt_Search_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Search.TextChanged
        FillList()
    End Sub

    ''' <summary>Moves the selected rows to lvwSelect (btn_add) or back (btn_remove).</summary>
    Private Sub btn_add_remove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_add.Click, btn_remove.Click
        ' ToList takes a snapshot because Remove changes SelectedItems during the loop. The item
        ' is removed first because a ListViewItem can belong to only one ListView at a time. A row
        ' removed from lvwSelect is simply dropped, and FillList brings it back to lvwList if it
        ' matches the search.
        For Each item As ListViewItem In If(sender Is btn_add, Me.lvwList, Me.lvwSelect).SelectedItems.Cast(Of ListViewItem).ToList()
            item.Remove()
            If sender Is btn_add Then Me.lvwSelect.Items.Add(item)
        Next
        FillList()
    End Sub
End Class
