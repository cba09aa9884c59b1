<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class PhoneNumberChooseForm
    Inherits selmevio.ndWin32.GuiBaseForm

    Friend WithEvents lvwList As System.Windows.Forms.ListView
    Private WithEvents btn_add As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_remove As selmevio.ndWin32.ndPictureButton
    Friend WithEvents lvwSelect As System.Windows.Forms.ListView
    Friend WithEvents txt_Search As System.Windows.Forms.TextBox
    Private WithEvents btn_OK As selmevio.ndWin32.ndPictureButton
    Private WithEvents btn_Cancel As selmevio.ndWin32.ndPictureButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents NdPanel1 As selmevio.ndWin32.ndPanel

    Private Sub InitializeComponent()
        Me.lvwList = New ListView With {.Width = 260, .Dock = DockStyle.Left}
        Me.btn_add = New ndWin32.ndPictureButton With {.Text = "Add >>", .Dock = DockStyle.Top}
        Me.btn_remove = New ndWin32.ndPictureButton With {.Text = "<< Remove", .Dock = DockStyle.Top}
        Me.lvwSelect = New ListView With {.Dock = DockStyle.Fill}
        Me.txt_Search = New TextBox With {.Dock = DockStyle.Top}
        Me.btn_OK = New ndWin32.ndPictureButton With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
        Me.btn_Cancel = New ndWin32.ndPictureButton With {.Text = "Cancel", .Dock = DockStyle.Bottom}
        Me.ImageList1 = New ImageList
        Me.NdPanel1 = New ndWin32.ndPanel With {.Dock = DockStyle.Fill}
        For Each lvw As ListView In {Me.lvwList, Me.lvwSelect}
            lvw.View = View.Details
            lvw.FullRowSelect = True
            lvw.Columns.Add("Name", 140)
            lvw.Columns.Add("Number", 110)
        Next
        Me.NdPanel1.Controls.AddRange(New Control() {lvwSelect, btn_remove, btn_add, lvwList})
        Me.Controls.AddRange(New Control() {NdPanel1, txt_Search, btn_Cancel, btn_OK})
        AddHandler Me.btn_Cancel.Click, AddressOf Me.btn_Cancel_Click
        AddHandler Me.lvwList.ColumnClick, AddressOf Me.lvwlist_ColumnClick
        Me.Text = "Choose numbers"
        Me.ClientSize = New Size(560, 400)
    End Sub
End Class
