Partial Public Class Form1

#Region " Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

#End Region


#Region " Code "

#Region " Main Form"

	''' <summary>
	''' The single-threaded apartment is required for Windows Forms and for the file dialog it
	''' opens.
	''' </summary>
	<STAThread()> Shared Sub Main()
		Application.Run(New Form1)
	End Sub

#End Region

#Region " Method Calls"
	Private Sub buttonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSend.Click
		' Any exception in the setup or the send, including CInt failing on an empty or
		' non-numeric port, lands in the Catch, so nothing is sent.
		Try
			Dim smtpMail As New AddEmailLib.SmtpMailClass

			'Configure the smtpMail object
			'Define the smtp server
			smtpMail.SmtpServer = _
			   textSMTPServer.Text

			'Define the smtp server port (if different than 25)
			smtpMail.SmtpPort = _
			   CInt(textSMTPPort.Text)

			'Determine if the smtp server requires SSL
			smtpMail.SmtpSSL = _
			   chkSmtpSSL.Checked

			'If authentication to the smtp server is requred
			'define the username and password
			smtpMail.SmtpUsername = _
			   textSMTPUsername.Text
			smtpMail.SmtpPassword = _
			   textSMTPPassword.Text

			'If authentication to the smtp server is required and
			'the Secure Password Authentication is used
			'define the variable as True
			smtpMail.SmtpSPA = _
			   chkSmtpSPA.Checked

			Dim strMail As String = ""
			Dim intError As Integer
			Dim strError As String

			'Take the information from the text boxes
			'and pass it to the method. 
			'Configure the sender information  for the message
			'Configure the receipeint of the message. 
			'This can be a semicolon separated list of email addresses
			'For example "someone@somedomain.com;someoneelse@anotherdomain.com"
			'Subject of the message
			'Syntax for SimpleSendAttachment method is as follows
			'strFrom (as String) - Optional Parameter. Define the sender information.
			'strTo (as String) - Required Parameter. Define the recipients of the message.
			'strSubject (as String) - Optional Parameter. Define a subject of the message.
			'strMessage (as String) - Optional Parameter. Define a message body.
			'strAttach (as String) - Optional Parameter. Define the full path of a files to be attached.
			'                     If more than one filename is listed then the filenames must be 
			'                     separated with semicolons ";".
			'strError (as String) - Optional Parameter. This parameter is used to
			'                      return an error message if an error occurred (if any). 
			'                      Can be used with the current error number 
			'                      that the method call returned.
			Dim item As String
			For Each item In listAttachments.Items
				' Every path gets a semicolon after it, so the last one is followed by one too.
				' Two files "C:\a.txt" and "C:\b.pdf" give "C:\a.txt;C:\b.pdf;". With no
				' attachments the string stays empty.
				strMail += item
				strMail += ";"
			Next

			intError = smtpMail.SimpleSendAttachment _
			   (textFrom.Text, _
				textTo.Text, _
				textSubject.Text, _
				textMessage.Text, strMail, _
				strError)

			' Only a return of 0 counts as success. Any other value is shown with the text
			' returned in strError.
			If intError = 0 Then
				'Give a confirmation that message was sent
				textStatus.Text = "Sent successfully!"
			Else
				'Give an error message if the send failed 
				'and provide a description of the error 
				textStatus.Text = "Error " + intError.ToString + ". " + strError
			End If
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error!")

			'This message will appear if the AddEmailLib.dll was not
			'properly registered on the user's computer, if the 
			'user's computer is missing system files or if the input is invalid.
		End Try

	End Sub

	Private Sub buttonAddAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAddAttachment.Click
		'Open a file open dialog
		Dim open As OpenFileDialog = New OpenFileDialog

		'Configure the dialog box
		open.Filter = "All files (*.*)|*.*"
		' FilterIndex is 1-based, so this selects the only filter.
		open.FilterIndex = 1

		' Cancel leaves the list unchanged. Nothing stops the same file being added twice, and
		' then it is passed twice.
		If (open.ShowDialog() = DialogResult.OK) Then
			'If user chose a file, add it to the attachment list
			listAttachments.Items.Add(open.FileName)
		End If
		open.Dispose()
	End Sub
#End Region

#End Region

End Class
