''' <summary>
''' A form that builds an email from the inputs and sends it. The Send handler sets up the SMTP
''' client, adds the sender, high priority, the imported HTML file and an optional recipient, then
''' shows the result. The Browse handler only fills the HTML path box that Send reads.
''' </summary>
Public Class Form1

    Private Sub buttonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSend.Click
        Try
            Dim Smtp = New AddEmailLib.SmtpMailClass
            Smtp.SmtpServer = textSMTPServer.Text
            ' CInt throws on a non-numeric or out-of-range port, and the Catch below shows that as
            ' an error box.
            Smtp.SmtpPort = CInt(textSMTPPort.Text)
            Smtp.SmtpSSL = chkSmtpSSL.Checked
            Smtp.SmtpUsername = textSMTPUsername.Text
            Smtp.SmtpPassword = textSMTPPassword.Text
            Smtp.SmtpSPA = chkSmtpSPA.Checked

            Dim Msg = New AddEmailLib.MailMessageClass
            Msg.MessageSubject = textSubject.Text
            Msg.MessagePriority = AddEmailLib.MailPriority.MailPriorityHigh

            Dim SenderAddress = New AddEmailLib.MailAddressClass
            SenderAddress.Address = Me.textSenderEmail.Text
            SenderAddress.Name = textSenderName.Text
            Msg.Sender = SenderAddress

            ' An empty path returns before any import or send takes place.
            If Me.textHtmlFile.Text.Length = 0 Then
                MessageBox.Show("Please select HTML file to import.")
                Return
            End If
            Msg.ImportHTML(Me.textHtmlFile.Text)

            ' An empty To field adds no recipient, but Send is still called.
            If textToEmail.Text.Length > 0 Then
                Dim Recipient = New AddEmailLib.MailAddressClass
                Recipient.Address = textToEmail.Text
                Recipient.Name = textToName.Text
                Msg.AddRecipient(Recipient)
            End If

            Dim statusMessage As String = ""
            Dim nRetVal = Smtp.Send(Msg, True, statusMessage)
            ' Zero means success, and any other code is shown with the status text that Send
            ' filled in.
            If nRetVal = 0 Then
                textBoxStatus.Text = "Sent successfully!"
            Else
                textBoxStatus.Text = "Error " + nRetVal.ToString + ". " + statusMessage
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "Error!")
        End Try
    End Sub

    Private Sub buttonHtmlFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonHtmlFileBrowse.Click
        Dim fd As OpenFileDialog = New OpenFileDialog()
        Dim strFileName As String

        ' Each filter is a description|pattern pair, and FilterIndex is one-based, so 1 selects
        ' the HTML entry.
        fd.Filter = "HTML Files (*.HTM;*.HTML)|*.HTM;*.HTML|All files (*.*)|*.*"
        fd.FilterIndex = 1

        If fd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            strFileName = fd.FileName
            textHtmlFile.Text = strFileName
        End If
    End Sub
End Class
