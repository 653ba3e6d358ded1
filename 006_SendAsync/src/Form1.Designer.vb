Partial Class Form1
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer

    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents textSubject As System.Windows.Forms.TextBox
    Friend WithEvents textSMTPUsername As System.Windows.Forms.TextBox
    Friend WithEvents label20 As System.Windows.Forms.Label
    Friend WithEvents listAttachments As System.Windows.Forms.ListBox
    Friend WithEvents textSMTPPassword As System.Windows.Forms.TextBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents textSMTPServer As System.Windows.Forms.TextBox
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents textSMTPPort As System.Windows.Forms.TextBox
    Friend WithEvents textSenderName As System.Windows.Forms.TextBox
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents textBody As System.Windows.Forms.TextBox
    Friend WithEvents chkSmtpSPA As System.Windows.Forms.CheckBox
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents chkSmtpSSL As System.Windows.Forms.CheckBox
    Friend WithEvents textSenderEmail As System.Windows.Forms.TextBox
    Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents textBoxStatus As System.Windows.Forms.TextBox
    Friend WithEvents buttonSend As System.Windows.Forms.Button
    Friend WithEvents buttonAddAttachment As System.Windows.Forms.Button
    Friend WithEvents textCcEmail As System.Windows.Forms.TextBox
    Friend WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents textCcName As System.Windows.Forms.TextBox
    Friend WithEvents label18 As System.Windows.Forms.Label
    Friend WithEvents label13 As System.Windows.Forms.Label
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents textToEmail As System.Windows.Forms.TextBox
    Friend WithEvents textHtmlBody As System.Windows.Forms.TextBox
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents textToName As System.Windows.Forms.TextBox
    Friend WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents label19 As System.Windows.Forms.Label
    Friend WithEvents label11 As System.Windows.Forms.Label
    Friend WithEvents groupBox2 As System.Windows.Forms.GroupBox

    '
    ' Required method for Designer support - do not modify
    ' the contents of this method with the code editor.
    '
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.textBoxStatus = New System.Windows.Forms.TextBox
        Me.buttonSend = New System.Windows.Forms.Button
        Me.textCcEmail = New System.Windows.Forms.TextBox
        Me.label12 = New System.Windows.Forms.Label
        Me.textCcName = New System.Windows.Forms.TextBox
        Me.label13 = New System.Windows.Forms.Label
        Me.label14 = New System.Windows.Forms.Label
        Me.textToEmail = New System.Windows.Forms.TextBox
        Me.label9 = New System.Windows.Forms.Label
        Me.textToName = New System.Windows.Forms.TextBox
        Me.label10 = New System.Windows.Forms.Label
        Me.label11 = New System.Windows.Forms.Label
        Me.textSenderEmail = New System.Windows.Forms.TextBox
        Me.label8 = New System.Windows.Forms.Label
        Me.textSenderName = New System.Windows.Forms.TextBox
        Me.label7 = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.groupBox2 = New System.Windows.Forms.GroupBox
        Me.label15 = New System.Windows.Forms.Label
        Me.textSubject = New System.Windows.Forms.TextBox
        Me.label20 = New System.Windows.Forms.Label
        Me.listAttachments = New System.Windows.Forms.ListBox
        Me.textBody = New System.Windows.Forms.TextBox
        Me.label19 = New System.Windows.Forms.Label
        Me.textHtmlBody = New System.Windows.Forms.TextBox
        Me.label18 = New System.Windows.Forms.Label
        Me.buttonAddAttachment = New System.Windows.Forms.Button
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.textSMTPPassword = New System.Windows.Forms.TextBox
        Me.textSMTPUsername = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.textSMTPServer = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.chkSmtpSSL = New System.Windows.Forms.CheckBox
        Me.chkSmtpSPA = New System.Windows.Forms.CheckBox
        Me.label5 = New System.Windows.Forms.Label
        Me.textSMTPPort = New System.Windows.Forms.TextBox
        Me.groupBox2.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'textBoxStatus
        '
        Me.textBoxStatus.Location = New System.Drawing.Point(136, 568)
        Me.textBoxStatus.Name = "textBoxStatus"
        Me.textBoxStatus.ReadOnly = True
        Me.textBoxStatus.Size = New System.Drawing.Size(420, 22)
        Me.textBoxStatus.TabIndex = 63
        Me.textBoxStatus.Text = ""
        '
        'buttonSend
        '
        Me.buttonSend.Location = New System.Drawing.Point(24, 568)
        Me.buttonSend.Name = "buttonSend"
        Me.buttonSend.Size = New System.Drawing.Size(82, 28)
        Me.buttonSend.TabIndex = 62
        Me.buttonSend.Text = "Send!"
        '
        'textCcEmail
        '
        Me.textCcEmail.Location = New System.Drawing.Point(384, 88)
        Me.textCcEmail.Name = "textCcEmail"
        Me.textCcEmail.Size = New System.Drawing.Size(174, 22)
        Me.textCcEmail.TabIndex = 60
        Me.textCcEmail.Text = ""
        '
        'label12
        '
        Me.label12.Location = New System.Drawing.Point(320, 90)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(51, 19)
        Me.label12.TabIndex = 59
        Me.label12.Text = "E-mail:"
        '
        'textCcName
        '
        Me.textCcName.Location = New System.Drawing.Point(144, 88)
        Me.textCcName.Name = "textCcName"
        Me.textCcName.Size = New System.Drawing.Size(143, 22)
        Me.textCcName.TabIndex = 58
        Me.textCcName.Text = ""
        '
        'label13
        '
        Me.label13.Location = New System.Drawing.Point(80, 90)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(62, 19)
        Me.label13.TabIndex = 57
        Me.label13.Text = "Name:"
        '
        'label14
        '
        Me.label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.label14.Location = New System.Drawing.Point(24, 90)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(61, 19)
        Me.label14.TabIndex = 56
        Me.label14.Text = "Cc:"
        '
        'textToEmail
        '
        Me.textToEmail.Location = New System.Drawing.Point(384, 56)
        Me.textToEmail.Name = "textToEmail"
        Me.textToEmail.Size = New System.Drawing.Size(174, 22)
        Me.textToEmail.TabIndex = 55
        Me.textToEmail.Text = "someone@someisp.com"
        '
        'label9
        '
        Me.label9.Location = New System.Drawing.Point(320, 57)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(51, 20)
        Me.label9.TabIndex = 54
        Me.label9.Text = "E-mail:"
        '
        'textToName
        '
        Me.textToName.Location = New System.Drawing.Point(144, 56)
        Me.textToName.Name = "textToName"
        Me.textToName.Size = New System.Drawing.Size(143, 22)
        Me.textToName.TabIndex = 53
        Me.textToName.Text = "Someone"
        '
        'label10
        '
        Me.label10.Location = New System.Drawing.Point(80, 57)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(62, 20)
        Me.label10.TabIndex = 52
        Me.label10.Text = "Name:"
        '
        'label11
        '
        Me.label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.label11.Location = New System.Drawing.Point(24, 57)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(61, 20)
        Me.label11.TabIndex = 51
        Me.label11.Text = "To:"
        '
        'textSenderEmail
        '
        Me.textSenderEmail.Location = New System.Drawing.Point(384, 24)
        Me.textSenderEmail.Name = "textSenderEmail"
        Me.textSenderEmail.Size = New System.Drawing.Size(174, 22)
        Me.textSenderEmail.TabIndex = 50
        Me.textSenderEmail.Text = "you@yourisp.com"
        '
        'label8
        '
        Me.label8.Location = New System.Drawing.Point(320, 26)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(51, 19)
        Me.label8.TabIndex = 49
        Me.label8.Text = "E-mail:"
        '
        'textSenderName
        '
        Me.textSenderName.Location = New System.Drawing.Point(144, 24)
        Me.textSenderName.Name = "textSenderName"
        Me.textSenderName.Size = New System.Drawing.Size(143, 22)
        Me.textSenderName.TabIndex = 48
        Me.textSenderName.Text = "Your name"
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(80, 26)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(62, 19)
        Me.label7.TabIndex = 47
        Me.label7.Text = "Name:"
        '
        'label6
        '
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.label6.Location = New System.Drawing.Point(24, 26)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(61, 19)
        Me.label6.TabIndex = 46
        Me.label6.Text = "From:"
        '
        'groupBox2
        '
        Me.groupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.label15, Me.textSubject, Me.label20, Me.listAttachments, Me.textBody, Me.label19, Me.textHtmlBody, Me.label18, Me.buttonAddAttachment, Me.label12, Me.label8, Me.textCcEmail, Me.textSenderName, Me.label9, Me.textToEmail, Me.textToName, Me.label7, Me.textCcName, Me.label10, Me.label11, Me.label13, Me.textSenderEmail, Me.label14, Me.label6})
        Me.groupBox2.Location = New System.Drawing.Point(8, 200)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(574, 352)
        Me.groupBox2.TabIndex = 61
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "E-mail message"
        '
        'label15
        '
        Me.label15.Location = New System.Drawing.Point(24, 121)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(62, 20)
        Me.label15.TabIndex = 38
        Me.label15.Text = "Subject:"
        '
        'textSubject
        '
        Me.textSubject.Location = New System.Drawing.Point(96, 120)
        Me.textSubject.Name = "textSubject"
        Me.textSubject.Size = New System.Drawing.Size(461, 22)
        Me.textSubject.TabIndex = 37
        Me.textSubject.Text = "Test"
        '
        'label20
        '
        Me.label20.Location = New System.Drawing.Point(20, 276)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(93, 20)
        Me.label20.TabIndex = 5
        Me.label20.Text = "Attachments:"
        '
        'listAttachments
        '
        Me.listAttachments.ItemHeight = 16
        Me.listAttachments.Location = New System.Drawing.Point(133, 286)
        Me.listAttachments.Name = "listAttachments"
        Me.listAttachments.Size = New System.Drawing.Size(420, 52)
        Me.listAttachments.TabIndex = 4
        '
        'textBody
        '
        Me.textBody.AcceptsReturn = True
        Me.textBody.Location = New System.Drawing.Point(312, 188)
        Me.textBody.Multiline = True
        Me.textBody.Name = "textBody"
        Me.textBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textBody.Size = New System.Drawing.Size(240, 69)
        Me.textBody.TabIndex = 3
        Me.textBody.Text = "Test message"
        '
        'label19
        '
        Me.label19.Location = New System.Drawing.Point(328, 158)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(143, 20)
        Me.label19.TabIndex = 2
        Me.label19.Text = "Message body (text):"
        '
        'textHtmlBody
        '
        Me.textHtmlBody.AcceptsReturn = True
        Me.textHtmlBody.Location = New System.Drawing.Point(20, 188)
        Me.textHtmlBody.Multiline = True
        Me.textHtmlBody.Name = "textHtmlBody"
        Me.textHtmlBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textHtmlBody.Size = New System.Drawing.Size(276, 69)
        Me.textHtmlBody.TabIndex = 1
        Me.textHtmlBody.Text = "<html><body><b>Test message</b></body></html>"
        '
        'label18
        '
        Me.label18.Location = New System.Drawing.Point(31, 158)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(174, 20)
        Me.label18.TabIndex = 0
        Me.label18.Text = "Message body (HTML):"
        '
        'buttonAddAttachment
        '
        Me.buttonAddAttachment.Location = New System.Drawing.Point(20, 306)
        Me.buttonAddAttachment.Name = "buttonAddAttachment"
        Me.buttonAddAttachment.Size = New System.Drawing.Size(82, 30)
        Me.buttonAddAttachment.TabIndex = 36
        Me.buttonAddAttachment.Text = "Add..."
        '
        'groupBox1
        '
        Me.groupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.textSMTPPassword, Me.textSMTPUsername, Me.label4, Me.label3, Me.label2, Me.textSMTPServer, Me.label1, Me.chkSmtpSSL, Me.chkSmtpSPA, Me.label5, Me.textSMTPPort})
        Me.groupBox1.Location = New System.Drawing.Point(8, 8)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(574, 178)
        Me.groupBox1.TabIndex = 64
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Outgoing mail server"
        '
        'textSMTPPassword
        '
        Me.textSMTPPassword.Location = New System.Drawing.Point(376, 112)
        Me.textSMTPPassword.Name = "textSMTPPassword"
        Me.textSMTPPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textSMTPPassword.Size = New System.Drawing.Size(174, 22)
        Me.textSMTPPassword.TabIndex = 78
        Me.textSMTPPassword.Text = ""
        '
        'textSMTPUsername
        '
        Me.textSMTPUsername.Location = New System.Drawing.Point(104, 112)
        Me.textSMTPUsername.Name = "textSMTPUsername"
        Me.textSMTPUsername.Size = New System.Drawing.Size(163, 22)
        Me.textSMTPUsername.TabIndex = 76
        Me.textSMTPUsername.Text = ""
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(296, 112)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(82, 20)
        Me.label4.TabIndex = 80
        Me.label4.Text = "Password:"
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(24, 112)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(82, 20)
        Me.label3.TabIndex = 79
        Me.label3.Text = "Username:"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(24, 88)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(338, 20)
        Me.label2.TabIndex = 77
        Me.label2.Text = "Server authentication (leave empty if not required)"
        '
        'textSMTPServer
        '
        Me.textSMTPServer.Location = New System.Drawing.Point(136, 32)
        Me.textSMTPServer.Name = "textSMTPServer"
        Me.textSMTPServer.Size = New System.Drawing.Size(246, 22)
        Me.textSMTPServer.TabIndex = 74
        Me.textSMTPServer.Text = "mail.yourisp.com"
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(24, 32)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(102, 20)
        Me.label1.TabIndex = 75
        Me.label1.Text = "SMTP server:"
        '
        'chkSmtpSSL
        '
        Me.chkSmtpSSL.Location = New System.Drawing.Point(24, 56)
        Me.chkSmtpSSL.Name = "chkSmtpSSL"
        Me.chkSmtpSSL.Size = New System.Drawing.Size(480, 24)
        Me.chkSmtpSSL.TabIndex = 73
        Me.chkSmtpSSL.Text = "This server requires an encrypted connection (SSL)"
        '
        'chkSmtpSPA
        '
        Me.chkSmtpSPA.Location = New System.Drawing.Point(24, 144)
        Me.chkSmtpSPA.Name = "chkSmtpSPA"
        Me.chkSmtpSPA.Size = New System.Drawing.Size(528, 24)
        Me.chkSmtpSPA.TabIndex = 5
        Me.chkSmtpSPA.Text = "Log on using Secure Password Authentication (SPA)"
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(399, 30)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(41, 19)
        Me.label5.TabIndex = 0
        Me.label5.Text = "Port:"
        '
        'textSMTPPort
        '
        Me.textSMTPPort.Location = New System.Drawing.Point(451, 30)
        Me.textSMTPPort.MaxLength = 6
        Me.textSMTPPort.Name = "textSMTPPort"
        Me.textSMTPPort.Size = New System.Drawing.Size(51, 22)
        Me.textSMTPPort.TabIndex = 2
        Me.textSMTPPort.Text = "25"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(593, 608)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.textBoxStatus, Me.buttonSend, Me.groupBox2, Me.groupBox1})
        Me.Name = "Form1"
        Me.Text = "SendAsync"
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
