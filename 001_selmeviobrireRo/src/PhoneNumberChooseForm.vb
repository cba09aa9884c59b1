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

End Class
