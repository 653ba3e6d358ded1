' Handles the send button by building an SMTP client and a message from the form fields, then
' sending it through AddEmailLib and reporting the result on the page. The message carries an HTML
' body plus a plain-text alternative, both set to the "unicode" charset and quoted-printable
' encoding. A nonzero result code from Send goes to the status label, while any exception goes to
' the validator instead.
Imports System.Web.UI.WebControls
Imports AddEmailLib

Partial Public Class _Default 
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub buttonSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonSend.Click

        ' Clear the validator and the status label first, so only this click's outcome is shown.
        validator1.ErrorMessage = ""
        validator1.IsValid = True
        labelStatus.Text = ""

        Try
            Dim smtp As SmtpMailClass = New SmtpMailClass
            smtp.SmtpServer = textSmtpServer.Text
            ' Integer.Parse throws on an empty or non-numeric port; the Catch below turns that
            ' into a validator error.
            smtp.SmtpPort = Integer.Parse(textSmtpPort.Text)
            If chkSmtpSSL.Checked Then
                smtp.SmtpSSL = True
            End If
            smtp.SmtpUsername = textSmtpUsername.Text
            smtp.SmtpPassword = textSmtpPassword.Text
            If chkSmtpSPA.Checked Then
                smtp.SmtpSPA = True
            End If

            Dim msg As MailMessageClass = New MailMessageClass
            msg.MessageSubject = textSubject.Text
            msg.MessagePriority = MailPriority.MailPriorityNormal
            msg.MessageBody = textHtmlBody.Text
            msg.MessageBodyFormat = MailFormat.MailFormatHtml
            msg.AltMessageBody = textBody.Text
            msg.MessageBodyCharset = "unicode"
            msg.MessageBodyEncoding = MailEncoding.MailEncodingQuotedPrintable
            msg.AltMessageBodyCharset = "unicode"
            msg.AltMessageBodyEncoding = MailEncoding.MailEncodingQuotedPrintable

            Dim addr As AddEmailLib.MailAddressClass = New AddEmailLib.MailAddressClass
            addr.Address = textSenderEmail.Text
            addr.Name = textSenderName.Text
            msg.Sender = addr

            ' An empty To or Cc address field means that recipient is skipped entirely, and its
            ' name field is ignored.
            If textToEmail.Text.Length > 0 Then
                addr = New AddEmailLib.MailAddressClass
                addr.Address = textToEmail.Text
                addr.Name = textToName.Text
                msg.AddRecipient(addr)
            End If

            If textCcEmail.Text.Length > 0 Then
                addr = New AddEmailLib.MailAddressClass
                addr.Address = textCcEmail.Text
                addr.Name = textCcName.Text
                msg.AddCcRecipient(addr)
            End If

            Dim errorMessage As String = ""
            Dim resultCode As Integer

            resultCode = smtp.Send(msg, True, errorMessage)
            ' Only 0 counts as success; any other code is shown together with the HTML-encoded
            ' errorMessage.
            If resultCode = 0 Then
                labelStatus.Text = "Sent successfully!"
            Else
                labelStatus.Text = "Error " & resultCode.ToString & ". " + Server.HtmlEncode(errorMessage)
            End If
        Catch ex As Exception
            ' The exception text is HTML-encoded before it is shown on the page.
            validator1.ErrorMessage = Server.HtmlEncode(ex.Message)
            validator1.IsValid = False
        End Try

    End Sub

End Class
