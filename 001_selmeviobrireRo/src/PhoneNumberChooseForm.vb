Imports selmevio.ndWin32
Imports selmevio.iPhone
Imports solvaVel.PhoneData
Partial Public Class PhoneNumberChooseForm
    Inherits GuiBaseForm
    ''' <summary>
    ''' Pairs one contact name with one phone number.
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

        ' The reference is kept before InitializeComponent runs. ByRef would let this
        ' constructor replace the caller's variable, but it only reads it.
        cContactManager = pContactManager
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddToControl(btn_Cancel)
        AddToControl(btn_OK)
    End Sub
    ''' <summary>
    ''' This is write-only: callers pass numbers in but cannot read them back through this
    ''' property.
    ''' </summary>
    Public WriteOnly Property Numbers() As String
        Set(ByVal value As String)
            mstrNumbers = value
        End Set
    End Property
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' DialogResult is set before Close, so a caller using ShowDialog receives Cancel.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub lvwlist_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)

    End Sub

    ''' <summary>The chosen numbers, separated by ;</summary>
    Public ReadOnly Property SelectedNumbers() As String
        Get
            Return String.Join(";", Me.lvwSelect.Items.Cast(Of ListViewItem).Select(Function(i) CType(i.Tag, PairObject).Number))
        End Get
    End Property

    ''' <summary>The numbers given through Numbers start chosen; the others are listed.</summary>
    Protected Overrides Sub InitControls()
        For Each strNumber As String In mstrNumbers.Split(";"c, ","c).Select(Function(s) s.Trim()).Where(Function(s) s <> "")
            AddRow(Me.lvwSelect, New PairObject(If(cContactManager.GetNameByNumber(strNumber), strNumber), strNumber))
        Next
        FillList()
    End Sub

    ''' <summary>Lists each contact's numbers that are not chosen and match txt_Search by name or number.</summary>
    Private Sub FillList()
        Dim strSearch As String = Me.txt_Search.Text.Trim().ToLower()
        Dim colChosen As List(Of String) = Me.lvwSelect.Items.Cast(Of ListViewItem).Select(Function(i) CType(i.Tag, PairObject).Number).ToList()
        Me.lvwList.Items.Clear()
        For Each objContact As ContactDTO In cContactManager.Contacts
            Dim strName As String = ContactManager.GetName(objContact)
            For Each objProperty As PropertyDTO In objContact.PropertyList
                If Not colChosen.Contains(objProperty.Value) AndAlso (strName.ToLower().Contains(strSearch) OrElse objProperty.Value.Contains(strSearch)) Then
                    AddRow(Me.lvwList, New PairObject(strName, objProperty.Value))
                End If
            Next
        Next
    End Sub

    Private Sub AddRow(ByVal lvw As ListView, ByVal objPair As PairObject)
        Dim item As ListViewItem = lvw.Items.Add(objPair.Name)
        item.SubItems.Add(objPair.Number)
        item.Tag = objPair
    End Sub

    Private Sub txt_Search_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged
        FillList()
    End Sub

    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        For Each item As ListViewItem In Me.lvwList.SelectedItems.Cast(Of ListViewItem).ToList()
            Me.lvwList.Items.Remove(item)
            Me.lvwSelect.Items.Add(item)
        Next
    End Sub

    Private Sub btn_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_remove.Click
        For Each item As ListViewItem In Me.lvwSelect.SelectedItems.Cast(Of ListViewItem).ToList()
            Me.lvwSelect.Items.Remove(item)
        Next
        FillList()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

End Class
