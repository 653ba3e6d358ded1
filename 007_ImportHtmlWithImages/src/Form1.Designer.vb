<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.textToEmail = New System.Windows.Forms.TextBox()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkSmtpSSL = New System.Windows.Forms.CheckBox()
        Me.chkSmtpSPA = New System.Windows.Forms.CheckBox()
        Me.textSMTPServer = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.textSMTPPort = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.textSMTPPassword = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.textSMTPUsername = New System.Windows.Forms.TextBox()
        Me.textBoxStatus = New System.Windows.Forms.TextBox()
        Me.textToName = New System.Windows.Forms.TextBox()
        Me.buttonSend = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.textSenderEmail = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.textSenderName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.textSubject = New System.Windows.Forms.TextBox()
        Me.label20 = New System.Windows.Forms.Label()
        Me.buttonHtmlFileBrowse = New System.Windows.Forms.Button()
        Me.textHtmlFile = New System.Windows.Forms.TextBox()
        Me.groupBox2 = New System.Windows.Forms.GroupBox()
        Me.label15 = New System.Windows.Forms.Label()
        Me.groupBox1.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'textToEmail
        '
        Me.textToEmail.Location = New System.Drawing.Point(379, 49)
        Me.textToEmail.Name = "textToEmail"
        Me.textToEmail.Size = New System.Drawing.Size(174, 22)
        Me.textToEmail.TabIndex = 60
        Me.textToEmail.Text = "someone@someisp.com"
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.chkSmtpSSL)
        Me.groupBox1.Controls.Add(Me.chkSmtpSPA)
        Me.groupBox1.Controls.Add(Me.textSMTPServer)
        Me.groupBox1.Controls.Add(Me.label1)
        Me.groupBox1.Controls.Add(Me.label5)
        Me.groupBox1.Controls.Add(Me.textSMTPPort)
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Controls.Add(Me.label2)
        Me.groupBox1.Controls.Add(Me.textSMTPPassword)
        Me.groupBox1.Controls.Add(Me.label4)
        Me.groupBox1.Controls.Add(Me.textSMTPUsername)
        Me.groupBox1.Location = New System.Drawing.Point(10, 12)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(574, 196)
        Me.groupBox1.TabIndex = 91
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
        'textSMTPServer
        '
        Me.textSMTPServer.Location = New System.Drawing.Point(132, 30)
        Me.textSMTPServer.Name = "textSMTPServer"
        Me.textSMTPServer.Size = New System.Drawing.Size(246, 22)
        Me.textSMTPServer.TabIndex = 85
        Me.textSMTPServer.Text = "mail.yourisp.com"
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(20, 30)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(102, 20)
        Me.label1.TabIndex = 87
        Me.label1.Text = "SMTP server:"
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
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(24, 128)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(80, 20)
        Me.label3.TabIndex = 70
        Me.label3.Text = "Username:"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(24, 96)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(338, 19)
        Me.label2.TabIndex = 68
        Me.label2.Text = "Server authentication (leave empty if not required)"
        '
        'textSMTPPassword
        '
        Me.textSMTPPassword.Location = New System.Drawing.Point(384, 128)
        Me.textSMTPPassword.Name = "textSMTPPassword"
        Me.textSMTPPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.textSMTPPassword.Size = New System.Drawing.Size(174, 22)
        Me.textSMTPPassword.TabIndex = 69
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(296, 128)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(82, 20)
        Me.label4.TabIndex = 71
        Me.label4.Text = "Password:"
        '
        'textSMTPUsername
        '
        Me.textSMTPUsername.Location = New System.Drawing.Point(104, 128)
        Me.textSMTPUsername.Name = "textSMTPUsername"
        Me.textSMTPUsername.Size = New System.Drawing.Size(163, 22)
        Me.textSMTPUsername.TabIndex = 67
        '
        'textBoxStatus
        '
        Me.textBoxStatus.Location = New System.Drawing.Point(128, 420)
        Me.textBoxStatus.Name = "textBoxStatus"
        Me.textBoxStatus.ReadOnly = True
        Me.textBoxStatus.Size = New System.Drawing.Size(435, 22)
        Me.textBoxStatus.TabIndex = 94
        '
        'textToName
        '
        Me.textToName.Location = New System.Drawing.Point(143, 49)
        Me.textToName.Name = "textToName"
        Me.textToName.Size = New System.Drawing.Size(144, 22)
        Me.textToName.TabIndex = 59
        Me.textToName.Text = "Someone"
        '
        'buttonSend
        '
        Me.buttonSend.Location = New System.Drawing.Point(32, 417)
        Me.buttonSend.Name = "buttonSend"
        Me.buttonSend.Size = New System.Drawing.Size(82, 28)
        Me.buttonSend.TabIndex = 93
        Me.buttonSend.Text = "Send!"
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
        Me.label20.Location = New System.Drawing.Point(20, 131)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(104, 20)
        Me.label20.TabIndex = 5
        Me.label20.Text = "File to import:"
        '
        'buttonHtmlFileBrowse
        '
        Me.buttonHtmlFileBrowse.Location = New System.Drawing.Point(473, 126)
        Me.buttonHtmlFileBrowse.Name = "buttonHtmlFileBrowse"
        Me.buttonHtmlFileBrowse.Size = New System.Drawing.Size(82, 30)
        Me.buttonHtmlFileBrowse.TabIndex = 36
        Me.buttonHtmlFileBrowse.Text = "Browse..."
        '
        'textHtmlFile
        '
        Me.textHtmlFile.Location = New System.Drawing.Point(120, 130)
        Me.textHtmlFile.Name = "textHtmlFile"
        Me.textHtmlFile.ReadOnly = True
        Me.textHtmlFile.Size = New System.Drawing.Size(343, 22)
        Me.textHtmlFile.TabIndex = 39
        Me.textHtmlFile.Text = "..\..\test.html"
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.textToEmail)
        Me.groupBox2.Controls.Add(Me.textToName)
        Me.groupBox2.Controls.Add(Me.Label14)
        Me.groupBox2.Controls.Add(Me.Label16)
        Me.groupBox2.Controls.Add(Me.Label17)
        Me.groupBox2.Controls.Add(Me.textSenderEmail)
        Me.groupBox2.Controls.Add(Me.Label9)
        Me.groupBox2.Controls.Add(Me.Label10)
        Me.groupBox2.Controls.Add(Me.textSenderName)
        Me.groupBox2.Controls.Add(Me.Label13)
        Me.groupBox2.Controls.Add(Me.textHtmlFile)
        Me.groupBox2.Controls.Add(Me.label15)
        Me.groupBox2.Controls.Add(Me.textSubject)
        Me.groupBox2.Controls.Add(Me.label20)
        Me.groupBox2.Controls.Add(Me.buttonHtmlFileBrowse)
        Me.groupBox2.Location = New System.Drawing.Point(8, 224)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(574, 176)
        Me.groupBox2.TabIndex = 92
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "E-mail message"
        '
        'label15
        '
        Me.label15.Location = New System.Drawing.Point(20, 84)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(62, 20)
        Me.label15.TabIndex = 38
        Me.label15.Text = "Subject:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(593, 464)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.textBoxStatus)
        Me.Controls.Add(Me.buttonSend)
        Me.Controls.Add(Me.groupBox2)
        Me.Name = "Form1"
        Me.Text = "ImportHtmlWithImages"
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents textToEmail As System.Windows.Forms.TextBox
    Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSmtpSSL As System.Windows.Forms.CheckBox
    Friend WithEvents chkSmtpSPA As System.Windows.Forms.CheckBox
    Friend WithEvents textSMTPServer As System.Windows.Forms.TextBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents textSMTPPort As System.Windows.Forms.TextBox
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents textSMTPPassword As System.Windows.Forms.TextBox
    Friend WithEvents label4 As System.Windows.Forms.Label
    Friend WithEvents textSMTPUsername As System.Windows.Forms.TextBox
    Friend WithEvents textBoxStatus As System.Windows.Forms.TextBox
    Friend WithEvents textToName As System.Windows.Forms.TextBox
    Friend WithEvents buttonSend As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents textSenderEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents textSenderName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents textSubject As System.Windows.Forms.TextBox
    Friend WithEvents label20 As System.Windows.Forms.Label
    Friend WithEvents buttonHtmlFileBrowse As System.Windows.Forms.Button
    Friend WithEvents textHtmlFile As System.Windows.Forms.TextBox
    Friend WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents label15 As System.Windows.Forms.Label

End Class
