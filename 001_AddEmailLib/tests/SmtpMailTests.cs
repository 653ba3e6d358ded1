/*
 * Runs SmtpMailClass and MailMessageClass against an in-process SMTP server on loopback, then
 * checks both the SMTP envelope and the parsed MIME message of each send. xUnit builds a new
 * instance of the class for each test, so every test gets its own server on its own port, its own
 * temp folder, and a Dispose afterwards. The helpers build a client aimed at that server, a
 * message with a fixed subject, body and sender and one To recipient, and small files in the
 * folder. The tests cover the MIME tree of a rich message, attachments held in memory, failure
 * codes returned instead of thrown, and the semicolon lists of the simple sends. They also cover
 * the events of the async queue, cancelling, the kept failure details, and the HTML import.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;
using AddEmailLib;
using MimeKit;
using Xunit;

public class SmtpMailTests : IDisposable {
    /// <summary>
    /// One server per test instance, so Next never sees a message sent by another test.
    /// </summary>
    private readonly SmtpTestServer m_Server = new SmtpTestServer();
    /// <summary>
    /// A folder under a fresh GUID, so fixed file names such as image.gif cannot collide between
    /// tests run side by side.
    /// </summary>
    private readonly string m_Folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName;

    public void Dispose() {
        // Stopping the server also sets Hold, which lets a server thread parked at the end of DATA
        // finish after the Cancel test.
        m_Server.Dispose();
    }

    private SmtpMailClass Smtp() {
        // The port is the one the OS gave the listener, which was bound to port 0.
        return new SmtpMailClass { SmtpServer = "127.0.0.1", SmtpPort = m_Server.Port };
    }

    private static MailAddressClass Address(string address, string name = null) {
        return new MailAddressClass { Address = address, Name = name };
    }

    private static MailMessageClass Message(string to) {
        MailMessageClass message = new MailMessageClass { MessageSubject = "Test", MessageBody = "Body", Sender = Address("me@example.com", "Me") };
        message.AddRecipient(Address(to));
        return message;
    }

    private string File(string name, string text) {
        string path = Path.Combine(m_Folder, name);
        // Inside this class the simple name File means the helper method, so the IO type needs its
        // full name here.
        System.IO.File.WriteAllText(path, text);
        return path;
    }

    [Fact]
    public void SendBuildsTheHtmlMessageWithItsAlternativeInlinePartsAndAttachments() {
        // The expected tree is multipart/mixed holding [multipart/alternative holding [text/plain,
        // multipart/related holding [text/html, the inline image]], notes.txt].
        MailMessageClass message = Message("to@example.com");
        message.AddCcRecipient(Address("cc@example.com", "Cc"));
        message.AddBccRecipient(Address("bcc@example.com"));
        // High priority is expected to come out as X-Priority 1, while the default in the next
        // test gives 3.
        message.MessagePriority = MailPriority.MailPriorityHigh;
        message.MessageBody = "<html><body>Привет <img src=\"cid:i001\"></body></html>";
        message.MessageBodyFormat = MailFormat.MailFormatHtml;
        // "unicode" is the Encoding.GetEncoding name for UTF-16, so both text parts are expected
        // to declare utf-16.
        message.MessageBodyCharset = "unicode";
        message.MessageBodyEncoding = MailEncoding.MailEncodingBase64;
        message.AltMessageBody = "Привет";
        message.AltMessageBodyCharset = "unicode";
        message.AltMessageBodyEncoding = MailEncoding.MailEncodingQuotedPrintable;
        message.AddAttachment(new MailAttachmentClass { File = File("image.gif", "GIF89a"), Inline = true, ContentId = "i001" });
        message.AddAttachment(new MailAttachmentClass { File = File("notes.txt", "notes") });

        // Success is 0 with an empty error string.
        Assert.Equal(0, Smtp().Send(message, true, out string error));
        Assert.Equal("", error);

        SmtpTestServer.Received received = m_Server.Next();
        Assert.Equal("me@example.com", received.From);
        // The envelope lists To, then Cc, then Bcc, in that order.
        Assert.Equal(new[] { "to@example.com", "cc@example.com", "bcc@example.com" }, received.Recipients);
        MimeMessage mail = received.Message;
        Assert.Equal("\"Me\" <me@example.com>", mail.From.ToString());
        Assert.Equal("to@example.com", mail.To.ToString());
        Assert.Equal("\"Cc\" <cc@example.com>", mail.Cc.ToString());
        // Bcc is only in RCPT TO and never in the headers.
        Assert.False(mail.Headers.Contains(HeaderId.Bcc));
        Assert.Equal("1", mail.Headers["X-Priority"]);
        Multipart mixed = Assert.IsType<Multipart>(mail.Body);
        Assert.Equal("multipart/mixed", mixed.ContentType.MimeType);
        MultipartAlternative alternative = Assert.IsType<MultipartAlternative>(mixed[0]);
        TextPart text = Assert.IsType<TextPart>(alternative[0]);
        // The plain alternative comes first, because multipart/alternative orders its parts from
        // least to most preferred.
        Assert.Equal(("text/plain", "utf-16", ContentEncoding.QuotedPrintable, "Привет"), (text.ContentType.MimeType, text.ContentType.Charset, text.ContentTransferEncoding, text.Text));
        MultipartRelated related = Assert.IsType<MultipartRelated>(alternative[1]);
        TextPart html = Assert.IsType<TextPart>(related[0]);
        Assert.Equal(("text/html", "utf-16", ContentEncoding.Base64), (html.ContentType.MimeType, html.ContentType.Charset, html.ContentTransferEncoding));
        Assert.Contains("Привет <img src=\"cid:i001\">", html.Text);
        MimePart image = Assert.IsType<MimePart>(related[1]);
        Assert.Equal(("i001", "image/gif", true), (image.ContentId, image.ContentType.MimeType, image.ContentDisposition.Disposition == ContentDisposition.Inline));
        // IsAssignableFrom, because MimeKit parses a text/plain attachment as a TextPart, which
        // derives from MimePart.
        MimePart attachment = Assert.IsAssignableFrom<MimePart>(mixed[1]);
        Assert.Equal(("notes.txt", true), (attachment.FileName, attachment.IsAttachment));
        // Open gives the decoded content, so the base64 transfer encoding is already undone here.
        Assert.Equal("notes", new StreamReader(attachment.Content.Open()).ReadToEnd());
    }

    [Fact]
    public void ATextMessageIsOnePlainPartInUtf8AndAnAttachmentCanComeFromMemory() {
        MailMessageClass message = Message("to@example.com");
        // data.bin is never created: the content comes from memory, and the name only labels the
        // part and sets its MIME type.
        MailAttachmentClass attachment = new MailAttachmentClass { File = "data.bin" };
        byte[] data = { 1, 2, 3, 4, 5 };
        // The ref points at data[1], so 3 bytes from there are {2, 3, 4}.
        attachment.LoadFromMemory(ref data[1], 3);
        message.AddAttachment(attachment);

        Assert.Equal(0, Smtp().Send(message, true, out string error));

        MimeMessage mail = m_Server.Next().Message;
        Assert.Equal("3", mail.Headers["X-Priority"]);
        Multipart mixed = Assert.IsType<Multipart>(mail.Body);
        // With no inline part and no alternative body, the plain text sits straight in
        // multipart/mixed, and the empty charset becomes utf-8.
        TextPart text = Assert.IsType<TextPart>(mixed[0]);
        Assert.Equal(("text/plain", "utf-8", "Body"), (text.ContentType.MimeType, text.ContentType.Charset, text.Text));
        MemoryStream content = new MemoryStream();
        ((MimePart)mixed[1]).Content.DecodeTo(content);
        Assert.Equal(new byte[] { 2, 3, 4 }, content.ToArray());

        // The first call, with a null pointer, only reports the size. The second call copies into
        // a buffer of that size, which the caller allocates and frees.
        attachment.SaveToMemory(IntPtr.Zero, out int size);
        Assert.Equal(3, size);
        IntPtr buffer = Marshal.AllocHGlobal(size);
        attachment.SaveToMemory(buffer, out size);
        byte[] saved = new byte[size];
        Marshal.Copy(buffer, saved, 0, size);
        Marshal.FreeHGlobal(buffer);
        Assert.Equal(new byte[] { 2, 3, 4 }, saved);
    }

    [Fact]
    public void SendReturnsTheFailureCodeAndTextInsteadOfThrowing() {
        string error;
        // The test server refuses any recipient whose address starts with "refused" with code 550.
        Assert.Equal(550, Smtp().Send(Message("refused@example.com"), true, out error));
        Assert.Contains("No such user here", error);

        MailMessageClass missing = Message("to@example.com");
        missing.AddAttachment(new MailAttachmentClass { File = Path.Combine(m_Folder, "missing.txt") });
        // The expected code is the HResult that any FileNotFoundException carries.
        Assert.Equal(new FileNotFoundException().HResult, Smtp().Send(missing, true, out error));
        Assert.Contains("missing.txt", error);

        MailMessageClass nobody = new MailMessageClass { Sender = Address("me@example.com") };
        // A message with no recipients must fail with some code and text, whatever they are.
        Assert.NotEqual(0, Smtp().Send(nobody, true, out error));
        Assert.NotEqual("", error);

        SmtpMailClass closed = new SmtpMailClass { SmtpServer = "127.0.0.1", SmtpPort = 1 };
        // Nothing is expected to listen on loopback port 1, so the connect is refused and the
        // socket error's number comes back through the scriptable out object.
        Assert.Equal((int)System.Net.Sockets.SocketError.ConnectionRefused, closed.SendScriptable(Message("to@example.com"), true, out object text));
        Assert.NotEqual("", text);
        // None of the four sends reached DATA: the RCPT was refused, the missing file failed while
        // the message was built, and the other two never got a message to the server.
        Assert.Empty(m_Server.Messages);
    }

    [Fact]
    public void SimpleSendAttachmentTakesListsAndTellsHtmlFromText() {
        string file = File("a.txt", "attached");
        Assert.Equal(0, Smtp().SimpleSendAttachment("Me <me@example.com>", "one@example.com; two@example.com", "Subject", "<html><b>Hi</b></html>", file + ";", out string error));
        SmtpTestServer.Received received = m_Server.Next();
        Assert.Equal(new[] { "one@example.com", "two@example.com" }, received.Recipients);
        Assert.Equal("\"Me\" <me@example.com>", received.Message.From.ToString());
        Assert.Equal("<html><b>Hi</b></html>", received.Message.HtmlBody);
        Assert.Equal("a.txt", received.Message.Attachments.Single().ContentDisposition.FileName);

        Assert.Equal(0, Smtp().SimpleSendScriptable("me@example.com", "one@example.com", "Subject", "Plain", out object text));
        Assert.Equal("", text);
        MimeMessage plain = m_Server.Next().Message;
        // Trim drops the line break the parsed text body may end with. No HtmlBody shows the plain
        // body was not taken for HTML.
        Assert.Equal(("Plain", null), (plain.TextBody.Trim(), plain.HtmlBody));
    }

    [Fact]
    public void SendAsyncReportsEachStatusAndTheProgressThroughTheEvents() {
        // xunit's own SynchronizationContext runs posts in any order: with none, the worker raises
        // the events itself, in order.
        SynchronizationContext.SetSynchronizationContext(null);
        SmtpMailClass smtp = Smtp();
        List<string> events = new List<string>();
        ManualResetEventSlim done = new ManualResetEventSlim();
        _ISmtpMailEvents_OnStatusChangeEventHandler statusChange = (number, status) => {
            // The lock is there because the events arrive on the worker thread while the test
            // thread reads the list.
            lock (events) events.Add(number + ":" + (MailStatus)status);
            // The wait ends at Sent or at any status with a higher value, so a failed send does
            // not hang the test for the full timeout.
            if (status >= (int)MailStatus.MailStatusSent) done.Set();
        };
        int lastSent = 0, total = 0;
        // Each report overwrites the pair, so after the send they hold the last report, which
        // should cover the whole size.
        _ISmtpMailEvents_OnProgressEventHandler progress = (number, sent, size) => { lastSent = sent; total = size; };
        // Removing a handler before any was added does nothing.
        smtp.OnStatusChange -= statusChange;
        smtp.OnProgress -= progress;
        smtp.OnStatusChange += statusChange;
        smtp.OnProgress += progress;

        int messageNumber = smtp.SendAsync(Message("to@example.com"), true);

        // Numbers count from 1 on each SmtpMailClass, so the first SendAsync gets 1.
        Assert.Equal(1, messageNumber);
        Assert.True(done.Wait(10000));
        Assert.Equal(new[] { "1:MailStatusQueued", "1:MailStatusSending", "1:MailStatusSent" }, events);
        Assert.Equal(MailStatus.MailStatusSent, smtp.GetStatus(1));
        Assert.Equal((0, ""), (smtp.GetErrorCode(1), smtp.GetErrorDescription(1)));
        Assert.True(total > 0 && lastSent == total, lastSent + " of " + total);
        Assert.Equal("to@example.com", m_Server.Next().Recipients.Single());

        // The last remove lets go of the connection point; removing again after it does nothing.
        smtp.OnProgress -= progress;
        smtp.OnStatusChange -= statusChange;
        smtp.OnProgress -= progress;
        smtp.OnStatusChange -= statusChange;
    }

    [Fact]
    public void CancelDropsAQueuedMessageAndAbortsASendingOne() {
        SmtpMailClass smtp = Smtp();
        // With Hold reset, the server takes the whole DATA but does not answer, so the first
        // message stays in Sending. The single worker keeps the second one queued behind it.
        m_Server.Hold.Reset();
        int sending = smtp.SendAsync(Message("one@example.com"), true);
        int queued = smtp.SendAsync(Message("two@example.com"), true);

        smtp.Cancel(queued);
        // A queued message turns Canceled at once, without ever reaching the server.
        Assert.Equal(MailStatus.MailStatusCanceled, smtp.GetStatus(queued));
        // The result is not asserted; this only gives the worker time to start the first send
        // before CancelAll aborts it.
        SpinWait.SpinUntil(() => smtp.GetStatus(sending) == MailStatus.MailStatusSending, 10000);
        smtp.CancelAll();
        Assert.True(SpinWait.SpinUntil(() => smtp.GetStatus(sending) == MailStatus.MailStatusCanceled, 10000));
        // Cancelling a message that is already cancelled leaves it as it is.
        smtp.Cancel(queued);
        Assert.Equal(MailStatus.MailStatusCanceled, smtp.GetStatus(queued));
    }

    [Fact]
    public void AFailedMessageKeepsItsCodeAndTextAndAnUnknownNumberIsRefused() {
        SmtpMailClass smtp = Smtp();
        int number = smtp.SendAsync(Message("refused@example.com"), true);
        Assert.True(SpinWait.SpinUntil(() => smtp.GetStatus(number) == MailStatus.MailStatusFailed, 10000));
        // The async path keeps the same code and text that Send returns for a refused recipient.
        Assert.Equal(550, smtp.GetErrorCode(number));
        Assert.Contains("No such user here", smtp.GetErrorDescription(number));

        // Only one message was sent, so number + 1 is 2, which this object never gave; 0 is
        // refused as well, being below the first number.
        ArgumentException unknown = Assert.Throws<ArgumentException>(() => smtp.GetStatus(number + 1));
        Assert.Contains("never gave the message number 2", unknown.Message);
        Assert.Throws<ArgumentException>(() => smtp.Cancel(0));
    }

    [Fact]
    public void ImportHtmlTurnsLocalImagesIntoInlinePartsAndLeavesOtherSources() {
        File("logo.png", "PNG");
        // The uppercase IMG with single quotes and an http source, and the cid source, should both
        // stay as written. Only logo.png, a file beside the page, becomes an inline part.
        string page = File("page.html", "<html><body><img src=\"logo.png\"><IMG alt='x' src='http://example.com/a.png'><img src=\"cid:kept\"></body></html>");
        MailMessageClass message = Message("to@example.com");
        message.ImportHTML(page);

        Assert.Equal(MailFormat.MailFormatHtml, message.MessageBodyFormat);
        Assert.DoesNotContain("logo.png", message.MessageBody);
        Assert.Contains("src='http://example.com/a.png'", message.MessageBody);
        Assert.Contains("src=\"cid:kept\"", message.MessageBody);
        Assert.Equal(0, Smtp().Send(message, true, out string error));

        // With no alternative body and no ordinary attachment, the body is the multipart/related
        // itself: the HTML first, then the image.
        MultipartRelated related = Assert.IsType<MultipartRelated>(m_Server.Next().Message.Body);
        MimePart image = Assert.IsType<MimePart>(related[1]);
        // The HTML now points at the Content-ID generated for the image, whatever its value.
        Assert.Contains("src=\"cid:" + image.ContentId + "\"", ((TextPart)related[0]).Text);
        Assert.Equal("logo.png", image.FileName);

        string broken = File("broken.html", "<img src=\"gone.png\">");
        // A local image that is not there makes ImportHTML itself throw, before anything is sent.
        Assert.Throws<FileNotFoundException>(() => new MailMessageClass().ImportHTML(broken));
    }
}
