''' <summary>
''' Shows the state of one queued message, looked up by the MessageNumber query value on the
''' session's SmtpMail object.
''' </summary>
Public Class SendAsyncStatus
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents labelStatus As System.Web.UI.WebControls.Label
    Protected WithEvents hyperlinkBack As System.Web.UI.WebControls.HyperLink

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

        labelStatus.Text = ""
        ' The back link stays hidden while the message is queued or sending, and is shown only
        ' once it is canceled, sent or failed.
        hyperlinkBack.Visible = false

        Try
            ' Check for a Session SmtpMail Object since the value can't be passed through
            ' the request!
            Dim smtp As AddEmailLib.SmtpMail = Session("SmtpMail") 
            If IsNothing(smtp) Then
                Throw New Exception( "Error! Session doesn't contain SmtpMail object" )
            End If

            If IsNothing(Request.Params("MessageNumber")) Then
                Throw New Exception( "Error! Request doesn't contain MessageNumber" )
            End If
            
            ' A non-numeric value makes Int32.Parse throw; its message is shown in the label like
            ' the checks above.
            Dim messageNumber As Integer = Int32.Parse( Request.Params("MessageNumber") )
            Dim nErrorCode As Integer
            Dim strError As String

            ' A status outside these five cases leaves the label empty.
            Select Case smtp.GetStatus( messageNumber )
            Case AddEmailLib.MailStatus.MailStatusQueued
                labelStatus.Text = "Queued"
            Case AddEmailLib.MailStatus.MailStatusSending
                labelStatus.Text = "Sending..."
            Case AddEmailLib.MailStatus.MailStatusCanceled
                labelStatus.Text = "Canceled"
                hyperlinkBack.Visible = true
            Case AddEmailLib.MailStatus.MailStatusSent
                labelStatus.Text = "Sent successfully!"
                hyperlinkBack.Visible = true
            Case AddEmailLib.MailStatus.MailStatusFailed
                ' The error is read only for failed messages. For example, code 5 with text "X"
                ' shows "Send failed! Error 5. X".
                strError = smtp.GetErrorDescription( messageNumber )
                nErrorCode = smtp.GetErrorCode( messageNumber )
                labelStatus.Text = "Send failed! Error " & nErrorCode.ToString & ". " & Server.HtmlEncode(strError)
                hyperlinkBack.Visible = true
            End Select

        Catch oException As Exception
            labelStatus.Text = Server.HtmlEncode(oException.Message)
        End Try

        'Put user code to initialize the page here
    End Sub

End Class
