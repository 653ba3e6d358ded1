<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents textSMTPPassword As System.Windows.Forms.TextBox
	Friend WithEvents textSMTPUsername As System.Windows.Forms.TextBox
	Friend WithEvents label3 As System.Windows.Forms.Label
	Friend WithEvents listAttachments As System.Windows.Forms.ListBox
	Friend WithEvents label4 As System.Windows.Forms.Label
	Friend WithEvents textStatus As System.Windows.Forms.TextBox
	Friend WithEvents buttonSend As System.Windows.Forms.Button
	Friend WithEvents buttonAddAttachment As System.Windows.Forms.Button
	Friend WithEvents label2 As System.Windows.Forms.Label
	Friend WithEvents label1 As System.Windows.Forms.Label
	Friend WithEvents textSMTPServer As System.Windows.Forms.TextBox
	Friend WithEvents groupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents label20 As System.Windows.Forms.Label
	Friend WithEvents textMessage As System.Windows.Forms.TextBox
	Friend WithEvents textSubject As System.Windows.Forms.TextBox
	Friend WithEvents chkSmtpSSL As System.Windows.Forms.CheckBox
	Friend WithEvents label8 As System.Windows.Forms.Label
	Friend WithEvents textTo As System.Windows.Forms.TextBox
	Friend WithEvents label7 As System.Windows.Forms.Label
	Friend WithEvents chkSmtpSPA As System.Windows.Forms.CheckBox
	Friend WithEvents textFrom As System.Windows.Forms.TextBox
	Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents label5 As System.Windows.Forms.Label
	Friend WithEvents textSMTPPort As System.Windows.Forms.TextBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	'Main form do not modify with code editor
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.textSMTPPassword = New System.Windows.Forms.TextBox
		Me.textSMTPUsername = New System.Windows.Forms.TextBox
		Me.label3 = New System.Windows.Forms.Label
		Me.label4 = New System.Windows.Forms.Label
		Me.textStatus = New System.Windows.Forms.TextBox
		Me.buttonSend = New System.Windows.Forms.Button
		Me.label2 = New System.Windows.Forms.Label
		Me.label1 = New System.Windows.Forms.Label
		Me.textSMTPServer = New System.Windows.Forms.TextBox
		Me.groupBox2 = New System.Windows.Forms.GroupBox
		Me.listAttachments = New System.Windows.Forms.ListBox
		Me.buttonAddAttachment = New System.Windows.Forms.Button
		Me.label20 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.textMessage = New System.Windows.Forms.TextBox
		Me.textSubject = New System.Windows.Forms.TextBox
		Me.label8 = New System.Windows.Forms.Label
		Me.textTo = New System.Windows.Forms.TextBox
		Me.label7 = New System.Windows.Forms.Label
		Me.textFrom = New System.Windows.Forms.TextBox
		Me.groupBox1 = New System.Windows.Forms.GroupBox
		Me.chkSmtpSSL = New System.Windows.Forms.CheckBox
		Me.chkSmtpSPA = New System.Windows.Forms.CheckBox
		Me.label5 = New System.Windows.Forms.Label
		Me.textSMTPPort = New System.Windows.Forms.TextBox
		Me.groupBox2.SuspendLayout()
		Me.groupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'textSMTPPassword
		'
		Me.textSMTPPassword.Location = New System.Drawing.Point(376, 120)
		Me.textSMTPPassword.Name = "textSMTPPassword"
		Me.textSMTPPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.textSMTPPassword.Size = New System.Drawing.Size(164, 22)
		Me.textSMTPPassword.TabIndex = 18
		Me.textSMTPPassword.Text = ""
		'
		'textSMTPUsername
		'
		Me.textSMTPUsername.Location = New System.Drawing.Point(104, 120)
		Me.textSMTPUsername.Name = "textSMTPUsername"
		Me.textSMTPUsername.Size = New System.Drawing.Size(163, 22)
		Me.textSMTPUsername.TabIndex = 16
		Me.textSMTPUsername.Text = ""
		'
		'label3
		'
		Me.label3.Location = New System.Drawing.Point(16, 120)
		Me.label3.Name = "label3"
		Me.label3.Size = New System.Drawing.Size(82, 20)
		Me.label3.TabIndex = 17
		Me.label3.Text = "Username:"
		'
		'label4
		'
		Me.label4.Location = New System.Drawing.Point(296, 120)
		Me.label4.Name = "label4"
		Me.label4.Size = New System.Drawing.Size(82, 20)
		Me.label4.TabIndex = 19
		Me.label4.Text = "Password:"
		'
		'textStatus
		'
		Me.textStatus.Location = New System.Drawing.Point(136, 528)
		Me.textStatus.Name = "textStatus"
		Me.textStatus.ReadOnly = True
		Me.textStatus.Size = New System.Drawing.Size(416, 22)
		Me.textStatus.TabIndex = 23
		Me.textStatus.Text = ""
		'
		'buttonSend
		'
		Me.buttonSend.Location = New System.Drawing.Point(24, 528)
		Me.buttonSend.Name = "buttonSend"
		Me.buttonSend.Size = New System.Drawing.Size(96, 28)
		Me.buttonSend.TabIndex = 22
		Me.buttonSend.Text = "Send !"
		'
		'label2
		'
		Me.label2.Location = New System.Drawing.Point(16, 88)
		Me.label2.Name = "label2"
		Me.label2.Size = New System.Drawing.Size(338, 20)
		Me.label2.TabIndex = 15
		Me.label2.Text = "Server authentication (leave empty if not required)"
		'
		'label1
		'
		Me.label1.Location = New System.Drawing.Point(16, 32)
		Me.label1.Name = "label1"
		Me.label1.Size = New System.Drawing.Size(96, 19)
		Me.label1.TabIndex = 14
		Me.label1.Text = "SMTP server:"
		'
		'textSMTPServer
		'
		Me.textSMTPServer.Location = New System.Drawing.Point(120, 32)
		Me.textSMTPServer.Name = "textSMTPServer"
		Me.textSMTPServer.Size = New System.Drawing.Size(246, 22)
		Me.textSMTPServer.TabIndex = 12
		Me.textSMTPServer.Text = "mail.yourisp.com"
		'
		'groupBox2
		'
		Me.groupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.listAttachments, Me.buttonAddAttachment, Me.label20, Me.Label11, Me.Label10, Me.textMessage, Me.textSubject, Me.label8, Me.textTo, Me.label7, Me.textFrom})
		Me.groupBox2.Location = New System.Drawing.Point(8, 216)
		Me.groupBox2.Name = "groupBox2"
		Me.groupBox2.Size = New System.Drawing.Size(563, 296)
		Me.groupBox2.TabIndex = 20
		Me.groupBox2.TabStop = False
		Me.groupBox2.Text = "E-mail message"
		'
		'listAttachments
		'
		Me.listAttachments.ItemHeight = 16
		Me.listAttachments.Location = New System.Drawing.Point(120, 232)
		Me.listAttachments.Name = "listAttachments"
		Me.listAttachments.Size = New System.Drawing.Size(416, 52)
		Me.listAttachments.TabIndex = 41
		'
		'buttonAddAttachment
		'
		Me.buttonAddAttachment.Location = New System.Drawing.Point(16, 256)
		Me.buttonAddAttachment.Name = "buttonAddAttachment"
		Me.buttonAddAttachment.Size = New System.Drawing.Size(82, 30)
		Me.buttonAddAttachment.TabIndex = 40
		Me.buttonAddAttachment.Text = "Add..."
		'
		'label20
		'
		Me.label20.Location = New System.Drawing.Point(16, 224)
		Me.label20.Name = "label20"
		Me.label20.Size = New System.Drawing.Size(93, 20)
		Me.label20.TabIndex = 39
		Me.label20.Text = "Attachments:"
		'
		'Label11
		'
		Me.Label11.Location = New System.Drawing.Point(16, 96)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(516, 20)
		Me.Label11.TabIndex = 12
		Me.Label11.Text = "Message (text or HTML, start HTML message with <html> tag):"
		'
		'Label10
		'
		Me.Label10.Location = New System.Drawing.Point(16, 33)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(56, 20)
		Me.Label10.TabIndex = 11
		Me.Label10.Text = "From:"
		'
		'textMessage
		'
		Me.textMessage.AcceptsReturn = True
		Me.textMessage.AcceptsTab = True
		Me.textMessage.Location = New System.Drawing.Point(16, 128)
		Me.textMessage.Multiline = True
		Me.textMessage.Name = "textMessage"
		Me.textMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.textMessage.Size = New System.Drawing.Size(528, 88)
		Me.textMessage.TabIndex = 10
		Me.textMessage.Text = "Test message"
		'
		'textSubject
		'
		Me.textSubject.Location = New System.Drawing.Point(80, 64)
		Me.textSubject.Name = "textSubject"
		Me.textSubject.Size = New System.Drawing.Size(464, 22)
		Me.textSubject.TabIndex = 8
		Me.textSubject.Text = "test"
		'
		'label8
		'
		Me.label8.Location = New System.Drawing.Point(16, 65)
		Me.label8.Name = "label8"
		Me.label8.Size = New System.Drawing.Size(62, 20)
		Me.label8.TabIndex = 7
		Me.label8.Text = "Subject:"
		'
		'textTo
		'
		Me.textTo.Location = New System.Drawing.Point(312, 32)
		Me.textTo.Name = "textTo"
		Me.textTo.Size = New System.Drawing.Size(232, 22)
		Me.textTo.TabIndex = 6
		Me.textTo.Text = "someone@somedomain.com;someoneelse@anotherdomain.com"
		'
		'label7
		'
		Me.label7.Location = New System.Drawing.Point(280, 33)
		Me.label7.Name = "label7"
		Me.label7.Size = New System.Drawing.Size(32, 20)
		Me.label7.TabIndex = 1
		Me.label7.Text = "To:"
		'
		'textFrom
		'
		Me.textFrom.Location = New System.Drawing.Point(80, 32)
		Me.textFrom.Name = "textFrom"
		Me.textFrom.Size = New System.Drawing.Size(184, 22)
		Me.textFrom.TabIndex = 5
		Me.textFrom.Text = "you@yourdomain.com"
		'
		'groupBox1
		'
		Me.groupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkSmtpSPA, Me.label5, Me.textSMTPPort, Me.textSMTPPassword, Me.textSMTPUsername, Me.label4, Me.label3, Me.label2, Me.label1, Me.chkSmtpSSL, Me.textSMTPServer})
		Me.groupBox1.Location = New System.Drawing.Point(8, 16)
		Me.groupBox1.Name = "groupBox1"
		Me.groupBox1.Size = New System.Drawing.Size(563, 185)
		Me.groupBox1.TabIndex = 13
		Me.groupBox1.TabStop = False
		Me.groupBox1.Text = "Outgoing mail server"
		'
		'chkSmtpSSL
		'
		Me.chkSmtpSSL.Location = New System.Drawing.Point(16, 56)
		Me.chkSmtpSSL.Name = "chkSmtpSSL"
		Me.chkSmtpSSL.Size = New System.Drawing.Size(480, 24)
		Me.chkSmtpSSL.TabIndex = 20
		Me.chkSmtpSSL.Text = "This server requires an encrypted connection (SSL)"
		'
		'chkSmtpSPA
		'
		Me.chkSmtpSPA.Location = New System.Drawing.Point(16, 152)
		Me.chkSmtpSPA.Name = "chkSmtpSPA"
		Me.chkSmtpSPA.Size = New System.Drawing.Size(511, 24)
		Me.chkSmtpSPA.TabIndex = 5
		Me.chkSmtpSPA.Text = "Log on using Secure Password Authentication (SPA)"
		'
		'label5
		'
		Me.label5.Location = New System.Drawing.Point(399, 32)
		Me.label5.Name = "label5"
		Me.label5.Size = New System.Drawing.Size(41, 20)
		Me.label5.TabIndex = 0
		Me.label5.Text = "Port:"
		'
		'textSMTPPort
		'
		Me.textSMTPPort.Location = New System.Drawing.Point(451, 32)
		Me.textSMTPPort.MaxLength = 6
		Me.textSMTPPort.Name = "textSMTPPort"
		Me.textSMTPPort.Size = New System.Drawing.Size(51, 22)
		Me.textSMTPPort.TabIndex = 2
		Me.textSMTPPort.Text = "25"
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
		Me.ClientSize = New System.Drawing.Size(583, 568)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.groupBox1, Me.textStatus, Me.buttonSend, Me.groupBox2})
		Me.Name = "Form1"
		Me.Text = "SimpleSendAttachment"
		Me.groupBox2.ResumeLayout(False)
		Me.groupBox1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
