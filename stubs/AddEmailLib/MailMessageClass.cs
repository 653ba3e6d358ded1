// Stand-in for the AddEmailLib COM component, which can't be had here: the body of
// MailMessageClass. The message is built with MimeKit when it is sent.
namespace AddEmailLib {
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Text;
    using System.Text.RegularExpressions;
    using MimeKit;
    using MimeKit.Utils;

    public partial class MailMessageClass {
        private static readonly ContentEncoding[] TransferEncodings = {
            ContentEncoding.Default, ContentEncoding.SevenBit, ContentEncoding.EightBit,
            ContentEncoding.QuotedPrintable, ContentEncoding.Base64 };

        private readonly List<MailAddress> m_To = new List<MailAddress>();
        private readonly List<MailAddress> m_Cc = new List<MailAddress>();
        private readonly List<MailAddress> m_Bcc = new List<MailAddress>();
        private readonly List<MailAttachment> m_Attachments = new List<MailAttachment>();

        public virtual string MessageSubject { get; set; } = "";

        public virtual MailPriority MessagePriority { get; set; } = MailPriority.MailPriorityNormal;

        public virtual string MessageBody { get; set; } = "";

        public virtual MailFormat MessageBodyFormat { get; set; }

        public virtual string AltMessageBody { get; set; } = "";

        public virtual string MessageBodyCharset { get; set; } = "";

        public virtual MailEncoding MessageBodyEncoding { get; set; }

        public virtual string AltMessageBodyCharset { get; set; } = "";

        public virtual MailEncoding AltMessageBodyEncoding { get; set; }

        public virtual MailAddress Sender { get; set; }

        public virtual partial void AddRecipient(MailAddress recipient) {
            this.m_To.Add(recipient);
        }

        public virtual partial void AddCcRecipient(MailAddress recipient) {
            this.m_Cc.Add(recipient);
        }

        public virtual partial void AddBccRecipient(MailAddress recipient) {
            this.m_Bcc.Add(recipient);
        }

        public virtual partial void AddAttachment(MailAttachment attachment) {
            this.m_Attachments.Add(attachment);
        }

        /// <summary>
        /// Takes the HTML file as the body. Each img src that names a local file becomes an
        /// inline attachment with a Content-ID of its own, and the src points to it.
        /// </summary>
        public virtual void ImportHTML(string path) {
            string folder = Path.GetDirectoryName(Path.GetFullPath(path));
            this.MessageBody = Regex.Replace(File.ReadAllText(path), "(<img\\b[^>]*?\\bsrc\\s*=\\s*[\"']?)([^\"'\\s>]+)",
                match => {
                    string source = match.Groups[2].Value;
                    if (Uri.TryCreate(source, UriKind.Absolute, out Uri uri) && !uri.IsFile || source.StartsWith("cid:", StringComparison.OrdinalIgnoreCase)) {
                        return match.Value;
                    }
                    string file = Path.Combine(folder, source);
                    if (!File.Exists(file)) {
                        throw new FileNotFoundException("The image " + source + " is not there.", file);
                    }
                    MailAttachmentClass image = new MailAttachmentClass { File = file, Inline = true, ContentId = MimeUtils.GenerateMessageId() };
                    this.AddAttachment(image);
                    return match.Groups[1].Value + "cid:" + image.ContentId;
                }, RegexOptions.IgnoreCase);
            this.MessageBodyFormat = MailFormat.MailFormatHtml;
        }

        internal static MailboxAddress Mailbox(MailAddress address) {
            return new MailboxAddress(address.Name, address.Address);
        }

        /// <summary>
        /// Everyone the message goes to: To, Cc and Bcc. Bcc is in the envelope only.
        /// </summary>
        internal IEnumerable<MailboxAddress> Envelope() {
            return this.m_To.Concat(this.m_Cc).Concat(this.m_Bcc).Select(Mailbox).ToList();
        }

        internal MimeMessage ToMime() {
            MimeMessage message = new MimeMessage();
            if (this.Sender != null) {
                message.From.Add(Mailbox(this.Sender));
            }
            message.To.AddRange(this.m_To.Select(Mailbox));
            message.Cc.AddRange(this.m_Cc.Select(Mailbox));
            message.Subject = this.MessageSubject;
            message.Headers.Add("X-Priority", ((int)this.MessagePriority).ToString());
            bool html = this.MessageBodyFormat == MailFormat.MailFormatHtml;
            MimeEntity body = Text(html ? "html" : "plain", this.MessageBody, this.MessageBodyCharset, this.MessageBodyEncoding);
            List<MailAttachmentClass> attachments = this.m_Attachments.Cast<MailAttachmentClass>().ToList();
            List<MailAttachmentClass> inline = attachments.Where(a => html && a.Inline && !string.IsNullOrEmpty(a.ContentId)).ToList();
            if (inline.Count > 0) {
                MultipartRelated related = new MultipartRelated { body };
                inline.ForEach(a => related.Add(a.ToMimePart(true)));
                body = related;
            }
            if (html && !string.IsNullOrEmpty(this.AltMessageBody)) {
                body = new MultipartAlternative { Text("plain", this.AltMessageBody, this.AltMessageBodyCharset, this.AltMessageBodyEncoding), body };
            }
            if (attachments.Count > inline.Count) {
                Multipart mixed = new Multipart("mixed") { body };
                attachments.Except(inline).ToList().ForEach(a => mixed.Add(a.ToMimePart(false)));
                body = mixed;
            }
            message.Body = body;
            return message;
        }

        /// <summary>
        /// The charset is named as Encoding.GetEncoding takes it ("unicode" is UTF-16); empty is
        /// UTF-8.
        /// </summary>
        private static TextPart Text(string subtype, string text, string charset, MailEncoding encoding) {
            TextPart part = new TextPart(subtype) { ContentTransferEncoding = TransferEncodings[(int)encoding] };
            part.SetText(string.IsNullOrEmpty(charset) ? Encoding.UTF8 : Encoding.GetEncoding(charset), text ?? "");
            return part;
        }
    }
}
