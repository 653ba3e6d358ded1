// Stand-in for the AddEmailLib COM component, which can't be had here: the body of
// MailAttachmentClass. The attachment becomes a MimeKit part when the message is sent.
namespace AddEmailLib {
    using System;
    using System.IO;
    using System.Runtime.InteropServices;
    using MimeKit;

    public partial class MailAttachmentClass {
        private byte[] m_Content;

        public virtual string File { get; set; }

        public virtual bool Inline { get; set; }

        public virtual string ContentId { get; set; }

        public virtual partial void LoadFromMemory(ref byte data, int size) {
            this.m_Content = new byte[size];
            unsafe {
                fixed (byte* source = &data) {
                    Marshal.Copy((IntPtr)source, this.m_Content, 0, size);
                }
            }
        }

        public virtual partial void SaveToMemory(IntPtr pData, out int pDataSize) {
            byte[] content = this.Content();
            pDataSize = content.Length;
            if (pData != IntPtr.Zero) {
                Marshal.Copy(content, 0, pData, content.Length);
            }
        }

        /// <summary>
        /// What LoadFromMemory took, else the file as it is now: a missing file throws here.
        /// </summary>
        private byte[] Content() {
            return this.m_Content ?? System.IO.File.ReadAllBytes(this.File);
        }

        /// <summary>
        /// An inline part, with its Content-ID, for the multipart/related beside the HTML body;
        /// otherwise an attachment named by the file's name.
        /// </summary>
        internal MimePart ToMimePart(bool inline) {
            string name = Path.GetFileName(this.File);
            MimePart part = new MimePart(MimeTypes.GetMimeType(name ?? "")) {
                Content = new MimeContent(new MemoryStream(this.Content())),
                ContentTransferEncoding = ContentEncoding.Base64,
                ContentDisposition = new ContentDisposition(inline ? ContentDisposition.Inline : ContentDisposition.Attachment),
                FileName = name
            };
            if (inline) {
                part.ContentId = this.ContentId;
            }
            return part;
        }
    }
}
