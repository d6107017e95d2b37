/*
 * Hosts a COM control, identified by its class id, inside a Windows Forms AxHost, so a form can
 * use its file-server members as ordinary .NET properties, methods and events. AxHost calls
 * AttachInterfaces to cast the live control to IBSFileSrvX and keep it in ocx. It then calls
 * CreateSink to connect an event sink through a connection point, and DetachSink later disconnects
 * it. Each wrapper property and method forwards to ocx and throws InvalidActiveXStateException
 * while ocx is null; Enabled instead falls back to the base control. Events live in private
 * delegate fields: public event accessors combine handlers into them, and internal Raise methods
 * invoke them.
 */
namespace AxbsFileServerSDK
{
    /// <summary>
    /// The class id in the Clsid attribute and the string passed to the base constructor name the
    /// same COM class, so keep the two identical. DesignTimeVisible lets the control be placed and
    /// selected on a form in the designer.
    /// </summary>
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{998e254b-2478-42ce-8609-fba695633180}")]
    public class AxBSFileSrvX : System.Windows.Forms.AxHost
    {

        /// <summary>
        /// Holds the control's typed interface once AttachInterfaces has cast it. It stays null
        /// until then, and also stays null if that cast failed, which is why every forwarding
        /// member checks it first.
        /// </summary>
        private bsFileServerSDK.IBSFileSrvX ocx = null;

        /// <summary>
        /// Sink object built in CreateSink with a reference back to this control, and handed to the
        /// connection point as the receiver of the control's outgoing calls.
        /// </summary>
        private AxBSFileSrvXEventMulticaster eventMulticaster;

        /// <summary>
        /// Connection returned when the sink is attached; DetachSink calls Disconnect on it. It is
        /// never assigned if CreateSink failed before or during the connection.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Each delegate field backs one public event and holds its combined handler list. It is
        /// null while no handler is subscribed, and the matching Raise method tests for exactly
        /// that.
        /// </summary>
        private IBSFileSrvXEvents_OnZipDoneEventHandler _IBSFileSrvXEvents_OnZipDoneEventMulticaster;

        private IBSFileSrvXEvents_OnUploadDoneEventHandler _IBSFileSrvXEvents_OnUploadDoneEventMulticaster;

        private IBSFileSrvXEvents_OnUnzipDoneEventHandler _IBSFileSrvXEvents_OnUnzipDoneEventMulticaster;

        private IBSFileSrvXEvents_OnStreamClosedEventHandler _IBSFileSrvXEvents_OnStreamClosedEventMulticaster;

        private IBSFileSrvXEvents_OnSignoutEventHandler _IBSFileSrvXEvents_OnSignoutEventMulticaster;

        private IBSFileSrvXEvents_OnSigninEventHandler _IBSFileSrvXEvents_OnSigninEventMulticaster;

        private IBSFileSrvXEvents_OnSearchDoneEventHandler _IBSFileSrvXEvents_OnSearchDoneEventMulticaster;

        private IBSFileSrvXEvents_OnNewClientEventHandler _IBSFileSrvXEvents_OnNewClientEventMulticaster;

        private IBSFileSrvXEvents_OnNeedZipEventHandler _IBSFileSrvXEvents_OnNeedZipEventMulticaster;

        private IBSFileSrvXEvents_OnNeedUploadEventHandler _IBSFileSrvXEvents_OnNeedUploadEventMulticaster;

        private IBSFileSrvXEvents_OnNeedUnzipEventHandler _IBSFileSrvXEvents_OnNeedUnzipEventMulticaster;

        private IBSFileSrvXEvents_OnNeedSearchEventHandler _IBSFileSrvXEvents_OnNeedSearchEventMulticaster;

        private IBSFileSrvXEvents_OnNeedRenameFolderEventHandler _IBSFileSrvXEvents_OnNeedRenameFolderEventMulticaster;

        private IBSFileSrvXEvents_OnNeedRenameFileEventHandler _IBSFileSrvXEvents_OnNeedRenameFileEventMulticaster;

        private IBSFileSrvXEvents_OnNeedPasswordEventHandler _IBSFileSrvXEvents_OnNeedPasswordEventMulticaster;

        private IBSFileSrvXEvents_OnNeedOpenStreamEventHandler _IBSFileSrvXEvents_OnNeedOpenStreamEventMulticaster;

        private IBSFileSrvXEvents_OnNeedListFolderEventHandler _IBSFileSrvXEvents_OnNeedListFolderEventMulticaster;

        private IBSFileSrvXEvents_OnNeedFileTimeEventHandler _IBSFileSrvXEvents_OnNeedFileTimeEventMulticaster;

        private IBSFileSrvXEvents_OnNeedFileSizeEventHandler _IBSFileSrvXEvents_OnNeedFileSizeEventMulticaster;

        private IBSFileSrvXEvents_OnNeedDownloadEventHandler _IBSFileSrvXEvents_OnNeedDownloadEventMulticaster;

        private IBSFileSrvXEvents_OnNeedDeleteFolderEventHandler _IBSFileSrvXEvents_OnNeedDeleteFolderEventMulticaster;

        private IBSFileSrvXEvents_OnNeedDeleteFileEventHandler _IBSFileSrvXEvents_OnNeedDeleteFileEventMulticaster;

        private IBSFileSrvXEvents_OnNeedCreateFolderEventHandler _IBSFileSrvXEvents_OnNeedCreateFolderEventMulticaster;

        private IBSFileSrvXEvents_OnListFolderDoneEventHandler _IBSFileSrvXEvents_OnListFolderDoneEventMulticaster;

        private IBSFileSrvXEvents_OnDownloadDoneEventHandler _IBSFileSrvXEvents_OnDownloadDoneEventMulticaster;

        private IBSFileSrvXEvents_OnClientDisconnectedEventHandler _IBSFileSrvXEvents_OnClientDisconnectedEventMulticaster;

        /// <summary>
        /// Passes the class id without braces to AxHost. Nothing here touches ocx, so ocx is still
        /// null when the constructor returns; only AttachInterfaces assigns it.
        /// </summary>
        public AxBSFileSrvX() : 
                base("998e254b-2478-42ce-8609-fba695633180")
        {
            // Registers AboutBox as the about-box action, so the host's about request runs the
            // same guarded method and throws if the control has not been attached.
            SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Hidden serialization keeps the designer from writing this value into form initialization
        /// code. The DispId attribute carries the control's dispatch id for the member.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(214)]
        public virtual int LastError
        {
            get
            {
                // The null guard turns a call made before the control exists, or after
                // AttachInterfaces failed, into InvalidActiveXStateException naming the member and
                // access kind, instead of a NullReferenceException.
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LastError", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LastError;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(215)]
        public virtual int ListeningPort
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ListeningPort", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ListeningPort;
            }
            set
            {
                // The setter reports PropertySet rather than PropertyGet, so the exception tells
                // which direction of access failed.
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ListeningPort", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ListeningPort = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(216)]
        public virtual bool Running
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Running", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Running;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(217)]
        public virtual int SecurityMode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecurityMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SecurityMode;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecurityMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SecurityMode = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(218)]
        public virtual string PublicKey
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PublicKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PublicKey;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PublicKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PublicKey = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(219)]
        public virtual string PrivateKey
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrivateKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrivateKey;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrivateKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PrivateKey = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(220)]
        public virtual string SecretKey
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecretKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SecretKey;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecretKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SecretKey = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(221)]
        public virtual string Fingerprints
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Fingerprints", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Fingerprints;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Fingerprints", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Fingerprints = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(222)]
        public virtual string BindIP
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BindIP", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BindIP;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BindIP", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BindIP = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(223)]
        public virtual string LocalIP
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LocalIP", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LocalIP;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(224)]
        public virtual string TransferSuffix
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferSuffix", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TransferSuffix;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TransferSuffix", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TransferSuffix = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(225)]
        public virtual bool UseCompression
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseCompression", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UseCompression;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseCompression", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.UseCompression = value;
            }
        }

        /// <summary>
        /// Browsable(false) hides the member from the Properties window, in addition to keeping it
        /// out of serialized designer code.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(226)]
        public virtual bool DoubleBuffered
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DoubleBuffered", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DoubleBuffered;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DoubleBuffered", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DoubleBuffered = value;
            }
        }

        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(227)]
        public virtual bool AlignDisabled
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AlignDisabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AlignDisabled;
            }
        }

        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(228)]
        public virtual int VisibleDockClientCount
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VisibleDockClientCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VisibleDockClientCount;
            }
        }

        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(-514)]
        public override bool Enabled
        {
            get
            {
                // PropsValid is also required, so the control is consulted only when AxHost
                // considers its property state usable; otherwise the base value is returned.
                if (((this.ocx != null) 
                            && this.PropsValid()))
                {
                    return this.ocx.Enabled;
                }
                return base.Enabled;
            }
            set
            {
                // The base value is set first so the Windows Forms state is updated even when the
                // control does not exist yet. Then the control gets the same value if it has been
                // attached.
                base.Enabled = value;
                if ((this.ocx != null))
                {
                    this.ocx.Enabled = value;
                }
            }
        }

        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(234)]
        public virtual bool CtlVisible
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Visible;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Visible = value;
            }
        }

        /// <summary>
        /// Runs the control's about box, whether invoked directly or through the delegate
        /// registered in the constructor.
        /// </summary>
        public virtual void AboutBox()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }

        /// <summary>
        /// Passes the flag to the control and returns nothing.
        /// </summary>
        public virtual void SetSubComponent(bool isSubComponent)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetSubComponent", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetSubComponent(isSubComponent);
        }

        /// <summary>
        /// Returns the control's answer unchanged; no right-to-left logic is computed here.
        /// </summary>
        public virtual bool UseRightToLeftScrollBar()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseRightToLeftScrollBar", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.UseRightToLeftScrollBar();
        }

        public virtual bool UseRightToLeftReading()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UseRightToLeftReading", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.UseRightToLeftReading();
        }

        /// <summary>
        /// Like the two methods above, this only relays the control's bool.
        /// </summary>
        public virtual bool IsRightToLeft()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsRightToLeft", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.IsRightToLeft();
        }

        /// <summary>
        /// Triggers the control's action with no arguments and no result.
        /// </summary>
        public virtual void InitiateAction()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InitiateAction", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.InitiateAction();
        }

        /// <summary>
        /// Returns the control's integer flags as is; the wrapper does not interpret the bits.
        /// </summary>
        public virtual int DrawTextBiDiModeFlagsReadingOnly()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawTextBiDiModeFlagsReadingOnly", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DrawTextBiDiModeFlagsReadingOnly();
        }

        /// <summary>
        /// The bool comes back from the control; a false result is returned, not thrown, so callers
        /// must check it.
        /// </summary>
        public virtual bool Stop()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Stop", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Stop();
        }

        /// <summary>
        /// Same contract as Stop: failure to start shows up only as a false return value.
        /// </summary>
        public virtual bool Start()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Start", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.Start();
        }

        /// <summary>
        /// Both integers are forwarded unchanged. The handle identifies a client in the same way as
        /// in the handle-taking methods below.
        /// </summary>
        public virtual void SetMoniker(int handle, int moniker)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetMoniker", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetMoniker(handle, moniker);
        }

        /// <summary>
        /// The handle is passed through without validation, so an unknown handle is handled by the
        /// control, not rejected here.
        /// </summary>
        public virtual void RemoveClient(int handle)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RemoveClient", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.RemoveClient(handle);
        }

        /// <summary>
        /// Looks up a value for the given client handle; the result string comes straight from the
        /// control.
        /// </summary>
        public virtual string GetUsername(int handle)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetUsername", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetUsername(handle);
        }

        /// <summary>
        /// Returns the integer stored for the handle, presumably the one set through SetMoniker.
        /// </summary>
        public virtual int GetMoniker(int handle)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetMoniker", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetMoniker(handle);
        }

        /// <summary>
        /// Integer port for the handle, read from the control on each call.
        /// </summary>
        public virtual int GetClientPort(int handle)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetClientPort", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetClientPort(handle);
        }

        /// <summary>
        /// Address text for the handle, read from the control on each call.
        /// </summary>
        public virtual string GetClientAddress(int handle)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetClientAddress", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetClientAddress(handle);
        }

        /// <summary>
        /// Reports the control's sign-in state for the handle; nothing is tracked in this class.
        /// </summary>
        public virtual bool ClientSignedin(int handle)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ClientSignedin", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ClientSignedin(handle);
        }

        /// <summary>
        /// Reports the control's connection state for the handle; nothing is tracked in this class.
        /// </summary>
        public virtual bool ClientConnected(int handle)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ClientConnected", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ClientConnected(handle);
        }

        /// <summary>
        /// Hands the given key text to the control and returns the string it produces.
        /// </summary>
        public virtual string TakeFingerprint(string aPublicKey)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TakeFingerprint", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.TakeFingerprint(aPublicKey);
        }

        /// <summary>
        /// The control assigns both out strings and returns a bool. When ocx is null the exception
        /// is thrown first, so the caller's variables are never assigned.
        /// </summary>
        public virtual bool GenerateKeypair(out string aPublicKey, out string aPrivateKey)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GenerateKeypair", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GenerateKeypair(out aPublicKey, out aPrivateKey);
        }

        /// <summary>
        /// Calls the control's Paint method. The Ctl prefix avoids a clash with the Paint event
        /// inherited from Control.
        /// </summary>
        public virtual void CtlPaint()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlPaint", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Paint();
        }

        /// <summary>
        /// The sink is built before the connection because the cookie constructor needs it as the
        /// receiver. Any exception in either step is discarded, leaving events unconnected with no
        /// error reported to the host.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxBSFileSrvXEventMulticaster(this);
                // Connects the sink to ocx for the IBSFileSrvXEvents interface named here. If
                // AttachInterfaces left ocx null, this step fails and the failure is swallowed by
                // the catch below.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(bsFileServerSDK.IBSFileSrvXEvents));
            }
            catch (System.Exception )
            {
            }
        }

        /// <summary>
        /// Disconnects the sink. If CreateSink never assigned cookie, the resulting exception is
        /// caught, so detaching is silent either way. The field keeps its reference after
        /// Disconnect.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception )
            {
            }
        }

        /// <summary>
        /// GetOcx returns the underlying control object and the cast fixes its interface type. If
        /// the cast fails, the exception is discarded and ocx stays null, so every guarded member
        /// then throws InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((bsFileServerSDK.IBSFileSrvX)(this.GetOcx()));
            }
            catch (System.Exception )
            {
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can fire the event. The null test skips the call
        /// when nobody has subscribed. Handlers run synchronously in subscription order on the
        /// calling thread, and an exception from one stops the rest and reaches the caller.
        /// </summary>
        internal void RaiseOnOnZipDone(object sender, IBSFileSrvXEvents_OnZipDoneEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnZipDoneEventMulticaster != null))
            {
                // sender and the event object are passed on unchanged, so every handler sees the
                // same instance and any change one handler makes to it is visible to the next.
                this._IBSFileSrvXEvents_OnZipDoneEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnUploadDone(object sender, IBSFileSrvXEvents_OnUploadDoneEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnUploadDoneEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnUploadDoneEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnUnzipDone(object sender, IBSFileSrvXEvents_OnUnzipDoneEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnUnzipDoneEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnUnzipDoneEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnStreamClosed(object sender, IBSFileSrvXEvents_OnStreamClosedEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnStreamClosedEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnStreamClosedEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnSignout(object sender, IBSFileSrvXEvents_OnSignoutEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnSignoutEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnSignoutEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnSignin(object sender, IBSFileSrvXEvents_OnSigninEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnSigninEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnSigninEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnSearchDone(object sender, IBSFileSrvXEvents_OnSearchDoneEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnSearchDoneEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnSearchDoneEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNewClient(object sender, IBSFileSrvXEvents_OnNewClientEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNewClientEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNewClientEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedZip(object sender, IBSFileSrvXEvents_OnNeedZipEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedZipEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedZipEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedUpload(object sender, IBSFileSrvXEvents_OnNeedUploadEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedUploadEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedUploadEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedUnzip(object sender, IBSFileSrvXEvents_OnNeedUnzipEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedUnzipEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedUnzipEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedSearch(object sender, IBSFileSrvXEvents_OnNeedSearchEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedSearchEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedSearchEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedRenameFolder(object sender, IBSFileSrvXEvents_OnNeedRenameFolderEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedRenameFolderEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedRenameFolderEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedRenameFile(object sender, IBSFileSrvXEvents_OnNeedRenameFileEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedRenameFileEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedRenameFileEventMulticaster(sender, e);
            }
        }

        /// <summary>
        /// Each Raise method from here on follows the same pattern: it passes sender and the event
        /// object to all subscribed handlers and does nothing while the field is null.
        /// </summary>
        internal void RaiseOnOnNeedPassword(object sender, IBSFileSrvXEvents_OnNeedPasswordEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedPasswordEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedPasswordEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedOpenStream(object sender, IBSFileSrvXEvents_OnNeedOpenStreamEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedOpenStreamEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedOpenStreamEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedListFolder(object sender, IBSFileSrvXEvents_OnNeedListFolderEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedListFolderEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedListFolderEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedFileTime(object sender, IBSFileSrvXEvents_OnNeedFileTimeEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedFileTimeEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedFileTimeEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedFileSize(object sender, IBSFileSrvXEvents_OnNeedFileSizeEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedFileSizeEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedFileSizeEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedDownload(object sender, IBSFileSrvXEvents_OnNeedDownloadEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedDownloadEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedDownloadEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedDeleteFolder(object sender, IBSFileSrvXEvents_OnNeedDeleteFolderEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedDeleteFolderEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedDeleteFolderEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedDeleteFile(object sender, IBSFileSrvXEvents_OnNeedDeleteFileEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedDeleteFileEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedDeleteFileEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnNeedCreateFolder(object sender, IBSFileSrvXEvents_OnNeedCreateFolderEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnNeedCreateFolderEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnNeedCreateFolderEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnListFolderDone(object sender, IBSFileSrvXEvents_OnListFolderDoneEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnListFolderDoneEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnListFolderDoneEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnDownloadDone(object sender, IBSFileSrvXEvents_OnDownloadDoneEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnDownloadDoneEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnDownloadDoneEventMulticaster(sender, e);
            }
        }

        internal void RaiseOnOnClientDisconnected(object sender, IBSFileSrvXEvents_OnClientDisconnectedEvent e)
        {
            if ((this._IBSFileSrvXEvents_OnClientDisconnectedEventMulticaster != null))
            {
                this._IBSFileSrvXEvents_OnClientDisconnectedEventMulticaster(sender, e);
            }
        }

        /// <summary>
        /// Subscribing only combines delegates in the backing field and never touches ocx, so
        /// handlers can be added before the control exists. Adding the same handler twice makes it
        /// run twice.
        /// </summary>
        public event IBSFileSrvXEvents_OnZipDoneEventHandler OnZipDone
        {
            add
            {
                this._IBSFileSrvXEvents_OnZipDoneEventMulticaster += value;
            }
            remove
            {
                // Removing a handler that was never added leaves the list unchanged. Removing the
                // last one sets the field back to null.
                this._IBSFileSrvXEvents_OnZipDoneEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnUploadDoneEventHandler OnUploadDone
        {
            add
            {
                this._IBSFileSrvXEvents_OnUploadDoneEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnUploadDoneEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnUnzipDoneEventHandler OnUnzipDone
        {
            add
            {
                this._IBSFileSrvXEvents_OnUnzipDoneEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnUnzipDoneEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnStreamClosedEventHandler OnStreamClosed
        {
            add
            {
                this._IBSFileSrvXEvents_OnStreamClosedEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnStreamClosedEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnSignoutEventHandler OnSignout
        {
            add
            {
                this._IBSFileSrvXEvents_OnSignoutEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnSignoutEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnSigninEventHandler OnSignin
        {
            add
            {
                this._IBSFileSrvXEvents_OnSigninEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnSigninEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnSearchDoneEventHandler OnSearchDone
        {
            add
            {
                this._IBSFileSrvXEvents_OnSearchDoneEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnSearchDoneEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNewClientEventHandler OnNewClient
        {
            add
            {
                this._IBSFileSrvXEvents_OnNewClientEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNewClientEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedZipEventHandler OnNeedZip
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedZipEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedZipEventMulticaster -= value;
            }
        }

        /// <summary>
        /// Handlers for this and the other events take effect on the next Raise call; a handler
        /// removed during a raise still runs for that raise, because delegate lists do not change
        /// after they are combined.
        /// </summary>
        public event IBSFileSrvXEvents_OnNeedUploadEventHandler OnNeedUpload
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedUploadEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedUploadEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedUnzipEventHandler OnNeedUnzip
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedUnzipEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedUnzipEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedSearchEventHandler OnNeedSearch
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedSearchEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedSearchEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedRenameFolderEventHandler OnNeedRenameFolder
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedRenameFolderEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedRenameFolderEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedRenameFileEventHandler OnNeedRenameFile
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedRenameFileEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedRenameFileEventMulticaster -= value;
            }
        }

        /// <summary>
        /// Same add and remove behaviour as the events above; the event object is whatever the
        /// matching Raise method receives.
        /// </summary>
        public event IBSFileSrvXEvents_OnNeedPasswordEventHandler OnNeedPassword
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedPasswordEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedPasswordEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedOpenStreamEventHandler OnNeedOpenStream
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedOpenStreamEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedOpenStreamEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedListFolderEventHandler OnNeedListFolder
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedListFolderEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedListFolderEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedFileTimeEventHandler OnNeedFileTime
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedFileTimeEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedFileTimeEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedFileSizeEventHandler OnNeedFileSize
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedFileSizeEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedFileSizeEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedDownloadEventHandler OnNeedDownload
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedDownloadEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedDownloadEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedDeleteFolderEventHandler OnNeedDeleteFolder
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedDeleteFolderEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedDeleteFolderEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedDeleteFileEventHandler OnNeedDeleteFile
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedDeleteFileEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedDeleteFileEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnNeedCreateFolderEventHandler OnNeedCreateFolder
        {
            add
            {
                this._IBSFileSrvXEvents_OnNeedCreateFolderEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnNeedCreateFolderEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnListFolderDoneEventHandler OnListFolderDone
        {
            add
            {
                this._IBSFileSrvXEvents_OnListFolderDoneEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnListFolderDoneEventMulticaster -= value;
            }
        }

        public event IBSFileSrvXEvents_OnDownloadDoneEventHandler OnDownloadDone
        {
            add
            {
                this._IBSFileSrvXEvents_OnDownloadDoneEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnDownloadDoneEventMulticaster -= value;
            }
        }

        /// <summary>
        /// The last of the events. Its backing field is written only by these accessors and read
        /// only by RaiseOnOnClientDisconnected.
        /// </summary>
        public event IBSFileSrvXEvents_OnClientDisconnectedEventHandler OnClientDisconnected
        {
            add
            {
                this._IBSFileSrvXEvents_OnClientDisconnectedEventMulticaster += value;
            }
            remove
            {
                this._IBSFileSrvXEvents_OnClientDisconnectedEventMulticaster -= value;
            }
        }
    }
}
