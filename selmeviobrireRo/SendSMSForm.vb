' Writes text messages and sends them to one or more numbers, and keeps a readable history of
' them. Recipients are typed or picked into txt_To and split by GetNumbers, and each recipient
' gets its own MyPhone.SendSMS call. Each send is written to txt_History through AddSMSContent and
' stored in mobjCurrentSendingContacts. The contact manager passed in supplies display names and
' feeds the number picker. IsSendSMS tells the caller whether a send has taken place.
Imports System.Data.OleDb
Imports selmevio.ndWin32
Imports solvaVel.PhoneData
Imports selmevio.NDConnectivity


Partial Public Class SendSMSForm : Inherits GuiBaseForm

    ''' <summary>
    ''' Becomes True only after the send loop finishes, so it stays False if nothing was sent while
    ''' the form was open.
    ''' </summary>
    Private mblnIsSendSMS As Boolean = False

    Private emptyNumber As String = String.Empty
    Private emptyContent As String = String.Empty
    Private cContactManager As ContactManager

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

    Public ReadOnly Property IsSendSMS() As Boolean
        Get
            Return mblnIsSendSMS
        End Get
    End Property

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
        ' Reuses the message handler so that the recipient count in lbl_Info updates as well. That
        ' handler ignores its arguments, so Nothing is passed.
        Me.txt_SMS_TextChanged(Nothing, Nothing)

    End Sub


    Private mobjCurrentSendingContacts As List(Of SMSData)

    ''' <summary>Adds to txt_History a message sent to (blnSent) or received from the number.</summary>
    Public Sub AddSMSContent(ByVal StrTelephoneNum As String, ByVal SendTime As DateTime, ByVal strContent As String, ByVal blnSent As Boolean)
        Dim strName As String = cContactManager.GetNameByNumber(StrTelephoneNum)
        ' Shows the name with the number in brackets, e.g. "Home (5551234)", or just the number
        ' when no name is found.
        strName = If(strName Is Nothing, StrTelephoneNum, strName & " (" & StrTelephoneNum & ")")
        Me.txt_History.AppendText(If(blnSent, "To ", "From ") & strName & "  " & SendTime.ToString("yyyy-MM-dd HH:mm:ss") & vbCrLf & strContent & vbCrLf & vbCrLf)
    End Sub

    ''' <summary>The numbers in a text, separated by ; or ,</summary>
    Friend Shared Function GetNumbers(ByVal strText As String) As String()
        ' Blank pieces are dropped, so " 123; ,456 " gives {"123", "456"}.
        Return strText.Split(";"c, ","c).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToArray()
    End Function

    Private Sub txt_SMS_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.lbl_Info.Text = Me.txt_SMS.Text.Length & " characters, " & GetNumbers(Me.txt_To.Text).Length & " recipient(s)"
    End Sub

    Private Sub btn_add_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_add.Click
        Dim frm As New PhoneNumberChooseForm(cContactManager) With {.Numbers = Me.txt_To.Text}
        ' The current text is passed in so the picker starts from it. Cancel leaves txt_To
        ' unchanged.
        If frm.ShowDialog() = DialogResult.OK Then Me.txt_To.Text = frm.SelectedNumbers()
    End Sub

    Private Sub btn_send_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_send.Click
        Dim colNumbers = GetNumbers(Me.txt_To.Text)
        If colNumbers.Length = 0 OrElse Me.txt_SMS.Text = "" Then MsgBox("Enter the recipients and the message.") : Exit Sub
        ' The list is replaced, not appended to, so it holds only the latest batch.
        mobjCurrentSendingContacts = New List(Of SMSData)
        For Each strNumber As String In colNumbers
            MyPhone.SendSMS(strNumber, Me.txt_SMS.Text)
            mobjCurrentSendingContacts.Add(New SMSData With {.Contact = strNumber, .Content = Me.txt_SMS.Text, .Time = Now, .Box = SMSData.SentBox})
            AddSMSContent(strNumber, Now, Me.txt_SMS.Text, True)
        Next
        mblnIsSendSMS = True
        Me.txt_SMS.Text = ""
    End Sub
End Class
