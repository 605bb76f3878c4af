#pragma warning disable 1591

namespace AxDownloadXFreeLib {
    using System;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// DefaultEvent picks the event a designer wires up first. The Clsid attribute holds the same
    /// class id string that the constructor passes to AxHost, so the two must change together or
    /// the designer and runtime will name different controls.
    /// </summary>
    [DefaultEvent("OnGetFileSizeLastModified")]
    [AxHost.ClsidAttribute("{d0692779-6398-4409-a219-89318ad8f254}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxDownloadX : AxHost {
        /// <summary>
        /// This is the typed COM object, assigned only in AttachInterfaces. Every forwarding member
        /// tests it for null, so a null value means the control has not been created yet or the
        /// cast there failed.
        /// </summary>
        private DownloadXFreeLib.IDownloadX ocx;
        /// <summary>
        /// Created in CreateSink. It keeps a back reference to this control so it can raise the
        /// public events below.
        /// </summary>
        private AxDownloadXEventMulticaster eventMulticaster;
        /// <summary>
        /// Returned when the multicaster is connected to the COM event interface, and used by
        /// DetachSink to disconnect. It stays null if CreateSink threw before the assignment.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// The class id is written here without braces. AxHost uses it to create the COM control,
        /// so it must match the Clsid attribute above.
        /// </summary>
        public AxDownloadX() : 
                base("d0692779-6398-4409-a219-89318ad8f254") {
        }
        
        /// <summary>
        /// ComAliasName marks the COM side as an unsigned OLE color, and -501 is the standard OLE
        /// dispatch id for the background color stock property.
        /// </summary>
        [ComAliasName("System.UInt32")]
        [DispIdAttribute(-501)]
        [BrowsableAttribute(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override System.Drawing.Color BackColor {
            get {
                // Reads the COM value only when ocx exists and AxHost's PropsValid reports its
                // properties usable. Otherwise it returns the value kept in the base Control,
                // which lets designers and early callers read it without an exception.
                if ((ocx != null) && PropsValid()) {
                    return AxHost.GetColorFromOleColor(ocx.BackColor);
                }
                return base.BackColor;
            }
            set {
                // The base value is always written first so the fallback getter stays in step.
                // Before ocx exists, this setter changes only the base value.
                base.BackColor = value;
                if ((ocx != null)) {
                    // Converts the .NET Color to the OLE color number the COM interface expects,
                    // the reverse of GetColorFromOleColor in the getter.
                    ocx.BackColor = AxHost.GetOleColorFromColor(value);
                }
            }
        }
        
        /// <summary>
        /// -512 is the standard OLE font dispatch id. The COM side exchanges fonts as IFontDisp, so
        /// both accessors convert through AxHost helpers rather than passing the Font object.
        /// </summary>
        [DispIdAttribute(-512)]
        [BrowsableAttribute(true)]
        [ComAliasName("stdole.IFontDisp")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override System.Drawing.Font Font {
            get {
                // Same guard as BackColor: the COM font is read only when ocx is set and
                // PropsValid is true; otherwise the base Control font is returned.
                if ((ocx != null) && PropsValid()) {
                    return AxHost.GetFontFromIFont(ocx.Font);
                }
                return base.Font;
            }
            set {
                base.Font = value;
                if ((ocx != null)) {
                    // GetIFontFromFont returns a general object, so it is cast to the IFontDisp
                    // type the COM property is declared with.
                    ocx.Font = ((stdole.IFontDisp)(AxHost.GetIFontFromFont(value)));
                }
            }
        }
        
        /// <summary>
        /// Follows the BackColor pattern: the base value is the fallback and the COM value is used
        /// once created. -514 is the standard OLE id for the enabled state.
        /// </summary>
        [DispIdAttribute(-514)]
        [BrowsableAttribute(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override bool Enabled {
            get {
                if ((ocx != null) && PropsValid()) {
                    return ocx.Enabled;
                }
                return base.Enabled;
            }
            set {
                // Setting the base value first keeps the base control's enabled state matching the
                // value the getter reports before ocx exists.
                base.Enabled = value;
                if ((ocx != null)) {
                    ocx.Enabled = value;
                }
            }
        }
        
        /// <summary>
        /// Hidden from the property grid and never serialized by the designer. -515 is the standard
        /// OLE id for the control window handle, exposed read-only as an int.
        /// </summary>
        [BrowsableAttribute(false)]
        [ComAliasName("System.Int32")]
        [DispIdAttribute(-515)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int Window {
            get {
                // Unlike the stock properties above, this one has no base fallback: reading it
                // before ocx exists throws, tagged as a property get so the exception names the
                // access that failed.
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Window", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Window;
            }
        }
        
        /// <summary>
        /// The custom properties from here on use the control's own dispatch ids and are hidden
        /// from designer serialization, so they must be set in code after the control exists, not
        /// in the property grid.
        /// </summary>
        [DispIdAttribute(30)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string Columns {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Columns", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Columns;
            }
            set {
                if ((ocx == null)) {
                    // Getter and setter check ocx separately and report PropertyGet or
                    // PropertySet, so the exception shows which direction was attempted.
                    throw new AxHost.InvalidActiveXStateException("Columns", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Columns = value;
            }
        }
        
        /// <summary>
        /// The value goes through the same OLE color conversion as BackColor, but with no base
        /// fallback: both accessors throw before ocx exists.
        /// </summary>
        [ComAliasName("System.UInt32")]
        [DispIdAttribute(28)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Color ColumnsForeColor {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ColumnsForeColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(ocx.ColumnsForeColor);
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ColumnsForeColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ColumnsForeColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Paired with ColumnsForeColor and converted the same way. The wrapper keeps no copy, so a
        /// value assigned before creation is never stored.
        /// </summary>
        [ComAliasName("System.UInt32")]
        [DispIdAttribute(29)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Color ColumnsBackColor {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ColumnsBackColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(ocx.ColumnsBackColor);
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ColumnsBackColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ColumnsBackColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// The bool is forwarded unchanged in both directions; the wrapper adds only the null
        /// check.
        /// </summary>
        [DispIdAttribute(6)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool CommonSaveFolder {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CommonSaveFolder", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.CommonSaveFolder;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CommonSaveFolder", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.CommonSaveFolder = value;
            }
        }
        
        /// <summary>
        /// The string, null included, is passed straight to the COM property. The wrapper does no
        /// path checking or trimming.
        /// </summary>
        [DispIdAttribute(9)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string DownloadSessionTempSubfolder {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DownloadSessionTempSubfolder", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.DownloadSessionTempSubfolder;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DownloadSessionTempSubfolder", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.DownloadSessionTempSubfolder = value;
            }
        }
        
        /// <summary>
        /// None of the int properties from here down are range-checked on the .NET side. Zero,
        /// negative or very large values reach the COM control exactly as given.
        /// </summary>
        [DispIdAttribute(31)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ReceiveBufferSize {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ReceiveBufferSize", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ReceiveBufferSize;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ReceiveBufferSize", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ReceiveBufferSize = value;
            }
        }
        
        /// <summary>
        /// Forwarded as is, like ReceiveBufferSize; any limit on the value is enforced, if at all,
        /// only inside the COM control.
        /// </summary>
        [DispIdAttribute(10)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int MinFileSegmentSize {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MinFileSegmentSize", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.MinFileSegmentSize;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MinFileSegmentSize", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.MinFileSegmentSize = value;
            }
        }
        
        /// <summary>
        /// Forwarded unchanged. A zero or negative count is not rejected here.
        /// </summary>
        [DispIdAttribute(11)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ConcurrentDownloadFileCount {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ConcurrentDownloadFileCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ConcurrentDownloadFileCount;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ConcurrentDownloadFileCount", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ConcurrentDownloadFileCount = value;
            }
        }
        
        /// <summary>
        /// Plain bool forwarded both ways. This wrapper does not remove entries itself; it only
        /// passes the flag on.
        /// </summary>
        [DispIdAttribute(12)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool AutoRemoveCompletedFiles {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AutoRemoveCompletedFiles", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.AutoRemoveCompletedFiles;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AutoRemoveCompletedFiles", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.AutoRemoveCompletedFiles = value;
            }
        }
        
        /// <summary>
        /// The int goes to COM unchanged; the wrapper applies no unit conversion.
        /// </summary>
        [DispIdAttribute(13)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ConnectionTimeout {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ConnectionTimeout", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ConnectionTimeout;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ConnectionTimeout", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ConnectionTimeout = value;
            }
        }
        
        /// <summary>
        /// Forwarded without conversion, like ConnectionTimeout.
        /// </summary>
        [DispIdAttribute(14)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int RetryWait {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("RetryWait", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.RetryWait;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("RetryWait", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.RetryWait = value;
            }
        }
        
        /// <summary>
        /// No clamping: a negative count is passed to COM as given.
        /// </summary>
        [DispIdAttribute(15)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int RetryCount {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("RetryCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.RetryCount;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("RetryCount", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.RetryCount = value;
            }
        }
        
        /// <summary>
        /// Returns the COM control's bool unchanged. A failing COM call surfaces as whatever
        /// exception the interop layer raises, because the wrapper catches nothing here.
        /// </summary>
        public virtual bool Download() {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("Download", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.Download();
        }
        
        /// <summary>
        /// Forwards with no arguments and returns nothing. The only check is that ocx exists.
        /// </summary>
        public virtual void StopDownload() {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("StopDownload", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.StopDownload();
        }
        
        /// <summary>
        /// Like Download, it returns the COM result directly, with no local state change.
        /// </summary>
        public virtual bool ResumeDownload() {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ResumeDownload", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ResumeDownload();
        }
        
        /// <summary>
        /// Both the id and the field code pass through uninterpreted; the wrapper validates
        /// neither, so an unknown id or code is handled entirely by the COM control.
        /// </summary>
        public virtual string GetFileInfo(int fileId, short field) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetFileInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetFileInfo(fileId, field);
        }
        
        /// <summary>
        /// Adds a segment index to the GetFileInfo pattern. None of the three values is
        /// range-checked here.
        /// </summary>
        public virtual string GetFileSegmentInfo(int fileId, int segmentIndex, short field) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetFileSegmentInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetFileSegmentInfo(fileId, segmentIndex, field);
        }
        
        /// <summary>
        /// All five arguments, credentials included, are passed to COM as given, and the bool
        /// result comes straight from the control.
        /// </summary>
        public virtual bool SetProxy(short protocolId, string proxyServer, string proxyUserName, string proxyPassword, short method) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetProxy", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.SetProxy(protocolId, proxyServer, proxyUserName, proxyPassword, method);
        }
        
        /// <summary>
        /// Reads one proxy value as a string, selected by protocol and field code, both forwarded
        /// without checks.
        /// </summary>
        public virtual string GetProxy(short protocolId, short field) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetProxy", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetProxy(protocolId, field);
        }
        
        /// <summary>
        /// Visibility and geometry go to COM in one call; the wrapper stores none of them.
        /// </summary>
        public virtual void SetProgressBar(bool visible, int topMargin, int height) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetProgressBar", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetProgressBar(visible, topMargin, height);
        }
        
        /// <summary>
        /// Reads one progress bar setting back as an int, selected by field code.
        /// </summary>
        public virtual int GetProgressBar(short field) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetProgressBar", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetProgressBar(field);
        }
        
        /// <summary>
        /// Column id, header text and width are forwarded unchanged; width is not checked for zero
        /// or negative values.
        /// </summary>
        public virtual void SetColumn(short columnId, string headerText, int width) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetColumn", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetColumn(columnId, headerText, width);
        }
        
        /// <summary>
        /// The string counterpart of SetColumn, chosen by column id and field code.
        /// </summary>
        public virtual string GetColumn(short columnId, short field) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetColumn", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetColumn(columnId, field);
        }
        
        /// <summary>
        /// Returns the COM control's own error number. It is unrelated to .NET exceptions thrown by
        /// this wrapper.
        /// </summary>
        public virtual int GetLastError() {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetLastError", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetLastError();
        }
        
        /// <summary>
        /// Returns the text that goes with GetLastError, straight from the COM control.
        /// </summary>
        public virtual string GetLastErrorDesc() {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetLastErrorDesc", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetLastErrorDesc();
        }
        
        /// <summary>
        /// The int returned has the same type as the fileId that RemoveFile, GetFileInfo and the
        /// event objects use. fileSize is an int, so sizes above Int32.MaxValue cannot be passed
        /// through this signature.
        /// </summary>
        public virtual int AddFile(string url, int fileSize, string savePath, int segmentCount, string referer, string userName, string password, short options) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AddFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.AddFile(url, fileSize, savePath, segmentCount, referer, userName, password, options);
        }
        
        /// <summary>
        /// Takes an id of the kind AddFile returns and reports the COM result unchanged.
        /// </summary>
        public virtual bool RemoveFile(int fileId) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("RemoveFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.RemoveFile(fileId);
        }
        
        /// <summary>
        /// Forwards with no arguments; the bool comes from the COM control.
        /// </summary>
        public virtual bool ClearFiles() {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ClearFiles", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ClearFiles();
        }
        
        /// <summary>
        /// Forwards directly. The wrapper itself touches no files or folders.
        /// </summary>
        public virtual bool ClearDownloadSessionTempSubfolder() {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ClearDownloadSessionTempSubfolder", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ClearDownloadSessionTempSubfolder();
        }
        
        /// <summary>
        /// AxHost calls this to hook up events. The multicaster is built first because the cookie
        /// constructor needs it as the sink. If either step throws, the exception is discarded: no
        /// events are raised, and cookie may stay null.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxDownloadXEventMulticaster(this);
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(DownloadXFreeLib._IDownloadXEvents));
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// AxHost calls this to unhook events. Any exception from Disconnect is discarded,
        /// including the null reference thrown when CreateSink never set cookie.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// AxHost calls this once the COM object exists. GetOcx returns it, and the cast to
        /// IDownloadX makes the forwarding members work. If the cast throws, ocx stays null and
        /// each custom member throws InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((DownloadXFreeLib.IDownloadX)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// These public events are what form code subscribes to. Each one is fired only by its
        /// matching internal Raise method, which the multicaster calls.
        /// </summary>
        public event AxDownloadXFreeLib._IDownloadXEvents_OnGetFileSizeLastModifiedEventHandler OnGetFileSizeLastModified;

        public event AxDownloadXFreeLib._IDownloadXEvents_OnDownloadCompleteEventHandler OnDownloadComplete;

        public event AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadCompleteEventHandler OnFileDownloadComplete;

        public event AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadProgressEventHandler OnFileDownloadProgress;

        public event AxDownloadXFreeLib._IDownloadXEvents_OnFileSegmentDownloadProgressEventHandler OnFileSegmentDownloadProgress;

        public event AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadStartEventHandler OnFileDownloadStart;

        public event AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadResumeEventHandler OnFileDownloadResume;
        /// <summary>
        /// The Raise methods are internal, so only code in this assembly can fire the events; the
        /// multicaster is the caller here. The null check skips the call when nothing is
        /// subscribed.
        /// </summary>
        internal void RaiseOnOnGetFileSizeLastModified(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnGetFileSizeLastModifiedEvent e) {
            if ((this.OnGetFileSizeLastModified != null)) {
                this.OnGetFileSizeLastModified(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern: the event argument object is passed through untouched, with the sender
        /// chosen by the caller.
        /// </summary>
        internal void RaiseOnOnDownloadComplete(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnDownloadCompleteEvent e) {
            if ((this.OnDownloadComplete != null)) {
                this.OnDownloadComplete(sender, e);
            }
        }
        
        /// <summary>
        /// Raises the per-file completion event with the sender and arguments the multicaster
        /// supplies.
        /// </summary>
        internal void RaiseOnOnFileDownloadComplete(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadCompleteEvent e) {
            if ((this.OnFileDownloadComplete != null)) {
                this.OnFileDownloadComplete(sender, e);
            }
        }
        
        /// <summary>
        /// Forwards progress objects one to one; each callback produces exactly one call to the
        /// subscribers.
        /// </summary>
        internal void RaiseOnOnFileDownloadProgress(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadProgressEvent e) {
            if ((this.OnFileDownloadProgress != null)) {
                this.OnFileDownloadProgress(sender, e);
            }
        }
        
        /// <summary>
        /// Same null-checked invoke, for segment-level progress.
        /// </summary>
        internal void RaiseOnOnFileSegmentDownloadProgress(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnFileSegmentDownloadProgressEvent e) {
            if ((this.OnFileSegmentDownloadProgress != null)) {
                this.OnFileSegmentDownloadProgress(sender, e);
            }
        }
        
        /// <summary>
        /// Invokes subscribers only when at least one handler is attached.
        /// </summary>
        internal void RaiseOnOnFileDownloadStart(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadStartEvent e) {
            if ((this.OnFileDownloadStart != null)) {
                this.OnFileDownloadStart(sender, e);
            }
        }
        
        /// <summary>
        /// The last Raise method, following the same pattern as the others.
        /// </summary>
        internal void RaiseOnOnFileDownloadResume(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadResumeEvent e) {
            if ((this.OnFileDownloadResume != null)) {
                this.OnFileDownloadResume(sender, e);
            }
        }
    }
    
    /// <summary>
    ///_IDownloadXEvents_OnGetFileSizeLastModifiedEvent
    ///</summary>
    public class _IDownloadXEvents_OnGetFileSizeLastModifiedEvent {
        /// <summary>
        /// Public fields rather than properties. Handlers may overwrite them, but the multicaster
        /// never reads them back, so changes do not reach the COM control.
        /// </summary>
        public string url;        
        public int fileSize;        
        public string lastModified;
        
        /// <summary>
        /// Stores each argument in the field of the same name. No copying or validation happens
        /// beyond assignment.
        /// </summary>
        public _IDownloadXEvents_OnGetFileSizeLastModifiedEvent(string url, int fileSize, string lastModified) {
            this.url = url;
            this.fileSize = fileSize;
            this.lastModified = lastModified;
        }
    }
    
    /// <summary>
    ///_IDownloadXEvents_OnDownloadCompleteEvent
    ///</summary>
    public class _IDownloadXEvents_OnDownloadCompleteEvent {
        /// <summary>
        /// The single flag passed from the COM callback, stored unchanged.
        /// </summary>
        public bool result;
        
        public _IDownloadXEvents_OnDownloadCompleteEvent(bool result) {
            this.result = result;
        }
    }
    
    /// <summary>
    ///_IDownloadXEvents_OnFileDownloadCompleteEvent
    ///</summary>
    public class _IDownloadXEvents_OnFileDownloadCompleteEvent {
        /// <summary>
        /// Carries the same kind of file id that AddFile returns, together with the COM result
        /// flag.
        /// </summary>
        public int fileId;        
        public bool result;
        
        public _IDownloadXEvents_OnFileDownloadCompleteEvent(int fileId, bool result) {
            this.fileId = fileId;
            this.result = result;
        }
    }
    
    /// <summary>
    ///_IDownloadXEvents_OnFileDownloadProgressEvent
    ///</summary>
    public class _IDownloadXEvents_OnFileDownloadProgressEvent {
        /// <summary>
        /// Five sizes and times plus the id are all int and rate is double, exactly as the COM
        /// callback delivers them, with no unit conversion.
        /// </summary>
        public int fileId;        
        public int fileSize;        
        public int downloadedSize;        
        public int downloadedTime;        
        public int remainSize;        
        public int remainTime;        
        public double rate;
        
        /// <summary>
        /// The arguments are stored in declaration order, and the multicaster passes them by
        /// position. Swapping two of the int parameters here or at the call site would compile but
        /// exchange the values.
        /// </summary>
        public _IDownloadXEvents_OnFileDownloadProgressEvent(int fileId, int fileSize, int downloadedSize, int downloadedTime, int remainSize, int remainTime, double rate) {
            this.fileId = fileId;
            this.fileSize = fileSize;
            this.downloadedSize = downloadedSize;
            this.downloadedTime = downloadedTime;
            this.remainSize = remainSize;
            this.remainTime = remainTime;
            this.rate = rate;
        }
    }
    
    /// <summary>
    ///_IDownloadXEvents_OnFileSegmentDownloadProgressEvent
    ///</summary>
    public class _IDownloadXEvents_OnFileSegmentDownloadProgressEvent {
        /// <summary>
        /// Per-segment counterpart of the file progress arguments; segmentIndex is passed through
        /// as the callback supplies it.
        /// </summary>
        public int fileId;        
        public int segmentIndex;        
        public int segmentSize;        
        public int segmentDownloadedSize;        
        public int segmentRemainSize;
        
        /// <summary>
        /// Same positional rule as the file progress constructor: all five parameters are int, so a
        /// reordering would compile silently.
        /// </summary>
        public _IDownloadXEvents_OnFileSegmentDownloadProgressEvent(int fileId, int segmentIndex, int segmentSize, int segmentDownloadedSize, int segmentRemainSize) {
            this.fileId = fileId;
            this.segmentIndex = segmentIndex;
            this.segmentSize = segmentSize;
            this.segmentDownloadedSize = segmentDownloadedSize;
            this.segmentRemainSize = segmentRemainSize;
        }
    }
    
    /// <summary>
    ///_IDownloadXEvents_OnFileDownloadStartEvent
    ///</summary>
    public class _IDownloadXEvents_OnFileDownloadStartEvent {
        /// <summary>
        /// fileSize and segmentCount are copied straight from the COM callback when the event
        /// starts.
        /// </summary>
        public int fileId;        
        public int fileSize;        
        public int segmentCount;
        
        /// <summary>
        /// Assignment only; nothing is computed from the three values.
        /// </summary>
        public _IDownloadXEvents_OnFileDownloadStartEvent(int fileId, int fileSize, int segmentCount) {
            this.fileId = fileId;
            this.fileSize = fileSize;
            this.segmentCount = segmentCount;
        }
    }
    
    /// <summary>
    ///_IDownloadXEvents_OnFileDownloadResumeEvent
    ///</summary>
    public class _IDownloadXEvents_OnFileDownloadResumeEvent {
        /// <summary>
        /// Two strings and an id, stored unchanged from the COM callback.
        /// </summary>
        public string url;        
        public int fileId;        
        public string tempDownloadFile;
        
        /// <summary>
        /// Stores url, fileId and tempDownloadFile as given; a null string stays null.
        /// </summary>
        public _IDownloadXEvents_OnFileDownloadResumeEvent(string url, int fileId, string tempDownloadFile) {
            this.url = url;
            this.fileId = fileId;
            this.tempDownloadFile = tempDownloadFile;
        }
    }
    /// <summary>
    /// ClassInterfaceType.None means COM sees only the _IDownloadXEvents interface this class
    /// implements, which is the interface the connection point in CreateSink calls into.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class AxDownloadXEventMulticaster : DownloadXFreeLib._IDownloadXEvents {
        
        /// <summary>
        /// Set once in the constructor. Every callback uses it both to reach the Raise methods and
        /// as the sender, so handlers receive the AxDownloadX control, not the COM object.
        /// </summary>
        private AxDownloadX parent;
        
        /// <summary>
        /// The parent is stored as given; a null parent would make every callback throw when it
        /// tries to raise.
        /// </summary>
        public AxDownloadXEventMulticaster(AxDownloadX parent) {
            this.parent = parent;
        }
        
        /// <summary>
        /// Each callback takes the same two steps: copy the COM arguments into a new event object,
        /// then call the parent's Raise method. A new object is made per call, so a handler that
        /// keeps one sees stable values.
        /// </summary>
        public virtual void OnGetFileSizeLastModified(string url, int fileSize, string lastModified) {
            AxDownloadXFreeLib._IDownloadXEvents_OnGetFileSizeLastModifiedEvent e = new AxDownloadXFreeLib._IDownloadXEvents_OnGetFileSizeLastModifiedEvent(url, fileSize, lastModified);
            this.parent.RaiseOnOnGetFileSizeLastModified(parent, e);
        }
        
        /// <summary>
        /// Wraps the single result flag and raises the download-complete event on the parent.
        /// </summary>
        public virtual void OnDownloadComplete(bool result) {
            AxDownloadXFreeLib._IDownloadXEvents_OnDownloadCompleteEvent e = new AxDownloadXFreeLib._IDownloadXEvents_OnDownloadCompleteEvent(result);
            this.parent.RaiseOnOnDownloadComplete(parent, e);
        }
        
        /// <summary>
        /// Copies id and result in parameter order, then raises on the parent.
        /// </summary>
        public virtual void OnFileDownloadComplete(int fileId, bool result) {
            AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadCompleteEvent e = new AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadCompleteEvent(fileId, result);
            this.parent.RaiseOnOnFileDownloadComplete(parent, e);
        }
        
        /// <summary>
        /// Seven values go positionally into the event object. Most are int, so the order here must
        /// match the constructor exactly.
        /// </summary>
        public virtual void OnFileDownloadProgress(int fileId, int fileSize, int downloadedSize, int downloadedTime, int remainSize, int remainTime, double rate) {
            AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadProgressEvent e = new AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadProgressEvent(fileId, fileSize, downloadedSize, downloadedTime, remainSize, remainTime, rate);
            this.parent.RaiseOnOnFileDownloadProgress(parent, e);
        }
        
        /// <summary>
        /// Five int values are passed positionally, with the same ordering rule as the file
        /// progress callback.
        /// </summary>
        public virtual void OnFileSegmentDownloadProgress(int fileId, int segmentIndex, int segmentSize, int segmentDownloadedSize, int segmentRemainSize) {
            AxDownloadXFreeLib._IDownloadXEvents_OnFileSegmentDownloadProgressEvent e = new AxDownloadXFreeLib._IDownloadXEvents_OnFileSegmentDownloadProgressEvent(fileId, segmentIndex, segmentSize, segmentDownloadedSize, segmentRemainSize);
            this.parent.RaiseOnOnFileSegmentDownloadProgress(parent, e);
        }
        
        /// <summary>
        /// Wraps id, size and segment count, then raises the start event with the parent as sender.
        /// </summary>
        public virtual void OnFileDownloadStart(int fileId, int fileSize, int segmentCount) {
            AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadStartEvent e = new AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadStartEvent(fileId, fileSize, segmentCount);
            this.parent.RaiseOnOnFileDownloadStart(parent, e);
        }
        
        /// <summary>
        /// Copies the two strings and the id, then raises the resume event on the parent.
        /// </summary>
        public virtual void OnFileDownloadResume(string url, int fileId, string tempDownloadFile) {
            AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadResumeEvent e = new AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadResumeEvent(url, fileId, tempDownloadFile);
            this.parent.RaiseOnOnFileDownloadResume(parent, e);
        }
    }
    
    /// <summary>
    ///Handles OnGetFileSizeLastModified Events
    ///</summary>
    public delegate void _IDownloadXEvents_OnGetFileSizeLastModifiedEventHandler(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnGetFileSizeLastModifiedEvent e);
    
    /// <summary>
    ///Handles OnDownloadComplete Events
    ///</summary>
    public delegate void _IDownloadXEvents_OnDownloadCompleteEventHandler(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnDownloadCompleteEvent e);
    
    /// <summary>
    ///Handles OnFileDownloadComplete Events
    ///</summary>
    public delegate void _IDownloadXEvents_OnFileDownloadCompleteEventHandler(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadCompleteEvent e);
    
    /// <summary>
    ///Handles OnFileDownloadProgress Events
    ///</summary>
    public delegate void _IDownloadXEvents_OnFileDownloadProgressEventHandler(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadProgressEvent e);

    /// <summary>
    ///Handles OnFileSegmentDownloadProgress Events
    ///</summary>
    public delegate void _IDownloadXEvents_OnFileSegmentDownloadProgressEventHandler(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnFileSegmentDownloadProgressEvent e);
    
    /// <summary>
    ///Handles OnFileDownloadStart Events
    ///</summary>
    public delegate void _IDownloadXEvents_OnFileDownloadStartEventHandler(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadStartEvent e);
    
    /// <summary>
    ///Handles OnFileDownloadResume Events
    ///</summary>
    public delegate void _IDownloadXEvents_OnFileDownloadResumeEventHandler(object sender, AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadResumeEvent e);
}
#pragma warning restore 1591
