namespace bsFileServerSDK {
    using System;
    
    
    /// <summary>
    ///SinkHelper class which provides Connect/Disconnect methods to sink events from the COM object.
    ///</summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IBSFileSrvXEvents_SinkHelper : IBSFileSrvXEvents {
        
        /// <summary>
        ///Delegate for Event OnNewClient
        ///</summary>
        public IBSFileSrvXEvents_OnNewClientEventHandler m_OnNewClientDelegate;

        /// <summary>
        ///Delegate for Event OnClientDisconnected
        ///</summary>
        public IBSFileSrvXEvents_OnClientDisconnectedEventHandler m_OnClientDisconnectedDelegate;

        /// <summary>
        ///Delegate for Event OnSignin
        ///</summary>
        public IBSFileSrvXEvents_OnSigninEventHandler m_OnSigninDelegate;

        /// <summary>
        ///Delegate for Event OnSignout
        ///</summary>
        public IBSFileSrvXEvents_OnSignoutEventHandler m_OnSignoutDelegate;

        /// <summary>
        ///Delegate for Event OnNeedPassword
        ///</summary>
        public IBSFileSrvXEvents_OnNeedPasswordEventHandler m_OnNeedPasswordDelegate;

        /// <summary>
        ///Delegate for Event OnNeedListFolder
        ///</summary>
        public IBSFileSrvXEvents_OnNeedListFolderEventHandler m_OnNeedListFolderDelegate;

        /// <summary>
        ///Delegate for Event OnNeedCreateFolder
        ///</summary>
        public IBSFileSrvXEvents_OnNeedCreateFolderEventHandler m_OnNeedCreateFolderDelegate;

        /// <summary>
        ///Delegate for Event OnNeedDeleteFolder
        ///</summary>
        public IBSFileSrvXEvents_OnNeedDeleteFolderEventHandler m_OnNeedDeleteFolderDelegate;

        /// <summary>
        ///Delegate for Event OnNeedSearch
        ///</summary>
        public IBSFileSrvXEvents_OnNeedSearchEventHandler m_OnNeedSearchDelegate;

        /// <summary>
        ///Delegate for Event OnNeedDeleteFile
        ///</summary>
        public IBSFileSrvXEvents_OnNeedDeleteFileEventHandler m_OnNeedDeleteFileDelegate;

        /// <summary>
        ///Delegate for Event OnNeedDownload
        ///</summary>
        public IBSFileSrvXEvents_OnNeedDownloadEventHandler m_OnNeedDownloadDelegate;

        /// <summary>
        ///Delegate for Event OnNeedUpload
        ///</summary>
        public IBSFileSrvXEvents_OnNeedUploadEventHandler m_OnNeedUploadDelegate;

        /// <summary>
        ///Delegate for Event OnNeedFileSize
        ///</summary>
        public IBSFileSrvXEvents_OnNeedFileSizeEventHandler m_OnNeedFileSizeDelegate;

        /// <summary>
        ///Delegate for Event OnNeedFileTime
        ///</summary>
        public IBSFileSrvXEvents_OnNeedFileTimeEventHandler m_OnNeedFileTimeDelegate;

        /// <summary>
        ///Delegate for Event OnNeedOpenStream
        ///</summary>
        public IBSFileSrvXEvents_OnNeedOpenStreamEventHandler m_OnNeedOpenStreamDelegate;

        /// <summary>
        ///Delegate for Event OnNeedRenameFolder
        ///</summary>
        public IBSFileSrvXEvents_OnNeedRenameFolderEventHandler m_OnNeedRenameFolderDelegate;

        /// <summary>
        ///Delegate for Event OnNeedRenameFile
        ///</summary>
        public IBSFileSrvXEvents_OnNeedRenameFileEventHandler m_OnNeedRenameFileDelegate;

        /// <summary>
        ///Delegate for Event OnNeedZip
        ///</summary>
        public IBSFileSrvXEvents_OnNeedZipEventHandler m_OnNeedZipDelegate;

        /// <summary>
        ///Delegate for Event OnNeedUnzip
        ///</summary>
        public IBSFileSrvXEvents_OnNeedUnzipEventHandler m_OnNeedUnzipDelegate;

        /// <summary>
        ///Delegate for Event OnListFolderDone
        ///</summary>
        public IBSFileSrvXEvents_OnListFolderDoneEventHandler m_OnListFolderDoneDelegate;

        /// <summary>
        ///Delegate for Event OnDownloadDone
        ///</summary>
        public IBSFileSrvXEvents_OnDownloadDoneEventHandler m_OnDownloadDoneDelegate;

        /// <summary>
        ///Delegate for Event OnUploadDone
        ///</summary>
        public IBSFileSrvXEvents_OnUploadDoneEventHandler m_OnUploadDoneDelegate;

        /// <summary>
        ///Delegate for Event OnSearchDone
        ///</summary>
        public IBSFileSrvXEvents_OnSearchDoneEventHandler m_OnSearchDoneDelegate;

        /// <summary>
        ///Delegate for Event OnZipDone
        ///</summary>
        public IBSFileSrvXEvents_OnZipDoneEventHandler m_OnZipDoneDelegate;

        /// <summary>
        ///Delegate for Event OnUnzipDone
        ///</summary>
        public IBSFileSrvXEvents_OnUnzipDoneEventHandler m_OnUnzipDoneDelegate;

        /// <summary>
        ///Delegate for Event OnStreamClosed
        ///</summary>
        public IBSFileSrvXEvents_OnStreamClosedEventHandler m_OnStreamClosedDelegate;

        /// <summary>
        ///Signals at which cookie corresponds this sink
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///Invokes method:  OnNewClient
        ///</summary>
        public void OnNewClient(int a) {
            if ((this.m_OnNewClientDelegate != null)) {
                this.m_OnNewClientDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnClientDisconnected
        ///</summary>
        public void OnClientDisconnected(int a) {
            if ((this.m_OnClientDisconnectedDelegate != null)) {
                this.m_OnClientDisconnectedDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnSignin
        ///</summary>
        public void OnSignin(int a) {
            if ((this.m_OnSigninDelegate != null)) {
                this.m_OnSigninDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnSignout
        ///</summary>
        public void OnSignout(int a) {
            if ((this.m_OnSignoutDelegate != null)) {
                this.m_OnSignoutDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedPassword
        ///</summary>
        public void OnNeedPassword(int a, string b, ref string c) {
            if ((this.m_OnNeedPasswordDelegate != null)) {
                this.m_OnNeedPasswordDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedListFolder
        ///</summary>
        public void OnNeedListFolder(int a, string b, ref string c) {
            if ((this.m_OnNeedListFolderDelegate != null)) {
                this.m_OnNeedListFolderDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedCreateFolder
        ///</summary>
        public void OnNeedCreateFolder(int a, string b, ref string c) {
            if ((this.m_OnNeedCreateFolderDelegate != null)) {
                this.m_OnNeedCreateFolderDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedDeleteFolder
        ///</summary>
        public void OnNeedDeleteFolder(int a, string b, ref string c) {
            if ((this.m_OnNeedDeleteFolderDelegate != null)) {
                this.m_OnNeedDeleteFolderDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedSearch
        ///</summary>
        public void OnNeedSearch(int a, string b, ref string c) {
            if ((this.m_OnNeedSearchDelegate != null)) {
                this.m_OnNeedSearchDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedDeleteFile
        ///</summary>
        public void OnNeedDeleteFile(int a, string b, ref string c) {
            if ((this.m_OnNeedDeleteFileDelegate != null)) {
                this.m_OnNeedDeleteFileDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedDownload
        ///</summary>
        public void OnNeedDownload(int a, string b, ref string c) {
            if ((this.m_OnNeedDownloadDelegate != null)) {
                this.m_OnNeedDownloadDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedUpload
        ///</summary>
        public void OnNeedUpload(int a, string b, ref string c) {
            if ((this.m_OnNeedUploadDelegate != null)) {
                this.m_OnNeedUploadDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedFileSize
        ///</summary>
        public void OnNeedFileSize(int a, string b, ref string c) {
            if ((this.m_OnNeedFileSizeDelegate != null)) {
                this.m_OnNeedFileSizeDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedFileTime
        ///</summary>
        public void OnNeedFileTime(int a, string b, ref string c) {
            if ((this.m_OnNeedFileTimeDelegate != null)) {
                this.m_OnNeedFileTimeDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedOpenStream
        ///</summary>
        public void OnNeedOpenStream(int a, string b, ref string c) {
            if ((this.m_OnNeedOpenStreamDelegate != null)) {
                this.m_OnNeedOpenStreamDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedRenameFolder
        ///</summary>
        public void OnNeedRenameFolder(int a, string b, string c, ref string d, ref string e) {
            if ((this.m_OnNeedRenameFolderDelegate != null)) {
                this.m_OnNeedRenameFolderDelegate(a, b, c, ref d, ref e);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedRenameFile
        ///</summary>
        public void OnNeedRenameFile(int a, string b, string c, ref string d, ref string e) {
            if ((this.m_OnNeedRenameFileDelegate != null)) {
                this.m_OnNeedRenameFileDelegate(a, b, c, ref d, ref e);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedZip
        ///</summary>
        public void OnNeedZip(int a, string b, ref string c) {
            if ((this.m_OnNeedZipDelegate != null)) {
                this.m_OnNeedZipDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnNeedUnzip
        ///</summary>
        public void OnNeedUnzip(int a, string b, ref string c) {
            if ((this.m_OnNeedUnzipDelegate != null)) {
                this.m_OnNeedUnzipDelegate(a, b, ref c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnListFolderDone
        ///</summary>
        public void OnListFolderDone(int a, int b) {
            if ((this.m_OnListFolderDoneDelegate != null)) {
                this.m_OnListFolderDoneDelegate(a, b);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnDownloadDone
        ///</summary>
        public void OnDownloadDone(int a, int b) {
            if ((this.m_OnDownloadDoneDelegate != null)) {
                this.m_OnDownloadDoneDelegate(a, b);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnUploadDone
        ///</summary>
        public void OnUploadDone(int a, int b) {
            if ((this.m_OnUploadDoneDelegate != null)) {
                this.m_OnUploadDoneDelegate(a, b);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnSearchDone
        ///</summary>
        public void OnSearchDone(int a, int b) {
            if ((this.m_OnSearchDoneDelegate != null)) {
                this.m_OnSearchDoneDelegate(a, b);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnZipDone
        ///</summary>
        public void OnZipDone(int a, int b) {
            if ((this.m_OnZipDoneDelegate != null)) {
                this.m_OnZipDoneDelegate(a, b);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnUnzipDone
        ///</summary>
        public void OnUnzipDone(int a, int b) {
            if ((this.m_OnUnzipDoneDelegate != null)) {
                this.m_OnUnzipDoneDelegate(a, b);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnStreamClosed
        ///</summary>
        public void OnStreamClosed(int a, int b) {
            if ((this.m_OnStreamClosedDelegate != null)) {
                this.m_OnStreamClosedDelegate(a, b);
            }
            else {
                return;
            }
        }
        
        /// <internalonly/>
        internal IBSFileSrvXEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_OnNewClientDelegate = null;
            this.m_OnClientDisconnectedDelegate = null;
            this.m_OnSigninDelegate = null;
            this.m_OnSignoutDelegate = null;
            this.m_OnNeedPasswordDelegate = null;
            this.m_OnNeedListFolderDelegate = null;
            this.m_OnNeedCreateFolderDelegate = null;
            this.m_OnNeedDeleteFolderDelegate = null;
            this.m_OnNeedSearchDelegate = null;
            this.m_OnNeedDeleteFileDelegate = null;
            this.m_OnNeedDownloadDelegate = null;
            this.m_OnNeedUploadDelegate = null;
            this.m_OnNeedFileSizeDelegate = null;
            this.m_OnNeedFileTimeDelegate = null;
            this.m_OnNeedOpenStreamDelegate = null;
            this.m_OnNeedRenameFolderDelegate = null;
            this.m_OnNeedRenameFileDelegate = null;
            this.m_OnNeedZipDelegate = null;
            this.m_OnNeedUnzipDelegate = null;
            this.m_OnListFolderDoneDelegate = null;
            this.m_OnDownloadDoneDelegate = null;
            this.m_OnUploadDoneDelegate = null;
            this.m_OnSearchDoneDelegate = null;
            this.m_OnZipDoneDelegate = null;
            this.m_OnUnzipDoneDelegate = null;
            this.m_OnStreamClosedDelegate = null;
        }
    }
}
