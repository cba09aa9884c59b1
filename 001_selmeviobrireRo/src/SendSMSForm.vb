Imports System.Data.OleDb
Imports selmevio.ndWin32
Imports solvaVel.PhoneData
Imports selmevio.NDConnectivity


Partial Public Class SendSMSForm : Inherits GuiBaseForm

    Private mblnIsSendSMS As Boolean = False

    Private emptyNumber As String = String.Empty
    Private emptyContent As String = String.Empty
    Private cContactManager As ContactManager

    ''' <summary>
    ''' The contact manager is stored before InitializeComponent, so the field is already set while
    ''' the designer controls are created.
    ''' </summary>
    Public Sub New(ByRef pContactManager As ContactManager)

        ' 此调用是设计器所必需的。
        cContactManager = pContactManager

        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        AddToControl(btn_Exit)
        AddToControl(btn_send)

    End Sub

    Protected Overrides Sub InitControls()
    End Sub

    ''' <summary>
    ''' Stays False until mblnIsSendSMS is set by this class.
    ''' </summary>
    Public ReadOnly Property IsSendSMS() As Boolean
        Get
            Return mblnIsSendSMS
        End Get
    End Property

    ''' <summary>
    ''' Forwards to the four-argument overload with the last flag fixed to False.
    ''' </summary>
    Public Sub AddSMSContent(ByVal StrTelephoneNum As String, ByVal SendTime As DateTime, ByVal strContent As String)
        AddSMSContent(StrTelephoneNum, SendTime, strContent, False)
    End Sub

#Region "用户操作响应方法"
    Private Sub txt_SMS_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
#End Region

    Private Sub txt_To_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The recipient change reruns the message-text handler with Nothing for sender and args,
        ' so that handler must not use either.
        Me.txt_SMS_TextChanged(Nothing, Nothing)

    End Sub


    Private mobjCurrentSendingContacts As List(Of SMSData)

    ''' <summary>
    ''' Adds a message to the history: a sent one (blnSent) to the number, or one from it.
    ''' </summary>
    Public Sub AddSMSContent(ByVal StrTelephoneNum As String, ByVal SendTime As DateTime, ByVal strContent As String, ByVal blnSent As Boolean)
        Dim strName As String = cContactManager.GetNameByNumber(StrTelephoneNum)
        If strName Is Nothing Then strName = StrTelephoneNum Else strName = strName & " (" & StrTelephoneNum & ")"
        Me.txt_History.AppendText(If(blnSent, "To ", "From ") & strName & "  " & SendTime.ToString("yyyy-MM-dd HH:mm:ss") & vbCrLf & strContent & vbCrLf & vbCrLf)
    End Sub

    ''' <summary>The numbers in txt_To, separated by ; or ,</summary>
    Private Function GetNumbers() As String()
        Return Me.txt_To.Text.Split(";"c, ","c).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToArray()
    End Function

    Private Sub txt_SMS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.lbl_Info.Text = Me.txt_SMS.Text.Length & " characters, " & GetNumbers().Length & " recipient(s)"
    End Sub

    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        Dim frm As New PhoneNumberChooseForm(cContactManager)
        frm.Numbers = Me.txt_To.Text
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then Me.txt_To.Text = frm.SelectedNumbers
        frm.Dispose()
    End Sub

    Private Sub btn_send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_send.Click
        If GetNumbers().Length = 0 Then
            MsgBox("Please enter a recipient.")
            Exit Sub
        End If
        If Me.txt_SMS.Text = "" Then
            MsgBox("Please enter the message.")
            Exit Sub
        End If
        mobjCurrentSendingContacts = New List(Of SMSData)
        For Each strNumber As String In GetNumbers()
            Dim objSMS As New SMSData With {.Contact = strNumber, .Content = Me.txt_SMS.Text, .Time = DateTime.Now, .Box = SMSData.SentBox}
            MyPhone.SendSMS(objSMS.Contact, objSMS.Content)
            mobjCurrentSendingContacts.Add(objSMS)
            AddSMSContent(objSMS.Contact, objSMS.Time, objSMS.Content, True)
        Next
        mblnIsSendSMS = True
        Me.txt_SMS.Text = ""
    End Sub
End Class
