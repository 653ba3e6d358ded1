/*
 * Declares the managed view of a COM mail library: dual interfaces for attachments, messages and
 * an SMTP sender, the classes that implement them, the enums their members take, and the plumbing
 * that turns COM events into .NET events. Events travel from the COM source through an
 * IConnectionPoint to one _ISmtpMailEvents_SinkHelper per subscribed delegate, and that helper
 * forwards each call to its delegate. _ISmtpMailEvents_EventProvider owns the connection point and
 * the list of sinks. It looks up the connection point lazily on the first add and guards both
 * fields by locking on itself. Each sink is advised on add and unadvised by its cookie when its
 * delegate is removed or the provider is disposed, so a cookie must stay paired with its sink.
 */
namespace AddEmailLib {
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// ClassInterfaceType.None keeps COM from seeing a generated class interface, so the connection
    /// point reaches this object only as _ISmtpMailEvents. The provider sets one of the two
    /// delegate fields per instance, and the other stays null, so that event is ignored by this
    /// sink.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    internal sealed class _ISmtpMailEvents_SinkHelper : _ISmtpMailEvents {
        /// <summary>
        /// Assigned by the OnProgress add accessor after Advise; the OnProgress remove accessor
        /// finds subscriptions by comparing this field with Equals.
        /// </summary>
        public _ISmtpMailEvents_OnProgressEventHandler m_OnProgressDelegate;
        
        public _ISmtpMailEvents_OnStatusChangeEventHandler m_OnStatusChangeDelegate;
        
        /// <summary>
        /// Cookie returned by Advise; Unadvise needs this exact value to disconnect the sink, both
        /// in remove and in Release.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Reached from the COM source through IDispatch with DispId 2; the three ints go to the
        /// stored delegate unchanged.
        /// </summary>
        public void OnProgress(int messageNumber, int bytesSent, int bytesTotal) {
            // Copying the field to a local keeps the null check and the call on the same reference
            // even if the field is changed in between.
            _ISmtpMailEvents_OnProgressEventHandler handler = this.m_OnProgressDelegate;
            // Null when this sink was made for OnStatusChange; the call is then dropped.
            if ((handler != null)) {
                handler(messageNumber, bytesSent, bytesTotal);
            }
        }
        
        /// <summary>
        /// Status counterpart reached through DispId 1; sinks made for OnProgress leave this
        /// delegate null and drop the call.
        /// </summary>
        public void OnStatusChange(int messageNumber, int newStatus) {
            _ISmtpMailEvents_OnStatusChangeEventHandler handler = this.m_OnStatusChangeDelegate;
            if ((handler != null)) {
                handler(messageNumber, newStatus);
            }
        }
        
        /// <summary>
        /// Starts with cookie 0 and no delegates; the add accessors fill these in once Advise has
        /// returned.
        /// </summary>
        internal _ISmtpMailEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_OnProgressDelegate = null;
            this.m_OnStatusChangeDelegate = null;
        }
    }
    
    internal sealed partial class _ISmtpMailEvents_EventProvider : _ISmtpMailEvents_Event, System.IDisposable {
        /// <summary>
        /// Set by the constructor; in this class only Init reads it, to look up the connection
        /// point.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// One entry per live subscription of either event, in add order; it is created and dropped
        /// together with m_ConnectionPoint.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null also serves as the not-yet-connected flag: each add calls Init when it finds null
        /// here.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Runs under the lock taken by an add accessor. It asks the container for the connection
        /// point named by the GUID in the byte table below, then starts an empty sink list. A
        /// failing FindConnectionPoint surfaces as an exception before either field is set, so the
        /// next add simply tries again.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.UCOMIConnectionPoint connectionPoint = null;
            // The Guid(byte[]) constructor requires exactly 16 bytes and throws ArgumentException
            // for any other length.
            System.Guid eventsGuid = new System.Guid(new byte[16] {
                        151, 
                        145, 
                        222, 
                        188, 
                        84, 
                        254, 
                        54, 
                        66, 
                        147, 
                        2, 
                        191, 
                        180, 
                        92, 
                        64, 
                        181, 
                        224});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            // Init only runs while m_ConnectionPoint is null, which is also when the list is null,
            // so no live sinks are lost by replacing it.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        public event _ISmtpMailEvents_OnProgressEventHandler OnProgress {
            // Every add creates its own sink and cookie, so adding the same delegate twice advises
            // two sinks and the handler runs twice per event; a single remove then takes away only
            // the first of them.
            add {
                // Locks on the provider itself, the same monitor used by both remove accessors and
                // Release, so the list and the connection point always change together.
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    _ISmtpMailEvents_SinkHelper sinkHelper = new _ISmtpMailEvents_SinkHelper();
                    int cookie = 0;
                    // If Advise throws, the sink is never listed and the finally block still
                    // releases the lock.
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    // The delegate is stored only after Advise, so a progress call that reaches
                    // the sink before this line meets the null check and is dropped.
                    sinkHelper.m_OnProgressDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            // Searches the list front to back for the first sink whose progress delegate Equals
            // value; a delegate never added, or one added to OnStatusChange, finds no match and
            // nothing changes.
            remove {
                System.Threading.Monitor.Enter(this);
                try {
                    // Before the first add and after the last remove there is no list to search.
                    if ((this.m_aEventSinkHelpers == null)) {
                        return;
                    }
                    // Read once; the loop can use this value because it breaks right after
                    // RemoveAt and never visits the shifted indices.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    for (
                    ; (index < count); 
                        index = (index + 1)) {
                        _ISmtpMailEvents_SinkHelper sinkHelper = ((_ISmtpMailEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // Sinks made for OnStatusChange hold a null progress delegate and fail the
                        // null test before Equals is called.
                        if ((((sinkHelper.m_OnProgressDelegate != null) 
                                    && sinkHelper.m_OnProgressDelegate.Equals(value)) 
                                    == true)) {
                            // The sink leaves the list before Unadvise; if Unadvise throws, it
                            // stays out of the list and finally still releases the lock.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // count was read before RemoveAt, so count <= 1 means this sink was
                            // the only entry left, whether it served OnProgress or OnStatusChange.
                            // For example, one progress sink and one status sink give count 2, and
                            // the connection point stays open. Only when the last sink goes is it
                            // released (a managed one holds no COM reference to release) and
                            // the list dropped, so the next add starts again through Init.
                            if ((count <= 1)) {
                                if (System.Runtime.InteropServices.Marshal.IsComObject(this.m_ConnectionPoint)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                }
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        public event _ISmtpMailEvents_OnStatusChangeEventHandler OnStatusChange {
            // Mirrors the OnProgress add but stores the delegate in the status field; both events
            // share one connection point and one list.
            add {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    _ISmtpMailEvents_SinkHelper sinkHelper = new _ISmtpMailEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_OnStatusChangeDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            // Same search as the OnProgress remove, matched on m_OnStatusChangeDelegate instead.
            remove {
                System.Threading.Monitor.Enter(this);
                try {
                    // Before the first add and after the last remove there is no list to search.
                    if ((this.m_aEventSinkHelpers == null)) {
                        return;
                    }
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    for (
                    ; (index < count); 
                        index = (index + 1)) {
                        _ISmtpMailEvents_SinkHelper sinkHelper = ((_ISmtpMailEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if ((((sinkHelper.m_OnStatusChangeDelegate != null) 
                                    && sinkHelper.m_OnStatusChangeDelegate.Equals(value)) 
                                    == true)) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Same last-sink rule as in the OnProgress remove: count 1 here means
                            // this was the only subscription of either event.
                            if ((count <= 1)) {
                                if (System.Runtime.InteropServices.Marshal.IsComObject(this.m_ConnectionPoint)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                }
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Keeps only the container, and nothing is connected until the first add. An object that
        /// does not implement UCOMIConnectionPointContainer makes this cast throw
        /// InvalidCastException.
        /// </summary>
        public _ISmtpMailEvents_EventProvider(object connectionPointContainer) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.UCOMIConnectionPointContainer)(connectionPointContainer));
        }
        
        /// <summary>
        /// Release leaves m_ConnectionPoint null, so an add after Dispose runs Init again and
        /// reconnects.
        /// </summary>
        public void Dispose() {
            this.Release();
            System.GC.SuppressFinalize(this);
        }
        
        /// <summary>
        /// Unadvises every sink still listed and lets go of the connection point, as the last
        /// remove does.
        /// </summary>
        private void Release() {
            System.Threading.Monitor.Enter(this);
            try {
                // Skipped when nothing was added or the last remove already cleaned up; the list
                // is null in exactly those cases, so the foreach never meets a null list.
                if ((this.m_ConnectionPoint != null)) {
                    foreach (_ISmtpMailEvents_SinkHelper sinkHelper in this.m_aEventSinkHelpers) {
                        // Disconnects each listed sink, in add order, by the cookie Advise gave
                        // it.
                        this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                    }
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
    }
    
    /// <summary>
    /// ComImport with FDual lets members be called either through the vtable or through IDispatch,
    /// where the DispIdAttribute values identify them.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ComConversionLoss()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("E0BC69F4-DE71-4D44-98D8-58ACB791B7AB")]
    public interface IMailAttachment {
        /// <summary>
        /// The ref byte carries the address of a buffer and size its length in bytes; for a
        /// 1024-byte array a caller passes ref buffer[0] with size 1024.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void LoadFromMemory([System.Runtime.InteropServices.InAttribute()] ref byte data, [System.Runtime.InteropServices.InAttribute()] int size);
        
        /// <summary>
        /// pData crosses as a raw pointer whose contents are not marshalled; the length comes back
        /// through pDataSize.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void SaveToMemory([System.Runtime.InteropServices.OutAttribute()] System.IntPtr pData, out int pDataSize);
        
        string File { get; set; }
        
        bool Inline { get; set; }
        
        string ContentId { get; set; }
    }
    
    /// <summary>
    /// Empty interface over IMailAttachment; AddAttachment takes this type, and MailAttachmentClass
    /// implements both.
    /// </summary>
    public interface MailAttachment : IMailAttachment {
    }
    
    /// <summary>
    /// Address and Name pair that reaches IMailMessage as MailAddress, through the three recipient
    /// methods and the Sender property.
    /// </summary>
    public interface IMailAddress {
        string Address { get; set; }
        
        string Name { get; set; }
    }
    
    public interface MailAddress : IMailAddress {
    }
    
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class MailAddressClass : IMailAddress, MailAddress {
        public virtual string Address { get; set; }
        
        public virtual string Name { get; set; }
    }
    
    /// <summary>
    /// The message is filled in through these members and then handed, as MailMessage, to Send,
    /// SendAsync or SendScriptable on ISmtpMail.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("904D2CB2-1646-4AC7-9400-D4867BCD7FBC")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IMailMessage {
        /// <summary>
        /// MarshalAs Interface passes the recipient as a COM interface pointer, not as a VARIANT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void AddRecipient([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailAddress recipient);
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void AddCcRecipient([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailAddress recipient);
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void AddBccRecipient([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailAddress recipient);
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void AddAttachment([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailAttachment attachment);
        
        string MessageSubject { get; set; }
        
        /// <summary>
        /// Takes MailPriority, whose values are 1, 3 and 5 rather than a 0-based run.
        /// </summary>
        MailPriority MessagePriority { get; set; }
        
        string MessageBody { get; set; }
        
        MailFormat MessageBodyFormat { get; set; }
        
        string AltMessageBody { get; set; }
        
        string MessageBodyCharset { get; set; }
        
        MailEncoding MessageBodyEncoding { get; set; }
        
        string AltMessageBodyCharset { get; set; }
        
        MailEncoding AltMessageBodyEncoding { get; set; }
        
        MailAddress Sender { get; set; }
        
        void ImportHTML(string path);
    }
    
    /// <summary>
    /// Empty interface over IMailMessage, used as the message parameter type of the send methods.
    /// </summary>
    public interface MailMessage : IMailMessage {
    }
    
    /// <summary>
    /// The stand-in in stubs/AddEmailLib gives these partial members their bodies.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("74838786-F2DD-47E8-A45A-0EF9F1822AEB")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComConversionLoss()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public partial class MailAttachmentClass : IMailAttachment, MailAttachment {
        /// <summary>
        /// Declared with the same DispIds 8 and 9 as IMailAttachment, so dispatch calls by id reach
        /// these methods.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual partial void LoadFromMemory([System.Runtime.InteropServices.InAttribute()] ref byte data, [System.Runtime.InteropServices.InAttribute()] int size);
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual partial void SaveToMemory([System.Runtime.InteropServices.OutAttribute()] System.IntPtr pData, out int pDataSize);
    }
    
    /// <summary>
    /// Values 0 through 4, the type of both MessageBodyEncoding and AltMessageBodyEncoding.
    /// </summary>
    public enum MailEncoding {
        MailEncodingDefault = 0,
        MailEncoding7Bit = 1,
        MailEncoding8Bit = 2,
        MailEncodingQuotedPrintable = 3,
        MailEncodingBase64 = 4,
    }
    
    /// <summary>
    /// Type of MessageBodyFormat: 0 is MailFormatText and 1 is MailFormatHtml.
    /// </summary>
    public enum MailFormat {
        MailFormatText = 0,
        MailFormatHtml = 1,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("B8855113-D5AA-43A9-8BC2-05B0B5E2DCFF")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public partial class MailMessageClass : IMailMessage, MailMessage {
        /// <summary>
        /// DispIds 3 to 6 match IMailMessage member for member, so late-bound and vtable calls
        /// reach the same methods.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual partial void AddRecipient([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailAddress recipient);
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual partial void AddCcRecipient([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailAddress recipient);
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual partial void AddBccRecipient([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailAddress recipient);
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual partial void AddAttachment([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailAttachment attachment);
    }
    
    /// <summary>
    /// The values leave gaps: casting 2 or 4 to MailPriority gives a value with no name, and
    /// ToString then returns the number, for example "2".
    /// </summary>
    public enum MailPriority {
        MailPriorityHigh = 1,
        MailPriorityNormal = 3,
        MailPriorityLow = 5,
    }
    
    /// <summary>
    /// Return type of GetStatus. Casting an int to it maps 0 to MailStatusQueued through 4 to
    /// MailStatusCanceled; 5 or more has no name.
    /// </summary>
    public enum MailStatus {
        MailStatusQueued = 0,
        MailStatusSending = 1,
        MailStatusSent = 2,
        MailStatusFailed = 3,
        MailStatusCanceled = 4,
    }
    
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("2B5E945C-1477-45C2-8BE1-2D3FA1B152ED")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ISmtpMail {
        /// <summary>
        /// Every text input crosses as a BSTR, and the out BSTR comes back as a managed string next
        /// to the int return value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        int SimpleSend([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string from, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string to, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string subject, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string body, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string result);
        
        /// <summary>
        /// Takes the whole message as an interface pointer; error text returns through the out BSTR
        /// beside the int result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        int Send([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailMessage message, [System.Runtime.InteropServices.InAttribute()] bool useSMTPServer, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string errorMessage);
        
        /// <summary>
        /// Unlike Send it has no out text parameter and returns only an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        int SendAsync([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailMessage message, [System.Runtime.InteropServices.InAttribute()] bool useSMTPServer);
        
        /// <summary>
        /// ComAliasNameAttribute records the type library alias of the return type; managed callers
        /// simply receive the MailStatus enum.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("AddEmailLib.MailStatus")]
        MailStatus GetStatus([System.Runtime.InteropServices.InAttribute()] int messageNumber);
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        int GetErrorCode([System.Runtime.InteropServices.InAttribute()] int messageNumber);
        
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        string GetErrorDescription([System.Runtime.InteropServices.InAttribute()] int messageNumber);
        
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        void Cancel([System.Runtime.InteropServices.InAttribute()] int messageNumber);
        
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        void CancelAll();
        
        /// <summary>
        /// Same inputs as SimpleSend, but result is marshalled as UnmanagedType.Struct, a VARIANT,
        /// so it arrives as object and a caller must check its type before casting it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        int SimpleSendScriptable([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string from, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string to, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string subject, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string body, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] out object result);
        
        /// <summary>
        /// VARIANT counterpart of Send: errorMessage arrives as object instead of string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        int SendScriptable([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailMessage message, [System.Runtime.InteropServices.InAttribute()] bool useSMTPServer, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] out object errorMessage);
        
        string SmtpServer { get; set; }
        
        int SmtpPort { get; set; }
        
        bool SmtpSSL { get; set; }
        
        string SmtpUsername { get; set; }
        
        string SmtpPassword { get; set; }
        
        bool SmtpSPA { get; set; }
        
        /// <summary>
        /// Carries no DispIdAttribute or MarshalAs, so its strings take the default marshaling for
        /// COM interface methods, which is BSTR.
        /// </summary>
        int SimpleSendAttachment(string from, string to, string subject, string body, string attachments, out string result);
    }
    
    /// <summary>
    /// Joins the sender interface and the event interface, so one reference gives both the send
    /// methods and the OnProgress and OnStatusChange events.
    /// </summary>
    public interface SmtpMail : ISmtpMail, _ISmtpMailEvents_Event {
    }
    
    [System.Runtime.InteropServices.GuidAttribute("EADEC7CB-6804-446F-AE39-AEA7A9C2E2FB")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("AddEmailLib._ISmtpMailEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public partial class SmtpMailClass : ISmtpMail, SmtpMail, _ISmtpMailEvents_Event {
        /// <summary>
        /// DispIds 5 to 12, 15 and 16 match ISmtpMail member for member, so dispatch calls by id
        /// land on these methods.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual partial int SimpleSend([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string from, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string to, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string subject, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string body, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string result);
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual partial int Send([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailMessage message, [System.Runtime.InteropServices.InAttribute()] bool useSMTPServer, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string errorMessage);
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual partial int SendAsync([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailMessage message, [System.Runtime.InteropServices.InAttribute()] bool useSMTPServer);
        
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("AddEmailLib.MailStatus")]
        public virtual partial MailStatus GetStatus([System.Runtime.InteropServices.InAttribute()] int messageNumber);
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual partial int GetErrorCode([System.Runtime.InteropServices.InAttribute()] int messageNumber);
        
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual partial string GetErrorDescription([System.Runtime.InteropServices.InAttribute()] int messageNumber);
        
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual partial void Cancel([System.Runtime.InteropServices.InAttribute()] int messageNumber);
        
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        public virtual partial void CancelAll();
        
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        public virtual partial int SimpleSendScriptable([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string from, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string to, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string subject, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string body, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] out object result);
        
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        public virtual partial int SendScriptable([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MailMessage message, [System.Runtime.InteropServices.InAttribute()] bool useSMTPServer, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] out object errorMessage);
    }
    
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("BCDE9197-FE54-4236-9302-BFB45C40B5E0")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _ISmtpMailEvents {
        /// <summary>
        /// The source calls through IDispatch by DispId: 1 reaches OnStatusChange and 2 OnProgress,
        /// whatever order the sink declares them in.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void OnStatusChange([System.Runtime.InteropServices.InAttribute()] int messageNumber, [System.Runtime.InteropServices.InAttribute()] int newStatus);
        
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void OnProgress([System.Runtime.InteropServices.InAttribute()] int messageNumber, [System.Runtime.InteropServices.InAttribute()] int bytesSent, [System.Runtime.InteropServices.InAttribute()] int bytesTotal);
    }
    
    /// <summary>
    /// ComEventInterfaceAttribute pairs this managed event interface with the source interface
    /// _ISmtpMailEvents and names _ISmtpMailEvents_EventProvider as the class whose add and remove
    /// accessors connect to it; ComVisible false hides it from COM.
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterfaceAttribute(typeof(_ISmtpMailEvents), typeof(_ISmtpMailEvents_EventProvider))]
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public interface _ISmtpMailEvents_Event {
        event _ISmtpMailEvents_OnStatusChangeEventHandler OnStatusChange;
        
        event _ISmtpMailEvents_OnProgressEventHandler OnProgress;
    }
    
    /// <summary>
    /// Parameters match _ISmtpMailEvents.OnProgress one for one, so the sink passes them through
    /// unchanged.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _ISmtpMailEvents_OnProgressEventHandler([System.Runtime.InteropServices.InAttribute()] int messageNumber, [System.Runtime.InteropServices.InAttribute()] int bytesSent, [System.Runtime.InteropServices.InAttribute()] int bytesTotal);
    
    /// <summary>
    /// Parameters match _ISmtpMailEvents.OnStatusChange, which the sink forwards unchanged.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _ISmtpMailEvents_OnStatusChangeEventHandler([System.Runtime.InteropServices.InAttribute()] int messageNumber, [System.Runtime.InteropServices.InAttribute()] int newStatus);
    
    /// <summary>
    /// Same names and values as MailEncoding; a value moves between the two enums by cast, so 3 is
    /// MailEncodingQuotedPrintable in both.
    /// </summary>
    public enum __MIDL___MIDL_itf_AddEmail_0000_0001 {
        MailEncodingDefault = 0,
        MailEncoding7Bit = 1,
        MailEncoding8Bit = 2,
        MailEncodingQuotedPrintable = 3,
        MailEncodingBase64 = 4,
    }
    
    /// <summary>
    /// Same names and values as MailFormat; casting 1 from either enum to the other gives
    /// MailFormatHtml.
    /// </summary>
    public enum __MIDL___MIDL_itf_AddEmail_0000_0002 {
        MailFormatText = 0,
        MailFormatHtml = 1,
    }
    
    /// <summary>
    /// Same names and values as MailPriority, gaps included; 3 is MailPriorityNormal in both.
    /// </summary>
    public enum __MIDL___MIDL_itf_AddEmail_0000_0003 {
        MailPriorityHigh = 1,
        MailPriorityNormal = 3,
        MailPriorityLow = 5,
    }
    
    /// <summary>
    /// Same names and values as MailStatus; casting 2 between them gives MailStatusSent either way.
    /// </summary>
    public enum __MIDL___MIDL_itf_AddEmail_0000_0004 {
        MailStatusQueued = 0,
        MailStatusSending = 1,
        MailStatusSent = 2,
        MailStatusFailed = 3,
        MailStatusCanceled = 4,
    }
}
