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

    Friend WithEvents textSMTPServer As System.Windows.Forms.TextBox
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents textSMTPPort As System.Windows.Forms.TextBox
    Friend WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents textSMTPUsername As System.Windows.Forms.TextBox
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents textSubject As System.Windows.Forms.TextBox
    Friend WithEvents textBody As System.Windows.Forms.TextBox
    Friend WithEvents label19 As System.Windows.Forms.Label
    Friend WithEvents textSMTPPassword As System.Windows.Forms.TextBox
    Friend WithEvents textHtmlBody As System.Windows.Forms.TextBox
    Friend WithEvents label18 As System.Windows.Forms.Label
    Friend WithEvents chkSmtpSPA As System.Windows.Forms.CheckBox
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents chkSmtpSSL As System.Windows.Forms.CheckBox
    Friend WithEvents label11 As System.Windows.Forms.Label
    Friend WithEvents label7 As System.Windows.Forms.Label
    Friend WithEvents textBoxStatus As System.Windows.Forms.TextBox
    Friend WithEvents buttonSend As System.Windows.Forms.Button
    Friend WithEvents textCcEmail As System.Windows.Forms.TextBox
    Friend WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents textSenderName As System.Windows.Forms.TextBox
    Friend WithEvents textCcName As System.Windows.Forms.TextBox
    Friend WithEvents label13 As System.Windows.Forms.Label
    Friend WithEvents label14 As System.Windows.Forms.Label
    Friend WithEvents label8 As System.Windows.Forms.Label
    Friend WithEvents textToEmail As System.Windows.Forms.TextBox
    Friend WithEvents label9 As System.Windows.Forms.Label
    Friend WithEvents textToName As System.Windows.Forms.TextBox
    Friend WithEvents textSenderEmail As System.Windows.Forms.TextBox
    Friend WithEvents label10 As System.Windows.Forms.Label
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        Me.textSMTPPassword = New System.Windows.Forms.TextBox
        Me.textSMTPUsername = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.textSMTPServer = New System.Windows.Forms.TextBox
        Me.label2 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.label5 = New System.Windows.Forms.Label
        Me.textSMTPPort = New System.Windows.Forms.TextBox
        Me.chkSmtpSSL = New System.Windows.Forms.CheckBox
        Me.chkSmtpSPA = New System.Windows.Forms.CheckBox
        Me.groupBox2 = New System.Windows.Forms.GroupBox
        Me.label15 = New System.Windows.Forms.Label
        Me.textSubject = New System.Windows.Forms.TextBox
        Me.textBody = New System.Windows.Forms.TextBox
        Me.label19 = New System.Windows.Forms.Label
        Me.textHtmlBody = New System.Windows.Forms.TextBox
        Me.label18 = New System.Windows.Forms.Label
        Me.groupBox1.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'textBoxStatus
        '
        Me.textBoxStatus.Location = New System.Drawing.Point(144, 496)
        Me.textBoxStatus.Name = "textBoxStatus"
        Me.textBoxStatus.ReadOnly = True
        Me.textBoxStatus.Size = New System.Drawing.Size(420, 22)
        Me.textBoxStatus.TabIndex = 63
        Me.textBoxStatus.Text = ""
        '
        'buttonSend
        '
        Me.buttonSend.Location = New System.Drawing.Point(32, 496)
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
        'textSMTPPassword
        '
        Me.textSMTPPassword.Location = New System.Drawing.Point(368, 112)
        Me.textSMTPPassword.Name = "textSMTPPassword"
        Me.textSMTPPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textSMTPPassword.Size = New System.Drawing.Size(174, 22)
        Me.textSMTPPassword.TabIndex = 43
        Me.textSMTPPassword.Text = ""
        '
        'textSMTPUsername
        '
        Me.textSMTPUsername.Location = New System.Drawing.Point(104, 112)
        Me.textSMTPUsername.Name = "textSMTPUsername"
        Me.textSMTPUsername.Size = New System.Drawing.Size(163, 22)
        Me.textSMTPUsername.TabIndex = 41
        Me.textSMTPUsername.Text = ""
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(288, 112)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(80, 20)
        Me.label4.TabIndex = 45
        Me.label4.Text = "Password:"
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(24, 112)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(80, 20)
        Me.label3.TabIndex = 44
        Me.label3.Text = "Username:"
        '
        'textSMTPServer
        '
        Me.textSMTPServer.Location = New System.Drawing.Point(128, 32)
        Me.textSMTPServer.Name = "textSMTPServer"
        Me.textSMTPServer.Size = New System.Drawing.Size(246, 22)
        Me.textSMTPServer.TabIndex = 38
        Me.textSMTPServer.Text = "mail.yourisp.com"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(24, 88)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(338, 20)
        Me.label2.TabIndex = 42
        Me.label2.Text = "Server authentication (leave empty if not required)"
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(24, 32)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(96, 20)
        Me.label1.TabIndex = 40
        Me.label1.Text = "SMTP server:"
        '
        'groupBox1
        '
        Me.groupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.label5, Me.textSMTPPort, Me.label1, Me.chkSmtpSSL, Me.textSMTPServer, Me.label3, Me.chkSmtpSPA, Me.textSMTPUsername, Me.label2, Me.label4, Me.textSMTPPassword})
        Me.groupBox1.Location = New System.Drawing.Point(8, 16)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(574, 178)
        Me.groupBox1.TabIndex = 39
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Outgoing mail server"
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
        'groupBox2
        '
        Me.groupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.label15, Me.textSubject, Me.textBody, Me.label19, Me.textHtmlBody, Me.label18, Me.label8, Me.textToEmail, Me.textSenderName, Me.label9, Me.label12, Me.label7, Me.textToName, Me.label6, Me.textCcName, Me.label10, Me.label13, Me.label11, Me.textCcEmail, Me.label14, Me.textSenderEmail})
        Me.groupBox2.Location = New System.Drawing.Point(8, 208)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(574, 272)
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
        'textBody
        '
        Me.textBody.AcceptsReturn = True
        Me.textBody.Location = New System.Drawing.Point(312, 176)
        Me.textBody.Multiline = True
        Me.textBody.Name = "textBody"
        Me.textBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textBody.Size = New System.Drawing.Size(248, 80)
        Me.textBody.TabIndex = 3
        Me.textBody.Text = "Test message"
        '
        'label19
        '
        Me.label19.Location = New System.Drawing.Point(328, 152)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(143, 20)
        Me.label19.TabIndex = 2
        Me.label19.Text = "Message body (text):"
        '
        'textHtmlBody
        '
        Me.textHtmlBody.AcceptsReturn = True
        Me.textHtmlBody.Location = New System.Drawing.Point(20, 176)
        Me.textHtmlBody.Multiline = True
        Me.textHtmlBody.Name = "textHtmlBody"
        Me.textHtmlBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textHtmlBody.Size = New System.Drawing.Size(276, 80)
        Me.textHtmlBody.TabIndex = 1
        Me.textHtmlBody.Text = "<html><body><b>Test message</b></body></html>"
        '
        'label18
        '
        Me.label18.Location = New System.Drawing.Point(31, 152)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(174, 20)
        Me.label18.TabIndex = 0
        Me.label18.Text = "Message body (HTML):"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(593, 536)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.textBoxStatus, Me.buttonSend, Me.groupBox1, Me.groupBox2})
        Me.Name = "Form1"
        Me.Text = "UnicodeMail"
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
