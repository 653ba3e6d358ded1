''' <summary>
''' Each Windows Forms program made and shown as it starts, its own controls filled, Send!
''' clicked, the status box read and the mail that aiosmtpd received checked.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' A new MailServer for each test instance; xUnit builds one instance per test, so each test
    ''' gets its own process and Maildir and NextMessage sees only that test's mail.
    ''' </summary>
    Private ReadOnly server As New MailServer()

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kills this test's server process, so no aiosmtpd outlives the test.
        server.Dispose()
    End Sub

    Private Shared Function Find(form As Form, name As String) As Control
        ' Searches child controls at any depth by Name; Single throws if the name is missing or
        ' appears twice, so a renamed control fails the test here instead of being skipped.
        Return form.Controls.Find(name, True).Single()
    End Function

    ''' <summary>
    ''' Shows the form, points it at the test server and fills the named fields.
    ''' </summary>
    Private Function Shown(form As Form, ParamArray fields() As String) As Form
        ' Show raises the form's Load before any field is set, so the values filled in below
        ' replace whatever Load put there.
        form.Show()
        Find(form, "textSMTPServer").Text = "127.0.0.1"
        Find(form, "textSMTPPort").Text = server.Port.ToString()
        ' Fields come as name/value pairs, e.g. ("textSubject", "With attachment") sets one
        ' control; an odd count would make fields(i + 1) run past the end.
        For i = 0 To fields.Length - 1 Step 2
            Find(form, fields(i)).Text = fields(i + 1)
        Next
        Return form
    End Function

    Private Shared Function Click(form As Form, status As String) As String
        ' PerformClick runs the click handler on this thread, so for the synchronous forms the
        ' status already holds the final result when it is read; the SendAsync test passes
        ' "buttonSend" here to read the button's caption instead.
        CType(Find(form, "buttonSend"), Button).PerformClick()
        Return Find(form, status).Text
    End Function

    <Fact>
    Public Sub UnicodeMailSendsBothBodiesInUtf16()
        Using form = Shown(New UnicodeMail.Form1(), "textToEmail", "to@example.com", "textCcEmail", "cc@example.com", "textHtmlBody", "<html><body>Привет</body></html>", "textBody", "Привет")
            Assert.Equal("Sent successfully!", Click(form, "textBoxStatus"))
        End Using
        Dim mail = server.NextMessage()
        ' X-RcptTo lists the envelope recipients, so the Cc address was sent to as well as the To.
        Assert.Equal("to@example.com, cc@example.com", mail.Headers("X-RcptTo"))
        ' The test fills no sender field, so this is the form's own default sender.
        Assert.Equal("""Your name"" <you@yourisp.com>", mail.From.ToString())
        Dim parts = CType(mail.Body, MimeKit.MultipartAlternative)
        For Each part As MimeKit.TextPart In parts
            ' Each alternative, text and HTML, must be UTF-16 and Base64-encoded; the tuple checks
            ' both at once.
            Assert.Equal(("utf-16", MimeKit.ContentEncoding.Base64), (part.ContentType.Charset, part.ContentTransferEncoding))
        Next
        Assert.Equal("Привет", parts.TextBody)
        Assert.Equal("<html><body>Привет</body></html>", parts.HtmlBody)
    End Sub

    <Fact>
    Public Sub HtmlMailSendsTheListedAttachments()
        Using form = Shown(New HtmlMail.Form1(), "textSubject", "With attachment")
            ' The attachment goes straight into the ListBox, with no file dialog, using a file
            ' from the repository under Root.
            CType(Find(form, "listAttachments"), ListBox).Items.Add(Path.Combine(Root, "007_ImportHtmlWithImages", "test.html"))
            Assert.Equal("Sent successfully!", Click(form, "textBoxStatus"))
        End Using
        Dim mail = server.NextMessage()
        Assert.Equal(("With attachment", "1"), (mail.Subject, mail.Headers("X-Priority")))
        Assert.Equal("<html><body><b>Test message</b></body></html>", mail.HtmlBody)
        ' Only the file name, not its full path, reaches the attachment's disposition.
        Assert.Equal("test.html", mail.Attachments.Single().ContentDisposition.FileName)
    End Sub

    <Fact>
    Public Sub EmbeddedImagesSendsBothImagesInline()
        Dim images = Path.Combine(Root, "004_EmbeddedImages", "src")
        Using form = Shown(New EmbeddedImages.Form1(), "textImage1", Path.Combine(images, "img1.jpg"), "textImage2", Path.Combine(images, "img2.gif"))
            Assert.Equal("Sent successfully!", Click(form, "textBoxStatus"))
        End Using
        Dim related = CType(server.NextMessage().Body, MimeKit.MultipartRelated)
        ' The first related part is the HTML, which must refer to the first image by its content
        ' id.
        Assert.Contains("cid:i001", CType(related(0), MimeKit.TextPart).Text)
        ' The remaining parts, in order, are the two images with ids i001 and i002 and the types
        ' of img1.jpg and img2.gif.
        Assert.Equal({"i001 image/jpeg", "i002 image/gif"}, related.Skip(1).Cast(Of MimeKit.MimePart).Select(Function(p) p.ContentId & " " & p.ContentType.MimeType))
    End Sub

    <Fact>
    Public Sub SimpleSendAttachmentSendsToEachListedRecipient()
        ' Two recipients in one field, separated by a semicolon.
        Using form = Shown(New SimpleSendAttachment.Form1(), "textTo", "one@example.com;two@example.com")
            CType(Find(form, "listAttachments"), ListBox).Items.Add(Path.Combine(Root, "007_ImportHtmlWithImages", "image.gif"))
            Assert.Equal("Sent successfully!", Click(form, "textStatus"))
        End Using
        Dim mail = server.NextMessage()
        ' Both addresses become envelope recipients; the envelope sender is the form's default,
        ' since the test sets none.
        Assert.Equal(("one@example.com, two@example.com", "you@yourdomain.com"), (mail.Headers("X-RcptTo"), mail.Headers("X-MailFrom")))
        ' Trim drops the line breaks that can end the body.
        Assert.Equal("Test message", mail.TextBody.Trim())
        Assert.Equal("image.gif", mail.Attachments.Single().ContentDisposition.FileName)
    End Sub

    <Fact>
    Public Sub SendAsyncShowsEachStatusAndTurnsSendIntoCancelWhileSending()
        Using form = Shown(New SendAsync.Form1(), "textSubject", "Queued mail")
            Dim statuses As New List(Of String)
            ' Records every status text in order as the asynchronous send changes it.
            AddHandler Find(form, "textBoxStatus").TextChanged, Sub(sender, e) statuses.Add(CType(sender, Control).Text)
            ' Read right after the click: the send has started and the button has turned into
            ' Cancel.
            Assert.Equal("Cancel", Click(form, "buttonSend"))
            ' DoEvents runs between polls so the form's queued work can go on while the mail is
            ' awaited.
            Assert.Equal("Queued mail", server.NextMessage(AddressOf Application.DoEvents).Subject)
            ' Waits up to 20 s for the final status; on failure the message lists every status
            ' seen.
            Assert.True(Threading.SpinWait.SpinUntil(Function()
                                                         Application.DoEvents()
                                                         Return statuses.LastOrDefault() = "Sent successfully!"
                                                     End Function, 20000), String.Join(", ", statuses))
            Assert.Equal({"Queued", "Sending..."}, statuses.Take(2))
            ' The status before the last must show the whole message sent, e.g. "Sending... 512 of
            ' 512 bytes sent"; the backreference \1 forces both numbers to be equal.
            Assert.Matches("^Sending\.\.\. (\d+) of \1 bytes sent$", statuses(statuses.Count - 2))
            Assert.Equal("Send!", Find(form, "buttonSend").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ImportHtmlWithImagesSendsThePageWithItsImageInline()
        Using form = Shown(New ImportHtmlWithImages.Form1(), "textHtmlFile", Path.Combine(Root, "007_ImportHtmlWithImages", "test.html"))
            Assert.Equal("Sent successfully!", Click(form, "textBoxStatus"))
        End Using
        Dim related = CType(server.NextMessage().Body, MimeKit.MultipartRelated)
        ' The second related part is the image the page refers to.
        Dim image = CType(related(1), MimeKit.MimePart)
        Assert.Equal("image/gif", image.ContentType.MimeType)
        ' The page's img src was rewritten to the image's content id.
        Assert.Contains("<img src=""cid:" & image.ContentId & """>", CType(related(0), MimeKit.TextPart).Text)
    End Sub

    <Fact>
    Public Sub AFormShowsTheSendFailure()
        ' Port 1 instead of the test server's port, so the send fails and the status shows the
        ' error.
        Using form = Shown(New HtmlMail.Form1(), "textSMTPPort", "1")
            Assert.StartsWith("Error 10061. ", Click(form, "textBoxStatus"))
        End Using
    End Sub
End Class
