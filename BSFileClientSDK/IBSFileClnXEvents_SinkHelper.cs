namespace BSFileClientSDK {
    using System;
    
    
    /// <summary>
    ///SinkHelper class which provides Connect/Disconnect methods to sink events from the COM object.
    ///</summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IBSFileClnXEvents_SinkHelper : IBSFileClnXEvents {
        
        /// <summary>
        ///Delegate for Event OnZipProgress
        ///</summary>
        public IBSFileClnXEvents_OnZipProgressEventHandler m_OnZipProgressDelegate;

        /// <summary>
        ///Delegate for Event OnZipDone
        ///</summary>
        public IBSFileClnXEvents_OnZipDoneEventHandler m_OnZipDoneDelegate;

        /// <summary>
        ///Delegate for Event OnWriteStreamDone
        ///</summary>
        public IBSFileClnXEvents_OnWriteStreamDoneEventHandler m_OnWriteStreamDoneDelegate;

        /// <summary>
        ///Delegate for Event OnUploadProgress
        ///</summary>
        public IBSFileClnXEvents_OnUploadProgressEventHandler m_OnUploadProgressDelegate;

        /// <summary>
        ///Delegate for Event OnUploadDone
        ///</summary>
        public IBSFileClnXEvents_OnUploadDoneEventHandler m_OnUploadDoneDelegate;

        /// <summary>
        ///Delegate for Event OnUnzipProgress
        ///</summary>
        public IBSFileClnXEvents_OnUnzipProgressEventHandler m_OnUnzipProgressDelegate;

        /// <summary>
        ///Delegate for Event OnUnzipDone
        ///</summary>
        public IBSFileClnXEvents_OnUnzipDoneEventHandler m_OnUnzipDoneDelegate;

        /// <summary>
        ///Delegate for Event OnSeekStreamDone
        ///</summary>
        public IBSFileClnXEvents_OnSeekStreamDoneEventHandler m_OnSeekStreamDoneDelegate;

        /// <summary>
        ///Delegate for Event OnStreamPositionDone
        ///</summary>
        public IBSFileClnXEvents_OnStreamPositionDoneEventHandler m_OnStreamPositionDoneDelegate;

        /// <summary>
        ///Delegate for Event OnStreamSizeDone
        ///</summary>
        public IBSFileClnXEvents_OnStreamSizeDoneEventHandler m_OnStreamSizeDoneDelegate;

        /// <summary>
        ///Delegate for Event OnSearchProgress
        ///</summary>
        public IBSFileClnXEvents_OnSearchProgressEventHandler m_OnSearchProgressDelegate;

        /// <summary>
        ///Delegate for Event OnSearchDone
        ///</summary>
        public IBSFileClnXEvents_OnSearchDoneEventHandler m_OnSearchDoneDelegate;

        /// <summary>
        ///Delegate for Event OnSignoutDone
        ///</summary>
        public IBSFileClnXEvents_OnSignoutDoneEventHandler m_OnSignoutDoneDelegate;

        /// <summary>
        ///Delegate for Event OnSigninDone
        ///</summary>
        public IBSFileClnXEvents_OnSigninDoneEventHandler m_OnSigninDoneDelegate;

        /// <summary>
        ///Delegate for Event OnRenameFolderDone
        ///</summary>
        public IBSFileClnXEvents_OnRenameFolderDoneEventHandler m_OnRenameFolderDoneDelegate;

        /// <summary>
        ///Delegate for Event OnRenameFileDone
        ///</summary>
        public IBSFileClnXEvents_OnRenameFileDoneEventHandler m_OnRenameFileDoneDelegate;

        /// <summary>
        ///Delegate for Event OnReadStreamDone
        ///</summary>
        public IBSFileClnXEvents_OnReadStreamDoneEventHandler m_OnReadStreamDoneDelegate;

        /// <summary>
        ///Delegate for Event OnOpenStreamDone
        ///</summary>
        public IBSFileClnXEvents_OnOpenStreamDoneEventHandler m_OnOpenStreamDoneDelegate;

        /// <summary>
        ///Delegate for Event OnListFolderDone
        ///</summary>
        public IBSFileClnXEvents_OnListFolderDoneEventHandler m_OnListFolderDoneDelegate;

        /// <summary>
        ///Delegate for Event OnHaveListItem
        ///</summary>
        public IBSFileClnXEvents_OnHaveListItemEventHandler m_OnHaveListItemDelegate;

        /// <summary>
        ///Delegate for Event OnHaveFindFile
        ///</summary>
        public IBSFileClnXEvents_OnHaveFindFileEventHandler m_OnHaveFindFileDelegate;

        /// <summary>
        ///Delegate for Event OnFileTimeDone
        ///</summary>
        public IBSFileClnXEvents_OnFileTimeDoneEventHandler m_OnFileTimeDoneDelegate;

        /// <summary>
        ///Delegate for Event OnFileSizeDone
        ///</summary>
        public IBSFileClnXEvents_OnFileSizeDoneEventHandler m_OnFileSizeDoneDelegate;

        /// <summary>
        ///Delegate for Event OnDownloadProgress
        ///</summary>
        public IBSFileClnXEvents_OnDownloadProgressEventHandler m_OnDownloadProgressDelegate;

        /// <summary>
        ///Delegate for Event OnDownloadDone
        ///</summary>
        public IBSFileClnXEvents_OnDownloadDoneEventHandler m_OnDownloadDoneDelegate;

        /// <summary>
        ///Delegate for Event OnDisconnected
        ///</summary>
        public IBSFileClnXEvents_OnDisconnectedEventHandler m_OnDisconnectedDelegate;

        /// <summary>
        ///Delegate for Event OnDeleteFolderDone
        ///</summary>
        public IBSFileClnXEvents_OnDeleteFolderDoneEventHandler m_OnDeleteFolderDoneDelegate;

        /// <summary>
        ///Delegate for Event OnDeleteFileDone
        ///</summary>
        public IBSFileClnXEvents_OnDeleteFileDoneEventHandler m_OnDeleteFileDoneDelegate;

        /// <summary>
        ///Delegate for Event OnCreateFolderDone
        ///</summary>
        public IBSFileClnXEvents_OnCreateFolderDoneEventHandler m_OnCreateFolderDoneDelegate;

        /// <summary>
        ///Delegate for Event OnConnected
        ///</summary>
        public IBSFileClnXEvents_OnConnectedEventHandler m_OnConnectedDelegate;

        /// <summary>
        ///Delegate for Event OnCloseStreamDone
        ///</summary>
        public IBSFileClnXEvents_OnCloseStreamDoneEventHandler m_OnCloseStreamDoneDelegate;

        /// <summary>
        ///Delegate for Event OnClosed
        ///</summary>
        public IBSFileClnXEvents_OnClosedEventHandler m_OnClosedDelegate;

        /// <summary>
        ///Signals at which cookie corresponds this sink
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///Invokes method:  OnZipProgress
        ///</summary>
        public void OnZipProgress(int a, int b, int c, int d, int e, int f) {
            // This null check is the whole dispatch rule for the sink: a notification reaches .NET
            // code only while a handler is stored in the matching field. Clearing the field
            // detaches the handler without touching the connection itself.
            if ((this.m_OnZipProgressDelegate != null)) {
                // All six integers are passed through in their original order with no conversion
                // or checking, so the handler sees exactly what the component reported, negative
                // or zero values included.
                this.m_OnZipProgressDelegate(a, b, c, d, e, f);
            }
            else {
                // With no handler attached the notification is ignored and the call returns
                // normally, so the component sees no error for an event nobody listens to.
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnZipDone
        ///</summary>
        public void OnZipDone(int a) {
            // Completion events pass a single integer through unchanged. Any meaning it has, such
            // as a status or result code, is left to the handler.
            if ((this.m_OnZipDoneDelegate != null)) {
                this.m_OnZipDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnWriteStreamDone
        ///</summary>
        public void OnWriteStreamDone(int a) {
            if ((this.m_OnWriteStreamDoneDelegate != null)) {
                this.m_OnWriteStreamDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnUploadProgress
        ///</summary>
        public void OnUploadProgress(int a, int b, int c, int d) {
            // Upload progress forwards four integers unchanged; how they split into counts or
            // totals is left to the handler.
            if ((this.m_OnUploadProgressDelegate != null)) {
                this.m_OnUploadProgressDelegate(a, b, c, d);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnUploadDone
        ///</summary>
        public void OnUploadDone(int a) {
            if ((this.m_OnUploadDoneDelegate != null)) {
                this.m_OnUploadDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnUnzipProgress
        ///</summary>
        public void OnUnzipProgress(int a, int b, int c, int d, int e, int f) {
            // Unzip progress has the same six-integer shape as zip progress, and the values are
            // forwarded in the same order.
            if ((this.m_OnUnzipProgressDelegate != null)) {
                this.m_OnUnzipProgressDelegate(a, b, c, d, e, f);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnUnzipDone
        ///</summary>
        public void OnUnzipDone(int a) {
            if ((this.m_OnUnzipDoneDelegate != null)) {
                this.m_OnUnzipDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnSeekStreamDone
        ///</summary>
        public void OnSeekStreamDone(int a) {
            if ((this.m_OnSeekStreamDoneDelegate != null)) {
                this.m_OnSeekStreamDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnStreamPositionDone
        ///</summary>
        public void OnStreamPositionDone(int a, int b, int c) {
            // The three integers reach the handler as given. If they carry a wider value in parts,
            // the handler is the one that joins them, because nothing here combines them.
            if ((this.m_OnStreamPositionDoneDelegate != null)) {
                this.m_OnStreamPositionDoneDelegate(a, b, c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnStreamSizeDone
        ///</summary>
        public void OnStreamSizeDone(int a, int b, int c) {
            // Stream size, like stream position, is reported as three separate integers and
            // forwarded without being combined.
            if ((this.m_OnStreamSizeDoneDelegate != null)) {
                this.m_OnStreamSizeDoneDelegate(a, b, c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnSearchProgress
        ///</summary>
        public void OnSearchProgress(int a) {
            // Search progress may be raised many times for one search, and each call runs the
            // handler on the spot, in the order the calls arrive.
            if ((this.m_OnSearchProgressDelegate != null)) {
                this.m_OnSearchProgressDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnSearchDone
        ///</summary>
        public void OnSearchDone(int a) {
            if ((this.m_OnSearchDoneDelegate != null)) {
                this.m_OnSearchDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnSignoutDone
        ///</summary>
        public void OnSignoutDone(int a) {
            if ((this.m_OnSignoutDoneDelegate != null)) {
                this.m_OnSignoutDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnSigninDone
        ///</summary>
        public void OnSigninDone(int a) {
            if ((this.m_OnSigninDoneDelegate != null)) {
                this.m_OnSigninDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnRenameFolderDone
        ///</summary>
        public void OnRenameFolderDone(int a) {
            if ((this.m_OnRenameFolderDoneDelegate != null)) {
                this.m_OnRenameFolderDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnRenameFileDone
        ///</summary>
        public void OnRenameFileDone(int a) {
            if ((this.m_OnRenameFileDoneDelegate != null)) {
                this.m_OnRenameFileDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnReadStreamDone
        ///</summary>
        public void OnReadStreamDone(int a, ref object b) {
            // The second argument is passed by reference, so any value the handler assigns to it
            // is copied back to this method's parameter and travels back out to the caller of the
            // sink. With no handler attached, the argument goes back exactly as it came in.
            if ((this.m_OnReadStreamDoneDelegate != null)) {
                // The handler must take the object by reference too. It may read what the
                // component delivered, replace it, or leave it as it is.
                this.m_OnReadStreamDoneDelegate(a, ref b);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnOpenStreamDone
        ///</summary>
        public void OnOpenStreamDone(int a) {
            if ((this.m_OnOpenStreamDoneDelegate != null)) {
                this.m_OnOpenStreamDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnListFolderDone
        ///</summary>
        public void OnListFolderDone(int a) {
            // The folder listing reports its items through OnHaveListItem, and this method handles
            // only the completion event that follows them.
            if ((this.m_OnListFolderDoneDelegate != null)) {
                this.m_OnListFolderDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnHaveListItem
        ///</summary>
        public void OnHaveListItem(string a, bool b, int c, int d, int e, int f) {
            // The string and the flag are passed on as received, a null string included, since no
            // argument is checked before the handler runs.
            if ((this.m_OnHaveListItemDelegate != null)) {
                this.m_OnHaveListItemDelegate(a, b, c, d, e, f);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnHaveFindFile
        ///</summary>
        public void OnHaveFindFile(string a, int b, int c, int d, int e) {
            // Each file found during a search arrives as its own call, and each call is forwarded
            // on its own, so a handler attached partway through a search sees only the later
            // files.
            if ((this.m_OnHaveFindFileDelegate != null)) {
                this.m_OnHaveFindFileDelegate(a, b, c, d, e);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnFileTimeDone
        ///</summary>
        public void OnFileTimeDone(int a, int b, int c) {
            // The file time arrives as three integers and is handed on unchanged; no date
            // conversion happens here.
            if ((this.m_OnFileTimeDoneDelegate != null)) {
                this.m_OnFileTimeDoneDelegate(a, b, c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnFileSizeDone
        ///</summary>
        public void OnFileSizeDone(int a, int b, int c) {
            // File size follows the same three-integer pattern as file time and is forwarded as it
            // comes.
            if ((this.m_OnFileSizeDoneDelegate != null)) {
                this.m_OnFileSizeDoneDelegate(a, b, c);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnDownloadProgress
        ///</summary>
        public void OnDownloadProgress(int a, int b, int c, int d) {
            // Download progress mirrors upload progress, with four integers forwarded unchanged.
            if ((this.m_OnDownloadProgressDelegate != null)) {
                this.m_OnDownloadProgressDelegate(a, b, c, d);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnDownloadDone
        ///</summary>
        public void OnDownloadDone(int a) {
            if ((this.m_OnDownloadDoneDelegate != null)) {
                this.m_OnDownloadDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnDisconnected
        ///</summary>
        public void OnDisconnected() {
            // The connection notifications carry no arguments, so the handler learns only that the
            // event took place.
            if ((this.m_OnDisconnectedDelegate != null)) {
                this.m_OnDisconnectedDelegate();
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnDeleteFolderDone
        ///</summary>
        public void OnDeleteFolderDone(int a) {
            if ((this.m_OnDeleteFolderDoneDelegate != null)) {
                this.m_OnDeleteFolderDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnDeleteFileDone
        ///</summary>
        public void OnDeleteFileDone(int a) {
            if ((this.m_OnDeleteFileDoneDelegate != null)) {
                this.m_OnDeleteFileDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnCreateFolderDone
        ///</summary>
        public void OnCreateFolderDone(int a) {
            if ((this.m_OnCreateFolderDoneDelegate != null)) {
                this.m_OnCreateFolderDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnConnected
        ///</summary>
        public void OnConnected() {
            // The connected notification is handled like the disconnected one: it is forwarded
            // only if a handler is set, and dropped otherwise.
            if ((this.m_OnConnectedDelegate != null)) {
                this.m_OnConnectedDelegate();
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnCloseStreamDone
        ///</summary>
        public void OnCloseStreamDone(int a) {
            if ((this.m_OnCloseStreamDoneDelegate != null)) {
                this.m_OnCloseStreamDoneDelegate(a);
            }
            else {
                return;
            }
        }
        
        /// <summary>
        ///Invokes method:  OnClosed
        ///</summary>
        public void OnClosed() {
            // The closed notification carries no data and follows the same attach-or-ignore rule
            // as every other event.
            if ((this.m_OnClosedDelegate != null)) {
                this.m_OnClosedDelegate();
            }
            else {
                return;
            }
        }

        /// <internalonly/>
        internal IBSFileClnXEvents_SinkHelper() {
            // The cookie starts at zero, which marks this sink as not yet tied to any advise
            // connection. Whatever code advises the sink is expected to store the cookie it gets
            // back here, so that the same value can later be used to end the connection.
            this.m_dwCookie = 0;
            // Every handler starts out unset, so a notification that arrives before a handler is
            // attached falls into the else branch of its method and is dropped rather than raising
            // an exception. Fields would default to null anyway; the explicit assignments keep all
            // the handlers listed in one place.
            this.m_OnZipProgressDelegate = null;
            this.m_OnZipDoneDelegate = null;
            this.m_OnWriteStreamDoneDelegate = null;
            this.m_OnUploadProgressDelegate = null;
            this.m_OnUploadDoneDelegate = null;
            this.m_OnUnzipProgressDelegate = null;
            this.m_OnUnzipDoneDelegate = null;
            this.m_OnSeekStreamDoneDelegate = null;
            this.m_OnStreamPositionDoneDelegate = null;
            this.m_OnStreamSizeDoneDelegate = null;
            this.m_OnSearchProgressDelegate = null;
            this.m_OnSearchDoneDelegate = null;
            this.m_OnSignoutDoneDelegate = null;
            this.m_OnSigninDoneDelegate = null;
            this.m_OnRenameFolderDoneDelegate = null;
            this.m_OnRenameFileDoneDelegate = null;
            this.m_OnReadStreamDoneDelegate = null;
            this.m_OnOpenStreamDoneDelegate = null;
            this.m_OnListFolderDoneDelegate = null;
            this.m_OnHaveListItemDelegate = null;
            this.m_OnHaveFindFileDelegate = null;
            this.m_OnFileTimeDoneDelegate = null;
            this.m_OnFileSizeDoneDelegate = null;
            this.m_OnDownloadProgressDelegate = null;
            this.m_OnDownloadDoneDelegate = null;
            this.m_OnDisconnectedDelegate = null;
            this.m_OnDeleteFolderDoneDelegate = null;
            this.m_OnDeleteFileDoneDelegate = null;
            this.m_OnCreateFolderDoneDelegate = null;
            this.m_OnConnectedDelegate = null;
            this.m_OnCloseStreamDoneDelegate = null;
            this.m_OnClosedDelegate = null;
        }
    }
}
