Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    <System.STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1)
    End Sub

    ''' <summary>
    ''' Builds a new client and message from the form fields on every click, so nothing carries over
    ''' between sends.
    ''' </summary>
    Private Sub buttonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSend.Click
        Try

            Dim smtp As New AddEmailLib.SmtpMailClass
            smtp.SmtpServer = textSMTPServer.Text
            ' CInt throws on an empty or non-numeric port, so nothing is sent and the Catch block
            ' shows the error instead.
            smtp.SmtpPort = CInt(textSMTPPort.Text)
            smtp.SmtpSSL = chkSmtpSSL.Checked
            smtp.SmtpUsername = textSMTPUsername.Text
            smtp.SmtpPassword = textSMTPPassword.Text
            smtp.SmtpSPA = chkSmtpSPA.Checked

            Dim message As New AddEmailLib.MailMessageClass
            message.MessageSubject = textSubject.Text
            message.MessagePriority = AddEmailLib.MailPriority.MailPriorityNormal

            ' NOTE: To select the natively Unicode-compatible MIME structure rather than 
            ' the traditional S/MIME structure, set the "MessageBodyEncoding" properties to
            ' "MailEncodingBase64" or "MailEncodingQuotedPrintable". Set them to "MailEncoding7Bit"
            ' or "MailEncoding8Bit" to force S/MIME compatibility.

            message.MessageBody = textHtmlBody.Text
            message.MessageBodyFormat = AddEmailLib.MailFormat.MailFormatHtml
            message.AltMessageBody = textBody.Text
            message.MessageBodyCharset = "unicode"
            ' The HTML body and the text alternative get matching charset and encoding so both
            ' parts carry Unicode.
            message.MessageBodyEncoding = AddEmailLib.MailEncoding.MailEncodingBase64
            message.AltMessageBodyCharset = "unicode"
            message.AltMessageBodyEncoding = AddEmailLib.MailEncoding.MailEncodingBase64

            ' set the message Sender
            Dim sender1 As New AddEmailLib.MailAddressClass
            sender1.Address = textSenderEmail.Text
            sender1.Name = textSenderName.Text
            message.Sender = sender1

            ' if there is a To recipient: add the recipient to the message recipient collection
            If textToEmail.Text.Length > 0 Then
                Dim to1 As New AddEmailLib.MailAddressClass
                to1.Address = textToEmail.Text
                to1.Name = textToName.Text
                message.AddRecipient(to1)
            End If

            ' if there is a CarbonCopy recipient: add the recipient to the message recipient collection
            If textCcEmail.Text.Length > 0 Then
                Dim cc1 As New AddEmailLib.MailAddressClass
                cc1.Address = textCcEmail.Text
                cc1.Name = textCcName.Text
                message.AddCcRecipient(cc1)
            End If

            ' send the message
            Dim result As Integer
            Dim errorMessage As String
            ' Send reports failure through its return code and errorMessage rather than by
            ' throwing; 0 means success.
            result = smtp.Send(message, True, errorMessage)
            If (result = 0) Then
                textBoxStatus.Text = "Sent successfully!"
            Else
                textBoxStatus.Text = "Error " + result.ToString + ". " + errorMessage
            End If

        Catch ex As Exception
            ' Only exceptions land here, in a dialog with just an OK button; textBoxStatus keeps
            ' its previous text.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error!")
        End Try
    End Sub

End Class
