' Builds and sends an HTML email through the AddEmailLib SMTP component, with two image files
' embedded inline. The send handler copies the server settings, sender, an optional recipient and
' two image paths from the form's controls into SmtpMailClass and MailMessageClass objects. It
' then shows the result code from Send in a status box. The two browse handlers only fill in the
' image path boxes that the send handler reads later.
Imports System.Windows.Forms
Imports System.Environment

Public Class Form1

    Public Sub New()
        MyBase.New()

        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Entry point. STAThread is needed for Windows Forms and for common dialogs such as
    ''' OpenFileDialog.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Private Sub buttonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSend.Click
        Try
            Dim oSmtpMail As New AddEmailLib.SmtpMailClass

            oSmtpMail.SmtpServer = Me.textSMTPServer.Text
            ' CInt throws on a non-numeric port such as "abc", and the Catch below shows that as a
            ' message box before any mail is sent.
            oSmtpMail.SmtpPort = CInt(Me.textSMTPPort.Text)
            oSmtpMail.SmtpSSL = Me.chkSmtpSSL.Checked
            oSmtpMail.SmtpUsername = Me.textSMTPUsername.Text
            oSmtpMail.SmtpPassword = Me.textSMTPPassword.Text
            oSmtpMail.SmtpSPA = Me.chkSmtpSPA.Checked

            Dim mailmsg As New AddEmailLib.MailMessageClass

            mailmsg.MessageSubject = Me.textSubject.Text
            mailmsg.MessagePriority = AddEmailLib.MailPriority.MailPriorityHigh
            mailmsg.MessageBody = Me.textHtmlBody.Text
            mailmsg.MessageBodyFormat =  _
                AddEmailLib.MailFormat.MailFormatHtml

            Dim senderAddress As New AddEmailLib.MailAddressClass
            senderAddress.Address = Me.textSenderEmail.Text
            senderAddress.Name = Me.textSenderName.Text
            mailmsg.Sender = senderAddress

            Dim recipient As AddEmailLib.MailAddressClass
            ' A recipient is added only when the address box is not empty; the name is used as it
            ' is.
            If Me.textToEmail.Text.Length > 0 Then
                recipient = New AddEmailLib.MailAddressClass
                recipient.Address = Me.textToEmail.Text
                recipient.Name = Me.textToName.Text
                mailmsg.AddRecipient(recipient)
            End If

            'notice the different attachments... inline, dispositions,
            'and ContentId for embedded images

            'embedded attachment 1
            Dim img1 As New AddEmailLib.MailAttachmentClass
            img1.File = Me.textImage1.Text
            img1.Inline = True
            ' The ContentId lets the HTML body refer to this image, for example with
            ' src="cid:i001", so each embedded image needs its own id.
            img1.ContentId = "i001"
            mailmsg.AddAttachment(img1)

            'embedded attachment 2
            Dim img2 As Object = New AddEmailLib.MailAttachmentClass
            img2.File = Me.textImage2.Text
            img2.Inline = True
            img2.ContentId = "i002"
            mailmsg.AddAttachment(img2)

            Dim error_desc As String, error_code As Integer
            error_code = oSmtpMail.Send(mailmsg, _
                True, error_desc)

            ' A code of 0 means success; any other code is shown together with the text that Send
            ' put into error_desc.
            If error_code = 0 Then
                Me.textBoxStatus.Text = "Sent successfully!"
            Else
                Me.textBoxStatus.Text = "Error " & _
                    CStr(error_code) & ". " & _
                    error_desc
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "Error!")
        End Try
    End Sub

    Private Sub buttonImage1Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImage1Browse.Click
        Dim myOpenFileDialog As New OpenFileDialog
        myOpenFileDialog.Filter = _
            "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*"
        ' FilterIndex 1 selects the first filter pair, so BMP, JPG and GIF files are listed first.
        myOpenFileDialog.FilterIndex = 1

        ' Cancelling the dialog leaves the current path unchanged.
        If myOpenFileDialog.ShowDialog() = DialogResult.OK Then
            Me.textImage1.Text = myOpenFileDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same as the first browse handler, but it fills textImage2, the path used for the attachment
    ''' with ContentId i002.
    ''' </summary>
    Private Sub buttonImage2Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonImage2Browse.Click
        Dim myOpenFileDialog As New OpenFileDialog
        myOpenFileDialog.Filter = _
            "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*"
        myOpenFileDialog.FilterIndex = 1

        If myOpenFileDialog.ShowDialog() = DialogResult.OK Then
            Me.textImage2.Text = myOpenFileDialog.FileName
        End If
    End Sub
End Class
