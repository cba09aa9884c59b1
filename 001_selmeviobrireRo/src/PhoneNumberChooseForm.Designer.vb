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
        Me.lvwList = New System.Windows.Forms.ListView
        Me.btn_add = New selmevio.ndWin32.ndPictureButton
        Me.btn_remove = New selmevio.ndWin32.ndPictureButton
        Me.lvwSelect = New System.Windows.Forms.ListView
        Me.txt_Search = New System.Windows.Forms.TextBox
        Me.btn_OK = New selmevio.ndWin32.ndPictureButton
        Me.btn_Cancel = New selmevio.ndWin32.ndPictureButton
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.NdPanel1 = New selmevio.ndWin32.ndPanel
        For Each lvw As ListView In {Me.lvwList, Me.lvwSelect}
            lvw.View = View.Details
            lvw.FullRowSelect = True
            lvw.HideSelection = False
            lvw.Columns.Add("Name", 140)
            lvw.Columns.Add("Number", 110)
        Next
        Me.lvwList.Name = "lvwList"
        Me.lvwList.Width = 260
        Me.lvwList.Dock = DockStyle.Left
        Me.lvwSelect.Name = "lvwSelect"
        Me.lvwSelect.Dock = DockStyle.Fill
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Text = "Add >>"
        Me.btn_add.Dock = DockStyle.Top
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Text = "<< Remove"
        Me.btn_remove.Dock = DockStyle.Top
        Me.txt_Search.Name = "txt_Search"
        Me.txt_Search.Dock = DockStyle.Top
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Text = "OK"
        Me.btn_OK.Dock = DockStyle.Bottom
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.Dock = DockStyle.Bottom
        Me.NdPanel1.Name = "NdPanel1"
        Me.NdPanel1.Dock = DockStyle.Fill
        Me.NdPanel1.Controls.Add(Me.lvwSelect)
        Me.NdPanel1.Controls.Add(Me.btn_remove)
        Me.NdPanel1.Controls.Add(Me.btn_add)
        Me.NdPanel1.Controls.Add(Me.lvwList)
        Me.Controls.Add(Me.NdPanel1)
        Me.Controls.Add(Me.txt_Search)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        AddHandler Me.btn_Cancel.Click, AddressOf Me.btn_Cancel_Click
        AddHandler Me.lvwList.ColumnClick, AddressOf Me.lvwlist_ColumnClick
        Me.Name = "PhoneNumberChooseForm"
        Me.Text = "Choose numbers"
        Me.ClientSize = New Size(560, 400)
    End Sub
End Class
