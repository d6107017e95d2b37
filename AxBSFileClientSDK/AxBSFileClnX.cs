namespace AxBSFileClientSDK {
    using System;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Windows.Forms;

    /// <summary>
    /// The CLSID here must match the string passed to the base constructor. AxHost uses it to
    /// create the COM control, and a mismatch would host a different class or fail to create one.
    /// </summary>
    [System.Windows.Forms.AxHost.ClsidAttribute("{5e93c43d-5523-485b-a813-9a4719822a08}")]
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    public class AxBSFileClnX : System.Windows.Forms.AxHost {
        /// <summary>
        /// Stays null until AttachInterfaces succeeds. While it is null, every forwarding member
        /// throws InvalidActiveXStateException, except Enabled, which falls back to the base
        /// control.
        /// </summary>
        private BSFileClientSDK.IBSFileClnX ocx;
        
        /// <summary>
        /// Receives the COM event callbacks and routes them to the RaiseOnOn... methods below. It
        /// is held in a field so it stays referenced for as long as the connection point is
        /// advised.
        /// </summary>
        private AxBSFileClnXEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Represents the advise on the control's event connection point. DetachSink disconnects
        /// it, so it must outlive CreateSink.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// Passes the same CLSID as the class attribute; see the note there.
        /// </summary>
        public AxBSFileClnX() : 
                base("5e93c43d-5523-485b-a813-9a4719822a08") {
            // Routes the designer's About box verb to AboutBox. That call throws if the control
            // has not been created yet.
            this.SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(this.AboutBox));
        }
        /// <summary>
        /// Read-only, with no setter. The value comes from the control on each read and is never
        /// cached here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(233)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int LastError {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LastError", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LastError;
            }
        }
        
        /// <summary>
        /// Read-only state queried from the control on every access. It can change between two
        /// reads while a connection is in progress.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(234)]
        public virtual bool Connected {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Connected", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Connected;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(235)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Connecting {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Connecting", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Connecting;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(236)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Signedin {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Signedin", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Signedin;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(237)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string Username {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Username", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Username;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(238)]
        public virtual string ServerAddress {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ServerAddress", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ServerAddress;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(239)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ServerPort {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ServerPort", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ServerPort;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(240)]
        public virtual int SecurityMode {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecurityMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SecurityMode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecurityMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SecurityMode = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(241)]
        public virtual string PublicKey {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PublicKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PublicKey;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PublicKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PublicKey = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(242)]
        public virtual string PrivateKey {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrivateKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrivateKey;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrivateKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PrivateKey = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(243)]
        public virtual string SecretKey {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecretKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SecretKey;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecretKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SecretKey = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(244)]
        public virtual bool UseCompression {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseCompression", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UseCompression;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseCompression", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.UseCompression = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(245)]
        public virtual string BindIP {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BindIP", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BindIP;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BindIP", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BindIP = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(246)]
        public virtual string IPList {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IPList", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.IPList;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(247)]
        public virtual bool ResumeDownload {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResumeDownload", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ResumeDownload;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResumeDownload", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ResumeDownload = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(248)]
        public virtual bool ResumeUpload {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResumeUpload", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ResumeUpload;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ResumeUpload", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ResumeUpload = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(249)]
        public virtual string SocksProtocol {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SocksProtocol", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SocksProtocol;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SocksProtocol", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SocksProtocol = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(250)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string SocksServer {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SocksServer", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SocksServer;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SocksServer", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SocksServer = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(251)]
        public virtual int SocksPort {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SocksPort", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SocksPort;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SocksPort", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SocksPort = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(252)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string SocksUsername {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SocksUsername", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SocksUsername;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SocksUsername", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SocksUsername = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(253)]
        public virtual string SocksPassword {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SocksPassword", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SocksPassword;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SocksPassword", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SocksPassword = value;
            }
        }
        
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(254)]
        public virtual string TransferSuffix {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferSuffix", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TransferSuffix;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferSuffix", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TransferSuffix = value;
            }
        }
        
        /// <summary>
        /// Browsable(false) hides this from the property grid. It is still reachable from code.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.Runtime.InteropServices.DispIdAttribute(255)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool DoubleBuffered {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DoubleBuffered", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DoubleBuffered;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DoubleBuffered", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DoubleBuffered = value;
            }
        }
        
        /// <summary>
        /// Read-only and hidden from the property grid.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(256)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.ComponentModel.Browsable(false)]
        public virtual bool AlignDisabled {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AlignDisabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AlignDisabled;
            }
        }
        
        /// <summary>
        /// Read-only and hidden from the property grid.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(257)]
        [System.ComponentModel.Browsable(false)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int VisibleDockClientCount {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VisibleDockClientCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VisibleDockClientCount;
            }
        }
        
        /// <summary>
        /// DISPID -514 is the standard OLE Enabled property, so the base class and the control both
        /// track this value.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        [System.Runtime.InteropServices.DispIdAttribute(-514)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override bool Enabled {
            get {
                // PropsValid is false while AxHost is still loading or saving state. Reading ocx
                // during that window would bypass the stored value.
                if (((this.ocx != null) 
                            && this.PropsValid())) {
                    return this.ocx.Enabled;
                }
                return base.Enabled;
            }
            set {
                // The base is updated first, so the value is kept even when ocx is null. AxHost
                // can then carry it over to the control once the control is created.
                base.Enabled = value;
                if ((this.ocx != null)) {
                    this.ocx.Enabled = value;
                }
            }
        }
        
        /// <summary>
        /// Named CtlVisible because Control.Visible already belongs to the host window. It reads
        /// and writes the control's own Visible property, which is separate from the host's.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(263)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.ComponentModel.Browsable(false)]
        public virtual bool CtlVisible {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Visible;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Visible = value;
            }
        }
        
        /// <summary>
        /// Also invoked through the about box delegate registered in the constructor.
        /// </summary>
        public virtual void AboutBox() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }
        
        public virtual void SetSubComponent(bool isSubComponent) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetSubComponent", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetSubComponent(isSubComponent);
        }
        
        public virtual bool UseRightToLeftScrollBar() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseRightToLeftScrollBar", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.UseRightToLeftScrollBar();
        }
        
        public virtual bool UseRightToLeftReading() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseRightToLeftReading", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.UseRightToLeftReading();
        }
        
        public virtual bool IsRightToLeft() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsRightToLeft", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.IsRightToLeft();
        }
        
        public virtual void InitiateAction() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InitiateAction", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.InitiateAction();
        }
        
        public virtual int DrawTextBiDiModeFlagsReadingOnly() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawTextBiDiModeFlagsReadingOnly", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DrawTextBiDiModeFlagsReadingOnly();
        }
        
        /// <summary>
        /// Returns the control's result as given. Completion and progress come through OnZipDone
        /// and OnZipProgress.
        /// </summary>
        public virtual bool Zip(string aArchive, string aFiles) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Zip", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Zip(aArchive, aFiles);
        }
        
        /// <summary>
        /// aBlock is passed to COM as a VARIANT. What the control accepts for it is defined by the
        /// control, not checked here.
        /// </summary>
        public virtual bool WriteStream(object aBlock) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteStream", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.WriteStream(aBlock);
        }
        
        /// <summary>
        /// The bool comes straight from the control. Transfer completion is reported separately
        /// through OnUploadDone.
        /// </summary>
        public virtual bool Upload(string aFile, string aFolder) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Upload", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Upload(aFile, aFolder);
        }
        
        public virtual bool Unzip(string aArchive, string aFolder) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Unzip", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Unzip(aArchive, aFolder);
        }
        
        public virtual bool StopSearch() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StopSearch", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StopSearch();
        }
        
        public virtual bool SignOut() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SignOut", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SignOut();
        }
        
        public virtual bool SignIn(string aUsername, string aPassword) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SignIn", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SignIn(aUsername, aPassword);
        }
        
        /// <summary>
        /// The offset is split into two 32-bit ints. If the control combines them as hi * 2^32 +
        /// lo, then 5,000,000,000 is passed as hi 1 and lo 705,032,704. A low half of 2^31 or more
        /// has to be passed as its negative int bit pattern.
        /// </summary>
        public virtual bool SeekStream(int aOffsetLo, int aOffsetHi, int aOrigin) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SeekStream", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SeekStream(aOffsetLo, aOffsetHi, aOrigin);
        }
        
        /// <summary>
        /// The result of the search comes back through OnHaveFindFile, OnSearchProgress and
        /// OnSearchDone, not through the return value.
        /// </summary>
        public virtual bool Search(string aFolder, string aFiles, string aText) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Search", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Search(aFolder, aFiles, aText);
        }
        
        public virtual bool RenameFolder(string aOldFolder, string aNewFolder) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RenameFolder", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.RenameFolder(aOldFolder, aNewFolder);
        }
        
        public virtual bool RenameFile(string aOldFile, string aNewFile) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RenameFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.RenameFile(aOldFile, aNewFile);
        }
        
        /// <summary>
        /// aLength goes to the control unchanged. The data itself comes back through
        /// OnReadStreamDone.
        /// </summary>
        public virtual bool ReadStream(int aLength) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReadStream", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ReadStream(aLength);
        }
        
        /// <summary>
        /// aFlags is passed through as a raw int. Its meaning is defined by the control.
        /// </summary>
        public virtual bool OpenStream(string aFile, int aFlags) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OpenStream", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.OpenStream(aFile, aFlags);
        }
        
        /// <summary>
        /// The answer arrives in OnStreamSizeDone. The bool only reflects what the control returned
        /// for the request.
        /// </summary>
        public virtual bool NeedStreamSize() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NeedStreamSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.NeedStreamSize();
        }
        
        /// <summary>
        /// The answer arrives in OnStreamPositionDone.
        /// </summary>
        public virtual bool NeedStreamPosition() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NeedStreamPosition", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.NeedStreamPosition();
        }
        
        /// <summary>
        /// The value comes back through OnFileTimeDone.
        /// </summary>
        public virtual bool NeedFileTime(string aFile) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NeedFileTime", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.NeedFileTime(aFile);
        }
        
        /// <summary>
        /// The value comes back through OnFileSizeDone.
        /// </summary>
        public virtual bool NeedFileSize(string aFile) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NeedFileSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.NeedFileSize(aFile);
        }
        
        /// <summary>
        /// Entries are reported one at a time through OnHaveListItem, followed by OnListFolderDone.
        /// </summary>
        public virtual bool ListFolder(string aFolder) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ListFolder", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ListFolder(aFolder);
        }
        
        public virtual bool Download(string aFile, string aFolder) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Download", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Download(aFile, aFolder);
        }
        
        public virtual bool DeleteFolder(string aFolder) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteFolder", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DeleteFolder(aFolder);
        }
        
        public virtual bool DeleteFile(string aFile) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeleteFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DeleteFile(aFile);
        }
        
        public virtual bool Disconnect() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Disconnect", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Disconnect();
        }
        
        public virtual bool CreateFolder(string aFolder) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CreateFolder", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CreateFolder(aFolder);
        }
        
        /// <summary>
        /// Connection state is visible afterwards through Connected and Connecting and through the
        /// OnConnected event.
        /// </summary>
        public virtual bool Connect(string aAddr, int aPort) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Connect", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Connect(aAddr, aPort);
        }
        
        public virtual bool CloseStream() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CloseStream", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CloseStream();
        }
        
        public virtual bool CancelZip() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CancelZip", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CancelZip();
        }
        
        public virtual bool CancelUpload() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CancelUpload", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CancelUpload();
        }
        
        public virtual bool CancelUnzip() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CancelUnzip", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CancelUnzip();
        }
        
        public virtual bool CancelDownload() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CancelDownload", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.CancelDownload();
        }
        
        /// <summary>
        /// Returns whatever string the control produces for the given key. Nothing here checks the
        /// input.
        /// </summary>
        public virtual string TakeFingerprint(string aPublicKey) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TakeFingerprint", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.TakeFingerprint(aPublicKey);
        }
        
        /// <summary>
        /// Both out parameters are filled by the interop call. The caller must read them from the
        /// out arguments, not from the PublicKey and PrivateKey properties.
        /// </summary>
        public virtual bool GenerateKeypair(out string aPublicKey, out string aPrivateKey) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GenerateKeypair", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GenerateKeypair(out aPublicKey, out aPrivateKey);
        }
        
        /// <summary>
        /// Named CtlPaint to avoid clashing with Control's Paint event. It calls the control's own
        /// Paint method.
        /// </summary>
        public virtual void CtlPaint() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlPaint", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Paint();
        }
        
        /// <summary>
        /// One backing delegate per event. A field is null when no handler is attached, and the
        /// matching RaiseOnOn... method checks for that.
        /// </summary>
        private  IBSFileClnXEvents_OnZipProgressEventHandler zipProgressHandler;
        
        private  IBSFileClnXEvents_OnZipDoneEventHandler zipDoneHandler;
        
        private  IBSFileClnXEvents_OnWriteStreamDoneEventHandler writeStreamDoneHandler;
        
        private  IBSFileClnXEvents_OnUploadProgressEventHandler uploadProgressHandler;
        
        private  IBSFileClnXEvents_OnUploadDoneEventHandler uploadDoneHandler;
        
        private  IBSFileClnXEvents_OnUnzipProgressEventHandler unzipProgressHandler;
        
        private  IBSFileClnXEvents_OnUnzipDoneEventHandler unzipDoneHandler;
        
        private  IBSFileClnXEvents_OnSeekStreamDoneEventHandler seekStreamDoneHandler;
        
        private  IBSFileClnXEvents_OnStreamPositionDoneEventHandler streamPositionDoneHandler;
        
        private  IBSFileClnXEvents_OnStreamSizeDoneEventHandler streamSizeDoneHandler;
        
        private  IBSFileClnXEvents_OnSearchProgressEventHandler searchProgressHandler;
        
        private  IBSFileClnXEvents_OnSearchDoneEventHandler searchDoneHandler;
        
        private  IBSFileClnXEvents_OnSignoutDoneEventHandler signoutDoneHandler;
        
        private  IBSFileClnXEvents_OnSigninDoneEventHandler signinDoneHandler;
        
        private  IBSFileClnXEvents_OnRenameFolderDoneEventHandler renameFolderDoneHandler;
        
        private  IBSFileClnXEvents_OnRenameFileDoneEventHandler renameFileDoneHandler;
        
        private  IBSFileClnXEvents_OnReadStreamDoneEventHandler readStreamDoneHandler;
        
        private  IBSFileClnXEvents_OnOpenStreamDoneEventHandler openStreamDoneHandler;
        
        private  IBSFileClnXEvents_OnListFolderDoneEventHandler listFolderDoneHandler;
        
        private  IBSFileClnXEvents_OnHaveListItemEventHandler haveListItemHandler;
        
        private  IBSFileClnXEvents_OnHaveFindFileEventHandler haveFindFileHandler;
        
        private  IBSFileClnXEvents_OnFileTimeDoneEventHandler fileTimeDoneHandler;
        
        private  IBSFileClnXEvents_OnFileSizeDoneEventHandler fileSizeDoneHandler;
        
        private  IBSFileClnXEvents_OnDownloadProgressEventHandler downloadProgressHandler;
        
        private  IBSFileClnXEvents_OnDownloadDoneEventHandler downloadDoneHandler;
        
        /// <summary>
        /// Connect, disconnect and close use plain EventHandler because these notifications carry
        /// no data of their own.
        /// </summary>
        private  System.EventHandler disconnectedHandler;
        
        private  IBSFileClnXEvents_OnDeleteFolderDoneEventHandler deleteFolderDoneHandler;
        
        private  IBSFileClnXEvents_OnDeleteFileDoneEventHandler deleteFileDoneHandler;
        
        private  IBSFileClnXEvents_OnCreateFolderDoneEventHandler createFolderDoneHandler;
        
        private  System.EventHandler connectedHandler;
        
        private  IBSFileClnXEvents_OnCloseStreamDoneEventHandler closeStreamDoneHandler;
        
        private  System.EventHandler closedHandler;
        
        public event IBSFileClnXEvents_OnZipProgressEventHandler OnZipProgress {
            // Synchronized locks on this instance, so add and remove on every event serialize
            // against each other. They do not serialize against the Raise methods, which read the
            // field without the lock.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // Delegate.Combine with a null value leaves the list unchanged, and a handler
                // added twice runs twice.
                this.zipProgressHandler= ((IBSFileClnXEvents_OnZipProgressEventHandler)(System.Delegate.Combine(this.zipProgressHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                // Delegate.Remove drops the last matching entry. It returns null when the list
                // becomes empty and leaves the list unchanged if the handler was never added.
                this.zipProgressHandler= ((IBSFileClnXEvents_OnZipProgressEventHandler)(System.Delegate.Remove(this.zipProgressHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnZipDoneEventHandler OnZipDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.zipDoneHandler= ((IBSFileClnXEvents_OnZipDoneEventHandler)(System.Delegate.Combine(this.zipDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.zipDoneHandler= ((IBSFileClnXEvents_OnZipDoneEventHandler)(System.Delegate.Remove(this.zipDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnWriteStreamDoneEventHandler OnWriteStreamDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.writeStreamDoneHandler= ((IBSFileClnXEvents_OnWriteStreamDoneEventHandler)(System.Delegate.Combine(this.writeStreamDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.writeStreamDoneHandler= ((IBSFileClnXEvents_OnWriteStreamDoneEventHandler)(System.Delegate.Remove(this.writeStreamDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnUploadProgressEventHandler OnUploadProgress {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.uploadProgressHandler= ((IBSFileClnXEvents_OnUploadProgressEventHandler)(System.Delegate.Combine(this.uploadProgressHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.uploadProgressHandler= ((IBSFileClnXEvents_OnUploadProgressEventHandler)(System.Delegate.Remove(this.uploadProgressHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnUploadDoneEventHandler OnUploadDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.uploadDoneHandler= ((IBSFileClnXEvents_OnUploadDoneEventHandler)(System.Delegate.Combine(this.uploadDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.uploadDoneHandler= ((IBSFileClnXEvents_OnUploadDoneEventHandler)(System.Delegate.Remove(this.uploadDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnUnzipProgressEventHandler OnUnzipProgress {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.unzipProgressHandler= ((IBSFileClnXEvents_OnUnzipProgressEventHandler)(System.Delegate.Combine(this.unzipProgressHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.unzipProgressHandler= ((IBSFileClnXEvents_OnUnzipProgressEventHandler)(System.Delegate.Remove(this.unzipProgressHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnUnzipDoneEventHandler OnUnzipDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.unzipDoneHandler= ((IBSFileClnXEvents_OnUnzipDoneEventHandler)(System.Delegate.Combine(this.unzipDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.unzipDoneHandler= ((IBSFileClnXEvents_OnUnzipDoneEventHandler)(System.Delegate.Remove(this.unzipDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnSeekStreamDoneEventHandler OnSeekStreamDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.seekStreamDoneHandler= ((IBSFileClnXEvents_OnSeekStreamDoneEventHandler)(System.Delegate.Combine(this.seekStreamDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.seekStreamDoneHandler= ((IBSFileClnXEvents_OnSeekStreamDoneEventHandler)(System.Delegate.Remove(this.seekStreamDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnStreamPositionDoneEventHandler OnStreamPositionDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.streamPositionDoneHandler= ((IBSFileClnXEvents_OnStreamPositionDoneEventHandler)(System.Delegate.Combine(this.streamPositionDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.streamPositionDoneHandler= ((IBSFileClnXEvents_OnStreamPositionDoneEventHandler)(System.Delegate.Remove(this.streamPositionDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnStreamSizeDoneEventHandler OnStreamSizeDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.streamSizeDoneHandler= ((IBSFileClnXEvents_OnStreamSizeDoneEventHandler)(System.Delegate.Combine(this.streamSizeDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.streamSizeDoneHandler= ((IBSFileClnXEvents_OnStreamSizeDoneEventHandler)(System.Delegate.Remove(this.streamSizeDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnSearchProgressEventHandler OnSearchProgress {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.searchProgressHandler= ((IBSFileClnXEvents_OnSearchProgressEventHandler)(System.Delegate.Combine(this.searchProgressHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.searchProgressHandler= ((IBSFileClnXEvents_OnSearchProgressEventHandler)(System.Delegate.Remove(this.searchProgressHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnSearchDoneEventHandler OnSearchDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.searchDoneHandler= ((IBSFileClnXEvents_OnSearchDoneEventHandler)(System.Delegate.Combine(this.searchDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.searchDoneHandler= ((IBSFileClnXEvents_OnSearchDoneEventHandler)(System.Delegate.Remove(this.searchDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnSignoutDoneEventHandler OnSignoutDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.signoutDoneHandler= ((IBSFileClnXEvents_OnSignoutDoneEventHandler)(System.Delegate.Combine(this.signoutDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.signoutDoneHandler= ((IBSFileClnXEvents_OnSignoutDoneEventHandler)(System.Delegate.Remove(this.signoutDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnSigninDoneEventHandler OnSigninDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.signinDoneHandler= ((IBSFileClnXEvents_OnSigninDoneEventHandler)(System.Delegate.Combine(this.signinDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.signinDoneHandler= ((IBSFileClnXEvents_OnSigninDoneEventHandler)(System.Delegate.Remove(this.signinDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnRenameFolderDoneEventHandler OnRenameFolderDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.renameFolderDoneHandler= ((IBSFileClnXEvents_OnRenameFolderDoneEventHandler)(System.Delegate.Combine(this.renameFolderDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.renameFolderDoneHandler= ((IBSFileClnXEvents_OnRenameFolderDoneEventHandler)(System.Delegate.Remove(this.renameFolderDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnRenameFileDoneEventHandler OnRenameFileDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.renameFileDoneHandler= ((IBSFileClnXEvents_OnRenameFileDoneEventHandler)(System.Delegate.Combine(this.renameFileDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.renameFileDoneHandler= ((IBSFileClnXEvents_OnRenameFileDoneEventHandler)(System.Delegate.Remove(this.renameFileDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnReadStreamDoneEventHandler OnReadStreamDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.readStreamDoneHandler= ((IBSFileClnXEvents_OnReadStreamDoneEventHandler)(System.Delegate.Combine(this.readStreamDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.readStreamDoneHandler= ((IBSFileClnXEvents_OnReadStreamDoneEventHandler)(System.Delegate.Remove(this.readStreamDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnOpenStreamDoneEventHandler OnOpenStreamDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.openStreamDoneHandler= ((IBSFileClnXEvents_OnOpenStreamDoneEventHandler)(System.Delegate.Combine(this.openStreamDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.openStreamDoneHandler= ((IBSFileClnXEvents_OnOpenStreamDoneEventHandler)(System.Delegate.Remove(this.openStreamDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnListFolderDoneEventHandler OnListFolderDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.listFolderDoneHandler= ((IBSFileClnXEvents_OnListFolderDoneEventHandler)(System.Delegate.Combine(this.listFolderDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.listFolderDoneHandler= ((IBSFileClnXEvents_OnListFolderDoneEventHandler)(System.Delegate.Remove(this.listFolderDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnHaveListItemEventHandler OnHaveListItem {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.haveListItemHandler= ((IBSFileClnXEvents_OnHaveListItemEventHandler)(System.Delegate.Combine(this.haveListItemHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.haveListItemHandler= ((IBSFileClnXEvents_OnHaveListItemEventHandler)(System.Delegate.Remove(this.haveListItemHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnHaveFindFileEventHandler OnHaveFindFile {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.haveFindFileHandler= ((IBSFileClnXEvents_OnHaveFindFileEventHandler)(System.Delegate.Combine(this.haveFindFileHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.haveFindFileHandler= ((IBSFileClnXEvents_OnHaveFindFileEventHandler)(System.Delegate.Remove(this.haveFindFileHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnFileTimeDoneEventHandler OnFileTimeDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.fileTimeDoneHandler= ((IBSFileClnXEvents_OnFileTimeDoneEventHandler)(System.Delegate.Combine(this.fileTimeDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.fileTimeDoneHandler= ((IBSFileClnXEvents_OnFileTimeDoneEventHandler)(System.Delegate.Remove(this.fileTimeDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnFileSizeDoneEventHandler OnFileSizeDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.fileSizeDoneHandler= ((IBSFileClnXEvents_OnFileSizeDoneEventHandler)(System.Delegate.Combine(this.fileSizeDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.fileSizeDoneHandler= ((IBSFileClnXEvents_OnFileSizeDoneEventHandler)(System.Delegate.Remove(this.fileSizeDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnDownloadProgressEventHandler OnDownloadProgress {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.downloadProgressHandler= ((IBSFileClnXEvents_OnDownloadProgressEventHandler)(System.Delegate.Combine(this.downloadProgressHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.downloadProgressHandler= ((IBSFileClnXEvents_OnDownloadProgressEventHandler)(System.Delegate.Remove(this.downloadProgressHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnDownloadDoneEventHandler OnDownloadDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.downloadDoneHandler= ((IBSFileClnXEvents_OnDownloadDoneEventHandler)(System.Delegate.Combine(this.downloadDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.downloadDoneHandler= ((IBSFileClnXEvents_OnDownloadDoneEventHandler)(System.Delegate.Remove(this.downloadDoneHandler, value)));
            }
        }
        
        public event System.EventHandler OnDisconnected {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.disconnectedHandler= ((System.EventHandler)(System.Delegate.Combine(this.disconnectedHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.disconnectedHandler= ((System.EventHandler)(System.Delegate.Remove(this.disconnectedHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnDeleteFolderDoneEventHandler OnDeleteFolderDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.deleteFolderDoneHandler= ((IBSFileClnXEvents_OnDeleteFolderDoneEventHandler)(System.Delegate.Combine(this.deleteFolderDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.deleteFolderDoneHandler= ((IBSFileClnXEvents_OnDeleteFolderDoneEventHandler)(System.Delegate.Remove(this.deleteFolderDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnDeleteFileDoneEventHandler OnDeleteFileDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.deleteFileDoneHandler= ((IBSFileClnXEvents_OnDeleteFileDoneEventHandler)(System.Delegate.Combine(this.deleteFileDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.deleteFileDoneHandler= ((IBSFileClnXEvents_OnDeleteFileDoneEventHandler)(System.Delegate.Remove(this.deleteFileDoneHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnCreateFolderDoneEventHandler OnCreateFolderDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.createFolderDoneHandler= ((IBSFileClnXEvents_OnCreateFolderDoneEventHandler)(System.Delegate.Combine(this.createFolderDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.createFolderDoneHandler= ((IBSFileClnXEvents_OnCreateFolderDoneEventHandler)(System.Delegate.Remove(this.createFolderDoneHandler, value)));
            }
        }
        
        public event System.EventHandler OnConnected {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.connectedHandler= ((System.EventHandler)(System.Delegate.Combine(this.connectedHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.connectedHandler= ((System.EventHandler)(System.Delegate.Remove(this.connectedHandler, value)));
            }
        }
        
        public event IBSFileClnXEvents_OnCloseStreamDoneEventHandler OnCloseStreamDone {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.closeStreamDoneHandler= ((IBSFileClnXEvents_OnCloseStreamDoneEventHandler)(System.Delegate.Combine(this.closeStreamDoneHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.closeStreamDoneHandler= ((IBSFileClnXEvents_OnCloseStreamDoneEventHandler)(System.Delegate.Remove(this.closeStreamDoneHandler, value)));
            }
        }
        
        public event System.EventHandler OnClosed {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.closedHandler= ((System.EventHandler)(System.Delegate.Combine(this.closedHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.closedHandler= ((System.EventHandler)(System.Delegate.Remove(this.closedHandler, value)));
            }
        }
        
        /// <summary>
        /// AxHost calls this once the control exists, to subscribe to its events. The multicaster
        /// must be built before the cookie, because the cookie advises the control with it.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxBSFileClnXEventMulticaster(this);
                // Advises the control on the IBSFileClnXEvents connection point. Until this
                // succeeds, no event below is ever raised.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(BSFileClientSDK.IBSFileClnXEvents));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// AxHost calls this when the control is being torn down, to stop event callbacks.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// AxHost calls this after creating the control. It is the only place ocx is assigned.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                // The cast throws if the created object does not implement IBSFileClnX. In that
                // case ocx stays null.
                this.ocx = ((BSFileClientSDK.IBSFileClnX)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Called by the event multicaster. The handler list is copied to a local first, so a
        /// remove running between the null check and the call cannot leave a null to invoke.
        /// </summary>
        internal void RaiseOnOnZipProgress(object sender, IBSFileClnXEvents_OnZipProgressEvent e) {
            IBSFileClnXEvents_OnZipProgressEventHandler handler = this.zipProgressHandler;
            if ((handler != null)) {
                // Handlers run on whichever thread the COM event arrives on, and an exception from
                // a handler propagates back to the caller.
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnZipDone(object sender, IBSFileClnXEvents_OnZipDoneEvent e) {
            IBSFileClnXEvents_OnZipDoneEventHandler handler = this.zipDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnWriteStreamDone(object sender, IBSFileClnXEvents_OnWriteStreamDoneEvent e) {
            IBSFileClnXEvents_OnWriteStreamDoneEventHandler handler = this.writeStreamDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnUploadProgress(object sender, IBSFileClnXEvents_OnUploadProgressEvent e) {
            IBSFileClnXEvents_OnUploadProgressEventHandler handler = this.uploadProgressHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnUploadDone(object sender, IBSFileClnXEvents_OnUploadDoneEvent e) {
            IBSFileClnXEvents_OnUploadDoneEventHandler handler = this.uploadDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnUnzipProgress(object sender, IBSFileClnXEvents_OnUnzipProgressEvent e) {
            IBSFileClnXEvents_OnUnzipProgressEventHandler handler = this.unzipProgressHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnUnzipDone(object sender, IBSFileClnXEvents_OnUnzipDoneEvent e) {
            IBSFileClnXEvents_OnUnzipDoneEventHandler handler = this.unzipDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnSeekStreamDone(object sender, IBSFileClnXEvents_OnSeekStreamDoneEvent e) {
            IBSFileClnXEvents_OnSeekStreamDoneEventHandler handler = this.seekStreamDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnStreamPositionDone(object sender, IBSFileClnXEvents_OnStreamPositionDoneEvent e) {
            IBSFileClnXEvents_OnStreamPositionDoneEventHandler handler = this.streamPositionDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnStreamSizeDone(object sender, IBSFileClnXEvents_OnStreamSizeDoneEvent e) {
            IBSFileClnXEvents_OnStreamSizeDoneEventHandler handler = this.streamSizeDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnSearchProgress(object sender, IBSFileClnXEvents_OnSearchProgressEvent e) {
            IBSFileClnXEvents_OnSearchProgressEventHandler handler = this.searchProgressHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnSearchDone(object sender, IBSFileClnXEvents_OnSearchDoneEvent e) {
            IBSFileClnXEvents_OnSearchDoneEventHandler handler = this.searchDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnSignoutDone(object sender, IBSFileClnXEvents_OnSignoutDoneEvent e) {
            IBSFileClnXEvents_OnSignoutDoneEventHandler handler = this.signoutDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnSigninDone(object sender, IBSFileClnXEvents_OnSigninDoneEvent e) {
            IBSFileClnXEvents_OnSigninDoneEventHandler handler = this.signinDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnRenameFolderDone(object sender, IBSFileClnXEvents_OnRenameFolderDoneEvent e) {
            IBSFileClnXEvents_OnRenameFolderDoneEventHandler handler = this.renameFolderDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnRenameFileDone(object sender, IBSFileClnXEvents_OnRenameFileDoneEvent e) {
            IBSFileClnXEvents_OnRenameFileDoneEventHandler handler = this.renameFileDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnReadStreamDone(object sender, IBSFileClnXEvents_OnReadStreamDoneEvent e) {
            IBSFileClnXEvents_OnReadStreamDoneEventHandler handler = this.readStreamDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnOpenStreamDone(object sender, IBSFileClnXEvents_OnOpenStreamDoneEvent e) {
            IBSFileClnXEvents_OnOpenStreamDoneEventHandler handler = this.openStreamDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnListFolderDone(object sender, IBSFileClnXEvents_OnListFolderDoneEvent e) {
            IBSFileClnXEvents_OnListFolderDoneEventHandler handler = this.listFolderDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnHaveListItem(object sender, IBSFileClnXEvents_OnHaveListItemEvent e) {
            IBSFileClnXEvents_OnHaveListItemEventHandler handler = this.haveListItemHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnHaveFindFile(object sender, IBSFileClnXEvents_OnHaveFindFileEvent e) {
            IBSFileClnXEvents_OnHaveFindFileEventHandler handler = this.haveFindFileHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnFileTimeDone(object sender, IBSFileClnXEvents_OnFileTimeDoneEvent e) {
            IBSFileClnXEvents_OnFileTimeDoneEventHandler handler = this.fileTimeDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnFileSizeDone(object sender, IBSFileClnXEvents_OnFileSizeDoneEvent e) {
            IBSFileClnXEvents_OnFileSizeDoneEventHandler handler = this.fileSizeDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnDownloadProgress(object sender, IBSFileClnXEvents_OnDownloadProgressEvent e) {
            IBSFileClnXEvents_OnDownloadProgressEventHandler handler = this.downloadProgressHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnDownloadDone(object sender, IBSFileClnXEvents_OnDownloadDoneEvent e) {
            IBSFileClnXEvents_OnDownloadDoneEventHandler handler = this.downloadDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        /// <summary>
        /// Same local-copy pattern as the other Raise methods. It uses plain EventArgs because the
        /// disconnect notification carries no data.
        /// </summary>
        internal void RaiseOnOnDisconnected(object sender, System.EventArgs e) {
            System.EventHandler handler = this.disconnectedHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnDeleteFolderDone(object sender, IBSFileClnXEvents_OnDeleteFolderDoneEvent e) {
            IBSFileClnXEvents_OnDeleteFolderDoneEventHandler handler = this.deleteFolderDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnDeleteFileDone(object sender, IBSFileClnXEvents_OnDeleteFileDoneEvent e) {
            IBSFileClnXEvents_OnDeleteFileDoneEventHandler handler = this.deleteFileDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnCreateFolderDone(object sender, IBSFileClnXEvents_OnCreateFolderDoneEvent e) {
            IBSFileClnXEvents_OnCreateFolderDoneEventHandler handler = this.createFolderDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnConnected(object sender, System.EventArgs e) {
            System.EventHandler handler = this.connectedHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnCloseStreamDone(object sender, IBSFileClnXEvents_OnCloseStreamDoneEvent e) {
            IBSFileClnXEvents_OnCloseStreamDoneEventHandler handler = this.closeStreamDoneHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
        
        internal void RaiseOnOnClosed(object sender, System.EventArgs e) {
            System.EventHandler handler = this.closedHandler;
            if ((handler != null)) {
                handler(sender, e);
            }
        }
    }
}
