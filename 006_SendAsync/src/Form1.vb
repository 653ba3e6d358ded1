' A Windows Forms window collects SMTP settings, a sender, one optional To and one optional Cc
' recipient, HTML and plain-text bodies and attachment paths, then starts an asynchronous send
' through one shared SmtpMailClass instance. The Send button doubles as Cancel, and its caption is
' the only state deciding whether a click starts a send or cancels the message number that
' SendAsync returned. Status and progress events from the same mail object update the status box,
' and the canceled, sent and failed statuses restore the caption to "Send!".
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

Imports AddEmailLib


Public Class Form1

    ''' <summary>
    ''' WithEvents wires this single instance to OnEmailStatusChange and OnEmailProgress; each send
    ''' reassigns its server settings before sending.
    ''' </summary>
    Private WithEvents objSmtpMail As New SmtpMailClass()
    ''' <summary>
    ''' Holds the number returned by the latest SendAsync so a later Cancel click targets that
    ''' message; it is 0 until the first send.
    ''' </summary>
    Private currentMessageNumber As Int32 = 0

    Public Sub New()
        MyBase.New()

        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
    End Sub

    '
    ' The main entry point for the application.
    '
    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Private Sub buttonAddAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAddAttachment.Click
        Dim ofd As New OpenFileDialog()

        ofd.Filter = "All files (*.*)|*.*"
        ofd.FilterIndex = 1
        If ofd.ShowDialog = DialogResult.OK Then
            ' Paths are added as picked, so choosing the same file twice lists it twice.
            listAttachments.Items.Add(ofd.FileName)
        End If
        ofd.Dispose()
    End Sub

    Private Sub buttonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSend.Click
        Try
            ' The caption reads "Cancel" only between a successful SendAsync call and a canceled,
            ' sent or failed status event.
            If buttonSend.Text = "Cancel" Then
                objSmtpMail.Cancel(currentMessageNumber)
                Return
            End If

            objSmtpMail.SmtpServer = textSMTPServer.Text()
            ' A non-numeric port makes CInt throw; the Catch below shows the error and nothing is
            ' sent.
            objSmtpMail.SmtpPort = CInt(textSMTPPort.Text)
            objSmtpMail.SmtpSSL = chkSmtpSSL.Checked
            objSmtpMail.SmtpUsername = textSMTPUsername.Text
            objSmtpMail.SmtpPassword = textSMTPPassword.Text
            objSmtpMail.SmtpSPA = chkSmtpSPA.Checked

            ' --- Populate message properties
            Dim mailMesg As New MailMessageClass()

            mailMesg.MessageSubject = textSubject.Text
            mailMesg.MessagePriority = MailPriority.MailPriorityLow
            ' The HTML text is the main body and the plain text the alternative body.
            mailMesg.MessageBody = textHtmlBody.Text
            mailMesg.MessageBodyFormat = MailFormat.MailFormatHtml
            mailMesg.AltMessageBody = textBody.Text

            Dim SenderEmail As New MailAddressClass()
            SenderEmail.Address = textSenderEmail.Text
            SenderEmail.Name = textSenderName.Text
            mailMesg.Sender = SenderEmail

            ' An empty address field skips that recipient entirely, and the name field is then
            ' ignored.
            If textToEmail.Text.Length > 0 Then
                Dim ToEmail As New MailAddressClass()
                ToEmail.Address = textToEmail.Text
                ToEmail.Name = textToName.Text
                mailMesg.AddRecipient(ToEmail)
            End If


            If textCcEmail.Text.Length > 0 Then
                Dim CcEmail As New MailAddressClass()
                CcEmail.Address = textCcEmail.Text
                CcEmail.Name = textCcName.Text
                mailMesg.AddCcRecipient(CcEmail)
            End If

            For Each file As Object In (listAttachments.Items)
                Dim attachObj As New MailAttachmentClass()

                attachObj.File = CStr(file)
                mailMesg.AddAttachment(attachObj)
            Next file

            ' The caption changes only if SendAsync returns without throwing.
            currentMessageNumber = objSmtpMail.SendAsync(mailMesg, True)

            buttonSend.Text = "Cancel"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OKOnly, "Error!")
        End Try
    End Sub

    Private Sub OnEmailStatusChange(ByVal messageNumber As Integer, ByVal newStatus As Integer) Handles objSmtpMail.OnStatusChange
        ' Queued and Sending leave the caption as "Cancel", so the send can still be canceled.
        Select Case newStatus
            Case MailStatus.MailStatusQueued
                textBoxStatus.Text = "Queued"
            Case MailStatus.MailStatusSending
                textBoxStatus.Text = "Sending..."
            Case MailStatus.MailStatusCanceled
                textBoxStatus.Text = "Canceled"
                buttonSend.Text = "Send!"
            Case MailStatus.MailStatusSent
                textBoxStatus.Text = "Sent successfully!"
                buttonSend.Text = "Send!"
            Case MailStatus.MailStatusFailed
                ' The error code and description are looked up by the number passed with the
                ' event.
                Dim errorCode As Integer = objSmtpMail.GetErrorCode(messageNumber)
                Dim errorDescr As String = objSmtpMail.GetErrorDescription(messageNumber)

                textBoxStatus.Text = "Error " + errorCode.ToString() + ". " + errorDescr
                buttonSend.Text = "Send!"
        End Select
    End Sub

    Private Sub OnEmailProgress(ByVal messageNumber As Integer, ByVal bytesSent As Integer, ByVal bytesTotal As Integer) Handles objSmtpMail.OnProgress
        ' For example, 2048 of 10240 bytes shows "Sending... 2048 of 10240 bytes sent", replacing
        ' the status text.
        textBoxStatus.Text = "Sending... " + bytesSent.ToString + " of " + bytesTotal.ToString + " bytes sent"
    End Sub

End Class
