' Collects SMTP settings, an HTML message with a plain-text alternative, a sender, one To and one
' Cc address and attachment paths, then sends them through SmtpMailClass. The attachment button
' fills listAttachments, which the send handler reads when building the message. The send handler
' copies every control into the smtp and message objects and then shows the result code in the
' status box; any exception goes to a message box instead.
Imports AddEmailLib

Public Class Form1

  <STAThread()> _
  Public Shared Sub Main()
    Application.Run(New Form1)
  End Sub

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call

  End Sub

  Private Sub buttonAddAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAddAttachment.Click
    Dim dlg As OpenFileDialog = New OpenFileDialog
    dlg.Filter = "All files (*.*)|*.*"
    dlg.FilterIndex = 1

    ' Only an OK result adds a path, and duplicates are not checked, so the same file picked twice
    ' is attached twice.
    If dlg.ShowDialog = DialogResult.OK Then
      Me.listAttachments.Items.Add(dlg.FileName)
    End If
    dlg.Dispose()
  End Sub


  ' Send button
  Private Sub buttonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSend.Click
    ' Send message
    Try
      ' Create smtp object
      Dim smtp As SmtpMailClass = New SmtpMailClass
      smtp.SmtpServer = Me.textSMTPServer.Text
      ' Empty or non-numeric port text makes CType throw, so the Catch below shows the error and
      ' nothing is sent.
      smtp.SmtpPort = CType(Me.textSMTPPort.Text, Integer)
      smtp.SmtpSSL = Me.chkSmtpSSL.Checked
      smtp.SmtpUsername = Me.textSMTPUsername.Text
      smtp.SmtpPassword = Me.textSMTPPassword.Text
      smtp.SmtpSPA = Me.chkSmtpSPA.Checked

      ' Create message object
      Dim msg As MailMessageClass = New MailMessageClass
      msg.MessageSubject = Me.textSubject.Text
      msg.MessagePriority = MailPriority.MailPriorityHigh
      msg.MessageBody = Me.textHtmlBody.Text
      msg.MessageBodyFormat = MailFormat.MailFormatHtml
      msg.AltMessageBody = Me.textBody.Text

      ' Sender
      Dim senderAddress As MailAddressClass = New MailAddressClass
      senderAddress.Address = Me.textSenderEmail.Text
      senderAddress.Name = Me.textSenderName.Text
      msg.Sender = senderAddress

      ' Recipient
      If Me.textToEmail.Text.Length > 0 Then
        Dim recipient As MailAddressClass = New MailAddressClass
        recipient.Address = Me.textToEmail.Text
        recipient.Name = Me.textToName.Text
        msg.AddRecipient(recipient)
      End If

      ' CC recipient
      If Me.textCcEmail.Text.Length > 0 Then
        Dim recipient As MailAddressClass = New MailAddressClass
        recipient.Address = Me.textCcEmail.Text
        recipient.Name = Me.textCcName.Text
        msg.AddCcRecipient(recipient)
      End If

      ' Attachments
      Dim s
      For Each s In Me.listAttachments.Items
        Dim attach As MailAttachmentClass = New MailAttachmentClass
        ' Every item is a path string added by the attachment button.
        attach.File = CType(s, String)
        msg.AddAttachment(attach)
      Next

      ' Send message
      Dim errorMessage As String
      Dim errorCode As Integer = smtp.Send(msg, True, errorMessage)
      ' Zero means success; any other code, e.g. 3, shows as "Error 3. " followed by the returned
      ' message.
      If errorCode = 0 Then
        Me.textBoxStatus.Text = "Sent successfully!"
      Else
        Me.textBoxStatus.Text = "Error " & errorCode.ToString & ". " & errorMessage
      End If

    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error!")
    End Try
  End Sub
End Class
