// Stand-in for the AddEmailLib COM component, which can't be had here: the body of
// SmtpMailClass. MailKit's SmtpClient sends the messages; SendAsync keeps a queue that one
// background worker sends in order, and the events reach the handlers through the interop's
// connection point plumbing.
namespace AddEmailLib {
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Net.Sockets;
    using System.Runtime.InteropServices;
    using System.Threading;
    using System.Threading.Tasks;
    using MailKit;
    using MailKit.Net.Smtp;
    using MailKit.Security;
    using MimeKit;

    public partial class SmtpMailClass : UCOMIConnectionPointContainer {
        private readonly List<QueuedMessage> m_Messages = new List<QueuedMessage>();
        private readonly SynchronizationContext m_Context = SynchronizationContext.Current;
        private readonly Queue<Action> m_Waiting = new Queue<Action>();
        private readonly EventConnectionPoint m_ConnectionPoint;
        private _ISmtpMailEvents_EventProvider m_EventProvider;
        private Task m_Worker = Task.FromResult(0);

        public SmtpMailClass() {
            this.m_ConnectionPoint = new EventConnectionPoint(this);
        }

        public virtual string SmtpServer { get; set; } = "";

        public virtual int SmtpPort { get; set; } = 25;

        public virtual bool SmtpSSL { get; set; }

        public virtual string SmtpUsername { get; set; } = "";

        public virtual string SmtpPassword { get; set; } = "";

        public virtual bool SmtpSPA { get; set; }

        public virtual event _ISmtpMailEvents_OnStatusChangeEventHandler OnStatusChange {
            add { this.EventProvider().OnStatusChange += value; }
            remove { this.EventProvider().OnStatusChange -= value; }
        }

        public virtual event _ISmtpMailEvents_OnProgressEventHandler OnProgress {
            add { this.EventProvider().OnProgress += value; }
            remove { this.EventProvider().OnProgress -= value; }
        }

        public virtual partial int Send(MailMessage message, bool useSMTPServer, out string errorMessage) {
            try {
                this.Delivery(message)(CancellationToken.None, null);
                errorMessage = "";
                return 0;
            }
            catch (Exception e) {
                return Failure(e, out errorMessage);
            }
        }

        public virtual partial int SendScriptable(MailMessage message, bool useSMTPServer, out object errorMessage) {
            int result = this.Send(message, useSMTPServer, out string text);
            errorMessage = text;
            return result;
        }

        public virtual partial int SimpleSend(string from, string to, string subject, string body, out string result) {
            return this.SimpleSendAttachment(from, to, subject, body, "", out result);
        }

        public virtual partial int SimpleSendScriptable(string from, string to, string subject, string body, out object result) {
            int code = this.SimpleSend(from, to, subject, body, out string text);
            result = text;
            return code;
        }

        /// <summary>
        /// to and attachments are semicolon-separated lists, empty entries skipped; from is an
        /// address or "Name &lt;address&gt;"; a body that starts with &lt;html&gt; is HTML.
        /// </summary>
        public virtual int SimpleSendAttachment(string from, string to, string subject, string body, string attachments, out string result) {
            try {
                MailMessageClass message = new MailMessageClass { MessageSubject = subject, MessageBody = body };
                if (body.TrimStart().StartsWith("<html>", StringComparison.OrdinalIgnoreCase)) {
                    message.MessageBodyFormat = MailFormat.MailFormatHtml;
                }
                MailboxAddress sender = MailboxAddress.Parse(from);
                message.Sender = new MailAddressClass { Address = sender.Address, Name = sender.Name };
                foreach (string address in Entries(to)) {
                    message.AddRecipient(new MailAddressClass { Address = address });
                }
                foreach (string file in Entries(attachments)) {
                    message.AddAttachment(new MailAttachmentClass { File = file });
                }
                return this.Send(message, true, out result);
            }
            catch (Exception e) {
                return Failure(e, out result);
            }
        }

        /// <summary>
        /// Queues the message and gives its number at once; the worker sends it with the server
        /// settings this object has now.
        /// </summary>
        public virtual partial int SendAsync(MailMessage message, bool useSMTPServer) {
            QueuedMessage queued = new QueuedMessage { Deliver = this.Delivery(message) };
            lock (this.m_Messages) {
                this.m_Messages.Add(queued);
                queued.Number = this.m_Messages.Count;
                this.RaiseStatus(queued);
                this.m_Worker = this.m_Worker.ContinueWith(_ => this.Run(queued), TaskScheduler.Default);
            }
            return queued.Number;
        }

        public virtual partial MailStatus GetStatus(int messageNumber) {
            return this.Find(messageNumber).Status;
        }

        public virtual partial int GetErrorCode(int messageNumber) {
            return this.Find(messageNumber).ErrorCode;
        }

        public virtual partial string GetErrorDescription(int messageNumber) {
            return this.Find(messageNumber).ErrorDescription;
        }

        /// <summary>
        /// A queued message is dropped, a sending one aborted; a finished one stays as it is.
        /// </summary>
        public virtual partial void Cancel(int messageNumber) {
            QueuedMessage queued = this.Find(messageNumber);
            lock (queued) {
                if (queued.Status == MailStatus.MailStatusQueued) {
                    this.SetStatus(queued, MailStatus.MailStatusCanceled);
                }
                else if (queued.Status == MailStatus.MailStatusSending) {
                    queued.Cancellation.Cancel();
                }
            }
        }

        public virtual partial void CancelAll() {
            List<QueuedMessage> messages;
            lock (this.m_Messages) {
                messages = this.m_Messages.ToList();
            }
            messages.ForEach(queued => this.Cancel(queued.Number));
        }

        void UCOMIConnectionPointContainer.FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP) {
            if (riid != typeof(_ISmtpMailEvents).GUID) {
                throw new ArgumentException("SmtpMail has no connection point for " + riid + ".");
            }
            ppCP = this.m_ConnectionPoint;
        }

        void UCOMIConnectionPointContainer.EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum) {
            throw new NotImplementedException();
        }

        private _ISmtpMailEvents_EventProvider EventProvider() {
            lock (this.m_ConnectionPoint) {
                return this.m_EventProvider ?? (this.m_EventProvider = new _ISmtpMailEvents_EventProvider(this));
            }
        }

        /// <summary>
        /// The send of one message with this object's server settings as they are now.
        /// </summary>
        private Action<CancellationToken, ITransferProgress> Delivery(MailMessage message) {
            MailMessageClass mail = (MailMessageClass)message;
            string server = this.SmtpServer, userName = this.SmtpUsername, password = this.SmtpPassword;
            int port = this.SmtpPort;
            bool ssl = this.SmtpSSL, spa = this.SmtpSPA;
            return (cancellation, progress) => {
                MimeMessage mime = mail.ToMime();
                using (SmtpClient client = new SmtpClient()) {
                    SecureSocketOptions security = !ssl ? SecureSocketOptions.None : port == 465 ? SecureSocketOptions.SslOnConnect : SecureSocketOptions.StartTls;
                    client.Connect(server, port, security, cancellation);
                    if (!string.IsNullOrEmpty(userName)) {
                        if (spa) {
                            client.Authenticate(new SaslMechanismNtlm(userName, password), cancellation);
                        }
                        else {
                            client.Authenticate(userName, password, cancellation);
                        }
                    }
                    client.Send(mime, mime.From.Mailboxes.FirstOrDefault(), mail.Envelope(), cancellation, progress);
                    client.Disconnect(true, cancellation);
                }
            };
        }

        /// <summary>
        /// The server's reply code and text where it refused; else the socket error's number, or
        /// the exception's HResult, with its message.
        /// </summary>
        private static int Failure(Exception e, out string text) {
            text = e.Message;
            if (e is SmtpCommandException command) {
                return (int)command.StatusCode;
            }
            if (e is SocketException socket) {
                return socket.ErrorCode;
            }
            return e.HResult;
        }

        private static IEnumerable<string> Entries(string list) {
            return (list ?? "").Split(';').Select(entry => entry.Trim()).Where(entry => entry.Length > 0);
        }

        private QueuedMessage Find(int messageNumber) {
            lock (this.m_Messages) {
                if (messageNumber < 1 || messageNumber > this.m_Messages.Count) {
                    throw new ArgumentException("SmtpMail never gave the message number " + messageNumber + ".", nameof(messageNumber));
                }
                return this.m_Messages[messageNumber - 1];
            }
        }

        private void Run(QueuedMessage queued) {
            lock (queued) {
                if (queued.Status != MailStatus.MailStatusQueued) {
                    return;
                }
                this.SetStatus(queued, MailStatus.MailStatusSending);
            }
            MailStatus status = MailStatus.MailStatusSent;
            try {
                queued.Deliver(queued.Cancellation.Token, new Progress(this, queued.Number));
            }
            catch (Exception) when (queued.Cancellation.IsCancellationRequested) {
                status = MailStatus.MailStatusCanceled;
            }
            catch (Exception e) {
                queued.ErrorCode = Failure(e, out queued.ErrorDescription);
                status = MailStatus.MailStatusFailed;
            }
            lock (queued) {
                this.SetStatus(queued, status);
            }
        }

        private void SetStatus(QueuedMessage queued, MailStatus status) {
            queued.Status = status;
            this.RaiseStatus(queued);
        }

        private void RaiseStatus(QueuedMessage queued) {
            int number = queued.Number, status = (int)queued.Status;
            this.Raise(sink => sink.OnStatusChange(number, status));
        }

        /// <summary>
        /// Calls each advised sink: on the creating thread where it has a SynchronizationContext
        /// (a form's), else here. With no sink advised nothing is raised or posted.
        /// </summary>
        private void Raise(Action<_ISmtpMailEvents> call) {
            _ISmtpMailEvents[] sinks = this.m_ConnectionPoint.Sinks();
            if (sinks.Length == 0) {
                return;
            }
            if (this.m_Context == null) {
                Array.ForEach(sinks, call);
                return;
            }
            // Each post raises every event still waiting, in order: a context may run posts out
            // of order (Mono's Windows Forms does).
            lock (this.m_Waiting) {
                this.m_Waiting.Enqueue(() => Array.ForEach(sinks, call));
            }
            this.m_Context.Post(_ => {
                while (true) {
                    Action next;
                    lock (this.m_Waiting) {
                        if (this.m_Waiting.Count == 0) {
                            return;
                        }
                        next = this.m_Waiting.Dequeue();
                    }
                    next();
                }
            }, null);
        }

        private sealed class QueuedMessage {
            public int Number;
            public MailStatus Status = MailStatus.MailStatusQueued;
            public int ErrorCode;
            public string ErrorDescription = "";
            public Action<CancellationToken, ITransferProgress> Deliver;
            public readonly CancellationTokenSource Cancellation = new CancellationTokenSource();
        }

        /// <summary>
        /// Raises OnProgress for one message while MailKit sends it.
        /// </summary>
        private sealed class Progress : ITransferProgress {
            private readonly SmtpMailClass m_Owner;
            private readonly int m_Number;

            public Progress(SmtpMailClass owner, int number) {
                this.m_Owner = owner;
                this.m_Number = number;
            }

            public void Report(long bytesTransferred, long totalSize) {
                this.m_Owner.Raise(sink => sink.OnProgress(this.m_Number, (int)bytesTransferred, (int)totalSize));
            }

            public void Report(long bytesTransferred) {
                this.Report(bytesTransferred, 0);
            }
        }

        /// <summary>
        /// The connection point for _ISmtpMailEvents: it keeps the advised sinks by cookie.
        /// </summary>
        private sealed class EventConnectionPoint : UCOMIConnectionPoint {
            private readonly Dictionary<int, _ISmtpMailEvents> m_Sinks = new Dictionary<int, _ISmtpMailEvents>();
            private readonly SmtpMailClass m_Owner;
            private int m_LastCookie;

            public EventConnectionPoint(SmtpMailClass owner) {
                this.m_Owner = owner;
            }

            public _ISmtpMailEvents[] Sinks() {
                lock (this.m_Sinks) {
                    return this.m_Sinks.Values.ToArray();
                }
            }

            public void Advise(object pUnkSink, out int pdwCookie) {
                lock (this.m_Sinks) {
                    pdwCookie = ++this.m_LastCookie;
                    this.m_Sinks.Add(pdwCookie, (_ISmtpMailEvents)pUnkSink);
                }
            }

            public void Unadvise(int dwCookie) {
                lock (this.m_Sinks) {
                    this.m_Sinks.Remove(dwCookie);
                }
            }

            public void GetConnectionInterface(out Guid pIID) {
                pIID = typeof(_ISmtpMailEvents).GUID;
            }

            public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC) {
                ppCPC = this.m_Owner;
            }

            public void EnumConnections(out UCOMIEnumConnections ppEnum) {
                throw new NotImplementedException();
            }
        }
    }
}
