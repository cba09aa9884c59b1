Partial Public Class AddNoteForm : Inherits ndWin32.GuiBaseForm
    ''' <summary>
    ''' Only btnOK_Click sets this flag, after the title check passes. AddNoteForm_FormClosing turns
    ''' it into the DialogResult, so closing through btnExit or the window's close box gives Cancel.
    ''' </summary>
    Private mblnAllowClose As Boolean = False

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        AddToControl(btnExit)
        AddToControl(btnOK)
        AddToControl(btn_Load)

        ' The closing check is attached here instead of with Handles.
        AddHandler Me.FormClosing, AddressOf AddNoteForm_FormClosing
    End Sub

    ''' <summary>
    ''' Write-only: it only fills the text box, so user edits cannot be read back through this
    ''' property.
    ''' </summary>
    Public WriteOnly Property Title() As String
        Set(ByVal Value As String)
            Me.txt_Title.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Like Title, this only fills the text box. NotesForm passes the stored note text here when it
    ''' renames a note.
    ''' </summary>
    Public WriteOnly Property Memo() As String
        Set(ByVal Value As String)
            Me.txt_Memo.Text = Value
        End Set
    End Property

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' A title made only of spaces counts as empty. NotesForm trims the title when it reads it
        ' back.
        If Me.txt_Title.Text.Trim() = "" Then
            MsgBox("Please enter a title.")
            Return
        End If
        ' The flag has to be set before Close, because Close raises FormClosing, which reads it.
        mblnAllowClose = True
        Me.Close()
    End Sub

    Private Sub btn_Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Load.Click
        Using dlg As New OpenFileDialog With {.Filter = "Text files (*.txt)|*.txt"}
            ' The chosen file replaces the whole memo text. Cancelling the dialog leaves the memo
            ' unchanged.
            If dlg.ShowDialog() = DialogResult.OK Then Me.txt_Memo.Text = IO.File.ReadAllText(dlg.FileName)
        End Using
    End Sub

    Private Sub AddNoteForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        ' The DialogResult set here is what ShowDialog returns. NotesForm writes the note only
        ' when it gets OK.
        Me.DialogResult = If(mblnAllowClose, DialogResult.OK, DialogResult.Cancel)
    End Sub
End Class
