' Sends one email from form input: the button handler copies the SMTP settings onto an
' AddEmailLib.SmtpMailClass, calls SimpleSend, and shows the outcome in a status label, or through
' a validator if an exception is thrown.
Namespace SimpleSend
Public Class _Default
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub buttonSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonSend.Click

        ' Clears any message left from an earlier postback.
        validator1.ErrorMessage = ""
        validator1.IsValid = True
        labelStatus.Text = ""

        Try
            Dim objSMTPMail As New AddEmailLib.SmtpMailClass
            objSMTPMail.SmtpServer = textSmtpServer.Text
            ' Integer.Parse throws on empty or non-numeric port text, and the Catch turns that
            ' into a validator error.
            objSMTPMail.SmtpPort = Integer.Parse(textSmtpPort.Text)
            If chkSmtpSSL.Checked = True Then objSMTPMail.SmtpSSL = True
            objSMTPMail.SmtpUsername = textSmtpUsername.Text
            objSMTPMail.SmtpPassword = textSmtpPassword.Text
            If chkSmtpSPA.Checked = True Then objSMTPMail.SmtpSPA = True

            Dim itsError As String = ""
            Dim iErr As Integer = objSMTPMail.SimpleSend(textFrom.Text, textTo.Text, textSubject.Text, textMessage.Text, itsError)

            ' The code treats 0 as success; any other code is shown with the text SimpleSend wrote
            ' into itsError.
            If iErr = 0 Then
                labelStatus.Text = "Sent successfully."
            Else
                ' The error text is encoded because a Label writes its Text into the page
                ' unescaped.
                labelStatus.Text = "Error " + iErr.ToString + ". " + Server.HtmlEncode(itsError)
            End If

        Catch ex As Exception
            validator1.ErrorMessage = Server.HtmlEncode(ex.Message)
            validator1.IsValid = False
        End Try

    End Sub

End Class
End Namespace
