''' <summary>
''' Each page served as the README starts it and used as a browser does, with the mail that
''' aiosmtpd received checked.
''' </summary>
Public Class WebTests
    Implements IDisposable

    ''' <summary>
    ''' A server per test, as in FormTests.
    ''' </summary>
    Private ReadOnly server As New MailServer()

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Dispose()
    End Sub

    <Fact>
    Public Sub UnicodeMailPageSendsBothBodiesInUtf16()
        ' WebApp starts the site from this folder with the serve script and waits until it
        ' listens.
        Using app As New WebApp("002_UnicodeMail/src")
            ' Open GETs the page, then posts these pairs with its hidden fields; "buttonSend",
            ' "Send!" is posted as the button's name and value, so the server handles it as a
            ' click.
            Dim sent = app.Open("Default.aspx", "textSmtpServer", "127.0.0.1", "textSmtpPort", server.Port.ToString(), "textSenderEmail", "me@example.com", "textToEmail", "to@example.com",
                                "textSubject", "Web", "textHtmlBody", "<b>Привет</b>", "textBody", "Привет", "buttonSend", "Send!")
            ' The status comes from labelStatus, and the content type shows the reply page is
            ' UTF-8 HTML.
            Assert.Equal(("Sent successfully!", "text/html; charset=utf-8"), (sent.Status, sent.ContentType))
        End Using
        Dim mail = server.NextMessage()
        Assert.Equal(("me@example.com", "to@example.com"), (mail.From.ToString(), mail.To.ToString()))
        Assert.Equal(("Привет", "<b>Привет</b>"), (mail.TextBody, mail.HtmlBody))
        ' Every body part, text and HTML, uses the UTF-16 charset.
        Assert.All(mail.BodyParts, Sub(part) Assert.Equal("utf-16", part.ContentType.Charset))
    End Sub

    <Fact>
    Public Sub SendAsyncPagesQueueTheMessageAndShowItsStatusUntilSent()
        Using app As New WebApp("006_SendAsync/src")
            Dim queued = app.Open("WebForm1.aspx", "textSmtpServer", "127.0.0.1", "textSmtpPort", server.Port.ToString(), "textSenderEmail", "me@example.com", "textToEmail", "to@example.com",
                                  "textSubject", "Queued", "textHtmlBody", "<b>Hi</b>", "textBody", "Hi", "buttonSend", "Send!")
            ' The post redirects to the status page, where MessageNumber 1 is the first message
            ' this app queued.
            Assert.Equal("/SendAsyncStatus.aspx?MessageNumber=1", queued.Url)
            ' The send may already be further along when the page renders, so any of the three
            ' states is accepted.
            Assert.Contains(queued.Status, {"Queued", "Sending...", "Sent successfully! [Back]"})
            Assert.Equal("Queued", server.NextMessage().Subject)
            ' Reloads the status page until it shows the final state, for up to 20 s.
            Assert.True(Threading.SpinWait.SpinUntil(Function() app.Open(queued.Url.TrimStart("/"c)).Status = "Sent successfully! [Back]", 20000))
            ' A number never handed out shows the error message, including its parameter-name
            ' line.
            Assert.Equal("SmtpMail never gave the message number 2." & vbLf & "Parameter name: messageNumber", app.Open("SendAsyncStatus.aspx?MessageNumber=2").Status)
            Assert.Equal("Error! Request doesn't contain MessageNumber", app.Open("SendAsyncStatus.aspx").Status)
            ' MailServer refuses nobody@, so this message is queued but its send fails.
            Dim refused = app.Open("WebForm1.aspx", "textSmtpServer", "127.0.0.1", "textSmtpPort", server.Port.ToString(), "textSenderEmail", "me@example.com", "textToEmail", "nobody@example.com", "buttonSend", "Send!")
            ' The server's 550 rejection appears on the refused message's own status page.
            Assert.True(Threading.SpinWait.SpinUntil(Function() app.Open(refused.Url.TrimStart("/"c)).Status = "Send failed! Error 550. 5.1.1 <nobody@example.com>: Recipient address rejected: User unknown [Back]", 20000))
        End Using
    End Sub

    <Theory>
    <InlineData("Default.aspx")>
    <InlineData("Home.aspx")>
    Public Sub SimpleSendPagesSendToEachListedRecipient(page As String)
        Using app As New WebApp("008_SimpleSend/src")
            ' textFrom carries a display name, which the mail's From keeps as "Named Sender".
            Assert.Equal("Sent successfully.", app.Open(page, "textSmtpServer", "127.0.0.1", "textSmtpPort", server.Port.ToString(), "textFrom", "Named Sender <named@example.com>", "textTo", "one@example.com;two@example.com",
                                                     "textSubject", page, "textMessage", "Hello", "buttonSend", "Send").Status)
            ' Only the end of the status is checked, the server's rejection text.
            Assert.EndsWith(". 5.1.1 <nobody@example.com>: Recipient address rejected: User unknown", app.Open(page, "textSmtpServer", "127.0.0.1", "textSmtpPort", server.Port.ToString(), "textFrom", "me@example.com", "textTo", "nobody@example.com", "buttonSend", "Send").Status)
        End Using
        ' The refused send stores nothing, so the first message in the Maildir is the accepted
        ' one.
        Dim mail = server.NextMessage()
        ' The subject is the page name, so each theory case checks its own page's mail.
        Assert.Equal((page, "Named Sender", "one@example.com, two@example.com"), (mail.Subject, mail.From.Mailboxes.Single().Name, mail.Headers("X-RcptTo")))
        Assert.Equal("Hello", mail.TextBody.Trim())
    End Sub
End Class
