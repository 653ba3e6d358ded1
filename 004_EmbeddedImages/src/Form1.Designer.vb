Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 dispose 以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.textBoxStatus = New System.Windows.Forms.TextBox
        Me.textSMTPPassword = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.buttonSend = New System.Windows.Forms.Button
        Me.textSMTPServer = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.groupBox2 = New System.Windows.Forms.GroupBox
        Me.textToEmail = New System.Windows.Forms.TextBox
        Me.textToName = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.textSenderEmail = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.textSenderName = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.textImage2 = New System.Windows.Forms.TextBox
        Me.label12 = New System.Windows.Forms.Label
        Me.buttonImage2Browse = New System.Windows.Forms.Button
        Me.textImage1 = New System.Windows.Forms.TextBox
        Me.label15 = New System.Windows.Forms.Label
        Me.textSubject = New System.Windows.Forms.TextBox
        Me.label20 = New System.Windows.Forms.Label
        Me.textHtmlBody = New System.Windows.Forms.TextBox
        Me.label18 = New System.Windows.Forms.Label
        Me.buttonImage1Browse = New System.Windows.Forms.Button
        Me.label3 = New System.Windows.Forms.Label
        Me.textSMTPUsername = New System.Windows.Forms.TextBox
        Me.groupBox1 = New System.Windows.Forms.GroupBox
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
        Me.textBoxStatus.Location = New System.Drawing.Point(128, 544)
        Me.textBoxStatus.Name = "textBoxStatus"
        Me.textBoxStatus.ReadOnly = True
        Me.textBoxStatus.Size = New System.Drawing.Size(435, 22)
        Me.textBoxStatus.TabIndex = 84
        Me.textBoxStatus.Text = ""
        '
        'textSMTPPassword
        '
        Me.textSMTPPassword.Location = New System.Drawing.Point(384, 128)
        Me.textSMTPPassword.Name = "textSMTPPassword"
        Me.textSMTPPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textSMTPPassword.Size = New System.Drawing.Size(174, 22)
        Me.textSMTPPassword.TabIndex = 69
        Me.textSMTPPassword.Text = ""
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(296, 128)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(82, 20)
        Me.label4.TabIndex = 71
        Me.label4.Text = "Password:"
        '
        'buttonSend
        '
        Me.buttonSend.Location = New System.Drawing.Point(32, 544)
        Me.buttonSend.Name = "buttonSend"
        Me.buttonSend.Size = New System.Drawing.Size(82, 28)
        Me.buttonSend.TabIndex = 83
        Me.buttonSend.Text = "Send!"
        '
        'textSMTPServer
        '
        Me.textSMTPServer.Location = New System.Drawing.Point(136, 32)
        Me.textSMTPServer.Name = "textSMTPServer"
        Me.textSMTPServer.Size = New System.Drawing.Size(246, 22)
        Me.textSMTPServer.TabIndex = 64
        Me.textSMTPServer.Text = "mail.yourisp.com"
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(24, 32)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(102, 20)
        Me.label1.TabIndex = 66
        Me.label1.Text = "SMTP server:"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(24, 96)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(338, 19)
        Me.label2.TabIndex = 68
        Me.label2.Text = "Server authentication (leave empty if not required)"
        '
        'groupBox2
        '
        Me.groupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.textToEmail, Me.textToName, Me.Label14, Me.Label16, Me.Label17, Me.textSenderEmail, Me.Label9, Me.Label10, Me.textSenderName, Me.Label13, Me.textImage2, Me.label12, Me.buttonImage2Browse, Me.textImage1, Me.label15, Me.textSubject, Me.label20, Me.textHtmlBody, Me.label18, Me.buttonImage1Browse})
        Me.groupBox2.Location = New System.Drawing.Point(8, 224)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(574, 307)
        Me.groupBox2.TabIndex = 82
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "E-mail message"
        '
        'textToEmail
        '
        Me.textToEmail.Location = New System.Drawing.Point(379, 49)
        Me.textToEmail.Name = "textToEmail"
        Me.textToEmail.Size = New System.Drawing.Size(174, 22)
        Me.textToEmail.TabIndex = 60
        Me.textToEmail.Text = "someone@someisp.com"
        '
        'textToName
        '
        Me.textToName.Location = New System.Drawing.Point(143, 49)
        Me.textToName.Name = "textToName"
        Me.textToName.Size = New System.Drawing.Size(144, 22)
        Me.textToName.TabIndex = 59
        Me.textToName.Text = "Someone"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(317, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 20)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "E-mail:"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(82, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 20)
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "Name:"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.Location = New System.Drawing.Point(20, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 20)
        Me.Label17.TabIndex = 55
        Me.Label17.Text = "To:"
        '
        'textSenderEmail
        '
        Me.textSenderEmail.Location = New System.Drawing.Point(379, 20)
        Me.textSenderEmail.Name = "textSenderEmail"
        Me.textSenderEmail.Size = New System.Drawing.Size(174, 22)
        Me.textSenderEmail.TabIndex = 54
        Me.textSenderEmail.Text = "you@yourisp.com"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(82, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 19)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Name:"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(317, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 19)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "E-mail:"
        '
        'textSenderName
        '
        Me.textSenderName.Location = New System.Drawing.Point(143, 20)
        Me.textSenderName.Name = "textSenderName"
        Me.textSenderName.Size = New System.Drawing.Size(144, 22)
        Me.textSenderName.TabIndex = 52
        Me.textSenderName.Text = "Your name"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(20, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 19)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "From:"
        '
        'textImage2
        '
        Me.textImage2.Location = New System.Drawing.Point(164, 267)
        Me.textImage2.Name = "textImage2"
        Me.textImage2.Size = New System.Drawing.Size(297, 22)
        Me.textImage2.TabIndex = 42
        Me.textImage2.Text = "..\img2.gif"
        '
        'label12
        '
        Me.label12.Location = New System.Drawing.Point(20, 271)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(139, 20)
        Me.label12.TabIndex = 40
        Me.label12.Text = "Embedded image 2:"
        '
        'buttonImage2Browse
        '
        Me.buttonImage2Browse.Location = New System.Drawing.Point(471, 267)
        Me.buttonImage2Browse.Name = "buttonImage2Browse"
        Me.buttonImage2Browse.Size = New System.Drawing.Size(82, 29)
        Me.buttonImage2Browse.TabIndex = 41
        Me.buttonImage2Browse.Text = "Browse..."
        '
        'textImage1
        '
        Me.textImage1.Location = New System.Drawing.Point(164, 222)
        Me.textImage1.Name = "textImage1"
        Me.textImage1.Size = New System.Drawing.Size(297, 22)
        Me.textImage1.TabIndex = 39
        Me.textImage1.Text = "..\img1.jpg"
        '
        'label15
        '
        Me.label15.Location = New System.Drawing.Point(20, 84)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(62, 20)
        Me.label15.TabIndex = 38
        Me.label15.Text = "Subject:"
        '
        'textSubject
        '
        Me.textSubject.Location = New System.Drawing.Point(92, 84)
        Me.textSubject.Name = "textSubject"
        Me.textSubject.Size = New System.Drawing.Size(461, 22)
        Me.textSubject.TabIndex = 37
        Me.textSubject.Text = "Test"
        '
        'label20
        '
        Me.label20.Location = New System.Drawing.Point(20, 227)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(139, 20)
        Me.label20.TabIndex = 5
        Me.label20.Text = "Embedded image 1:"
        '
        'textHtmlBody
        '
        Me.textHtmlBody.AcceptsReturn = True
        Me.textHtmlBody.Location = New System.Drawing.Point(20, 143)
        Me.textHtmlBody.Multiline = True
        Me.textHtmlBody.Name = "textHtmlBody"
        Me.textHtmlBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textHtmlBody.Size = New System.Drawing.Size(533, 69)
        Me.textHtmlBody.TabIndex = 1
        Me.textHtmlBody.Text = "<html><body><b>Test message</b><br>Image 1:<br><img src=""cid:i001""><br>Image 2:<" & _
        "br><img src=""cid:i002""></body></html>"
        '
        'label18
        '
        Me.label18.Location = New System.Drawing.Point(20, 118)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(175, 20)
        Me.label18.TabIndex = 0
        Me.label18.Text = "Message body (HTML):"
        '
        'buttonImage1Browse
        '
        Me.buttonImage1Browse.Location = New System.Drawing.Point(471, 222)
        Me.buttonImage1Browse.Name = "buttonImage1Browse"
        Me.buttonImage1Browse.Size = New System.Drawing.Size(82, 30)
        Me.buttonImage1Browse.TabIndex = 36
        Me.buttonImage1Browse.Text = "Browse..."
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(24, 128)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(80, 20)
        Me.label3.TabIndex = 70
        Me.label3.Text = "Username:"
        '
        'textSMTPUsername
        '
        Me.textSMTPUsername.Location = New System.Drawing.Point(104, 128)
        Me.textSMTPUsername.Name = "textSMTPUsername"
        Me.textSMTPUsername.Size = New System.Drawing.Size(163, 22)
        Me.textSMTPUsername.TabIndex = 67
        Me.textSMTPUsername.Text = ""
        '
        'groupBox1
        '
        Me.groupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkSmtpSSL, Me.chkSmtpSPA, Me.label5, Me.textSMTPPort, Me.label3, Me.label2, Me.textSMTPPassword, Me.label4, Me.textSMTPUsername, Me.label1, Me.textSMTPServer})
        Me.groupBox1.Location = New System.Drawing.Point(8, 16)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(574, 196)
        Me.groupBox1.TabIndex = 65
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Outgoing mail server"
        '
        'chkSmtpSSL
        '
        Me.chkSmtpSSL.Location = New System.Drawing.Point(24, 64)
        Me.chkSmtpSSL.Name = "chkSmtpSSL"
        Me.chkSmtpSSL.Size = New System.Drawing.Size(480, 24)
        Me.chkSmtpSSL.TabIndex = 72
        Me.chkSmtpSSL.Text = "This server requires an encrypted connection (SSL)"
        '
        'chkSmtpSPA
        '
        Me.chkSmtpSPA.Location = New System.Drawing.Point(24, 160)
        Me.chkSmtpSPA.Name = "chkSmtpSPA"
        Me.chkSmtpSPA.Size = New System.Drawing.Size(528, 24)
        Me.chkSmtpSPA.TabIndex = 4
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
        Me.ClientSize = New System.Drawing.Size(593, 584)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.groupBox1, Me.textBoxStatus, Me.buttonSend, Me.groupBox2})
        Me.Name = "Form1"
        Me.Text = "EmbeddedImages"
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents chkSmtpSSL As System.Windows.Forms.CheckBox
    Friend WithEvents chkSmtpSPA As System.Windows.Forms.CheckBox
    Friend WithEvents textToEmail As System.Windows.Forms.TextBox
    Friend WithEvents textToName As System.Windows.Forms.TextBox
    Friend WithEvents textSenderName As System.Windows.Forms.TextBox
    Friend WithEvents textSMTPPassword As System.Windows.Forms.TextBox
    Friend WithEvents textSenderEmail As System.Windows.Forms.TextBox
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents buttonSend As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents textSMTPServer As System.Windows.Forms.TextBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents textImage2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents buttonImage2Browse As System.Windows.Forms.Button
    Friend WithEvents textImage1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents label15 As System.Windows.Forms.Label
    Friend WithEvents textSubject As System.Windows.Forms.TextBox
    Friend WithEvents label20 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents textHtmlBody As System.Windows.Forms.TextBox
    Friend WithEvents label18 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents buttonImage1Browse As System.Windows.Forms.Button
    Friend WithEvents textSMTPPort As System.Windows.Forms.TextBox
    Friend WithEvents textBoxStatus As System.Windows.Forms.TextBox
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents textSMTPUsername As System.Windows.Forms.TextBox

End Class
