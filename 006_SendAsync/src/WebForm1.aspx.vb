''' <summary>
''' Reads SMTP settings and one message from the form, builds a message object and queues it for
''' background sending, then redirects to a status page carrying the returned message number. The
''' SmtpMail object lives in session state, so the status page can query the same instance that
''' queued the message. It is created on the first send and reused afterwards, with its server
''' settings overwritten on each click. Any exception during setup or queuing is reported through
''' the custom validator and the page stays put without redirecting.
''' </summary>
Public Class WebForm1
    Inherits System.Web.UI.Page


#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents textSmtpServer As System.Web.UI.WebControls.TextBox
    Protected WithEvents textSmtpPort As System.Web.UI.WebControls.TextBox
    Protected WithEvents chkSmtpSSL As System.Web.UI.WebControls.CheckBox
    Protected WithEvents textSmtpUsername As System.Web.UI.WebControls.TextBox
    Protected WithEvents textSmtpPassword As System.Web.UI.WebControls.TextBox
    Protected WithEvents chkSmtpSPA As System.Web.UI.WebControls.CheckBox
    Protected WithEvents textSenderName As System.Web.UI.WebControls.TextBox
    Protected WithEvents textSenderEmail As System.Web.UI.WebControls.TextBox
    Protected WithEvents textToName As System.Web.UI.WebControls.TextBox
    Protected WithEvents textToEmail As System.Web.UI.WebControls.TextBox
    Protected WithEvents labelStatus As System.Web.UI.WebControls.Label
    Protected WithEvents textCcName As System.Web.UI.WebControls.TextBox
    Protected WithEvents textCcEmail As System.Web.UI.WebControls.TextBox
    Protected WithEvents textSubject As System.Web.UI.WebControls.TextBox
    Protected WithEvents textHtmlBody As System.Web.UI.WebControls.TextBox
    Protected WithEvents textBody As System.Web.UI.WebControls.TextBox

    'NOTE: The following placeholder declaration is required by the Web Form Designer.
    'Do not delete or move it.
    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put user code to initialize the page here
    End Sub

    Protected WithEvents buttonSend As System.Web.UI.WebControls.Button
    Protected WithEvents validator1 As System.Web.UI.WebControls.CustomValidator

    Private Sub buttonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSend.Click

        'Initialize Validator
        validator1.ErrorMessage = ""
        ' Resetting to valid on each click clears an error left from an earlier postback; the
        ' Catch block sets it back to False on failure.
        validator1.IsValid = true
        labelStatus.Text = ""

        Try
            'Get SmtpMail Object for current user session
            Dim smtp As AddEmailLib.SmtpMailClass

            ' There is one SmtpMail per session. The status page reads Session("SmtpMail") and
            ' asks it about the message number, so the send and the status check must share this
            ' instance.
            If IsNothing(Session("SmtpMail")) Then
                smtp = New AddEmailLib.SmtpMailClass
                Session("SmtpMail") = smtp
            Else
                smtp = Session("SmtpMail")
            End If

            'Setup properties for this instance of SmtpMail object
        	smtp.SmtpServer = textSmtpServer.Text
            ' Int32.Parse throws on empty or non-numeric text such as "abc", and the Catch block
            ' shows that message through validator1.
            smtp.SmtpPort = Int32.Parse(textSmtpPort.Text)
            smtp.SmtpSSL = chkSmtpSSL.Checked
            smtp.SmtpUsername = textSmtpUsername.Text
            smtp.SmtpPassword = textSmtpPassword.Text
            smtp.SmtpSPA = chkSmtpSPA.Checked

            'Start new message
            Dim message As New AddEmailLib.MailMessageClass
            
            message.MessageSubject =  textSubject.Text
            message.MessagePriority = AddEmailLib.MailPriority.MailPriorityNormal
            ' The HTML text becomes the main body and the plain text box becomes the alternative
            ' body.
            message.MessageBody =  textHtmlBody.Text 
            message.MessageBodyFormat = AddEmailLib.MailFormat.MailFormatHtml
            message.AltMessageBody = textBody.Text

            Dim senderAddress As New AddEmailLib.MailAddressClass
            senderAddress.Address =  textSenderEmail.text
            senderAddress.Name =  textSenderName.Text
            message.Sender = senderAddress
            
            'To Address
            If textToEmail.Text.Length > 0 Then	
                ' The To recipient is added only when an address was typed; a name without an
                ' address is ignored.
                Dim toAddress As New AddEmailLib.MailAddressClass
                toAddress.Address = textToEmail.Text
                toAddress.Name = textToName.Text
                message.AddRecipient(toAddress)
            End If
            'Cc Address
            If textCcEmail.Text.Length > 0 Then 
                ' The Cc recipient follows the same rule: it is skipped when the Cc address box is
                ' empty.
                Dim ccAddress As New AddEmailLib.MailAddressClass
                ccAddress.Address = textCcEmail.Text
                ccAddress.Name = textCcName.Text
                message.AddCcRecipient(ccAddress)
            End If

            'Send the message
            Dim messageNumber As Integer = smtp.SendAsync( message, True )
            ' The number from SendAsync identifies the queued message. For example, 3 yields
            ' SendAsyncStatus.aspx?MessageNumber=3, which the status page parses back to look up
            ' its state.
            Dim redirectUrl As String = "SendAsyncStatus.aspx?MessageNumber=" & messageNumber.ToString

            Response.Redirect( redirectUrl )

        Catch oException As Exception
            ' The exception text is HTML-encoded so that characters in user-supplied values render
            ' as text in the validator message.
            validator1.ErrorMessage = Server.HtmlEncode(oException.Message)
            validator1.IsValid = False
        End Try

   End Sub

End Class
