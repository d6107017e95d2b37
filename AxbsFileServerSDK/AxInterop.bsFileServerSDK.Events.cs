/*
 * Turns each callback of the bsFileServerSDK.IBSFileSrvXEvents interface into a .NET-style
 * (sender, e) event raised on an AxBSFileSrvX control. For each callback,
 * AxBSFileSrvXEventMulticaster packs the arguments into a small event class. It then passes that
 * object to a RaiseOnOn... method on its parent and, where the callback has ref parameters, copies
 * the matching fields back out afterwards. This copy-back is how a handler returns values such as
 * a password or a local path to the caller. The delegate types at the end give each event class
 * its handler signature.
 */
namespace AxbsFileServerSDK
{
    using System;
    
    /// <summary>
    /// Carries only the connection handle; OnNewClient builds it and nothing is read back from it
    /// afterwards, so changing aHandle in a handler has no effect on the caller.
    /// </summary>
    public class IBSFileSrvXEvents_OnNewClientEvent
    {
        
        /// <summary>
        /// Handle identifying the connection the callback refers to, passed through from the
        /// interface method unchanged.
        /// </summary>
        public int aHandle;
        
        public IBSFileSrvXEvents_OnNewClientEvent(int aHandle)
        {
            this.aHandle = aHandle;
        }
    }
    
    /// <summary>
    /// Same handle-only shape as the new-client event, built by OnClientDisconnected.
    /// </summary>
    public class IBSFileSrvXEvents_OnClientDisconnectedEvent
    {
        
        public int aHandle;
        
        public IBSFileSrvXEvents_OnClientDisconnectedEvent(int aHandle)
        {
            this.aHandle = aHandle;
        }
    }
    
    /// <summary>
    /// Handle-only event built by OnSignin; no field is read back after handlers run.
    /// </summary>
    public class IBSFileSrvXEvents_OnSigninEvent
    {
        
        public int aHandle;
        
        public IBSFileSrvXEvents_OnSigninEvent(int aHandle)
        {
            this.aHandle = aHandle;
        }
    }
    
    /// <summary>
    /// Handle-only event built by OnSignout; no field is read back after handlers run.
    /// </summary>
    public class IBSFileSrvXEvents_OnSignoutEvent
    {
        
        public int aHandle;
        
        public IBSFileSrvXEvents_OnSignoutEvent(int aHandle)
        {
            this.aHandle = aHandle;
        }
    }
    
    /// <summary>
    /// A request event: OnNeedPassword reads aPassword back after the handlers return, so a handler
    /// answers by assigning that field, while aUsername is input only.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedPasswordEvent
    {
        
        public int aHandle;
        
        /// <summary>
        /// Input only: a handler may change this field, but the multicaster never copies it back,
        /// so the caller does not see the change.
        /// </summary>
        public string aUsername;
        
        /// <summary>
        /// Holds the caller's incoming ref value at construction and is the value written back to
        /// the caller once handlers finish; if no handler assigns it, the caller gets its own value
        /// back.
        /// </summary>
        public string aPassword;
        
        public IBSFileSrvXEvents_OnNeedPasswordEvent(int aHandle, string aUsername, string aPassword)
        {
            this.aHandle = aHandle;
            this.aUsername = aUsername;
            this.aPassword = aPassword;
        }
    }
    
    /// <summary>
    /// aFolder is input only; aLocalFolder is the in/out field that OnNeedListFolder writes back to
    /// the caller's ref argument.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedListFolderEvent
    {
        
        public int aHandle;
        
        public string aFolder;
        
        public string aLocalFolder;
        
        public IBSFileSrvXEvents_OnNeedListFolderEvent(int aHandle, string aFolder, string aLocalFolder)
        {
            this.aHandle = aHandle;
            this.aFolder = aFolder;
            this.aLocalFolder = aLocalFolder;
        }
    }
    
    /// <summary>
    /// Same in/out pattern as the list-folder event: only aLocalFolder is copied back by
    /// OnNeedCreateFolder.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedCreateFolderEvent
    {
        
        public int aHandle;
        
        public string aFolder;
        
        public string aLocalFolder;
        
        public IBSFileSrvXEvents_OnNeedCreateFolderEvent(int aHandle, string aFolder, string aLocalFolder)
        {
            this.aHandle = aHandle;
            this.aFolder = aFolder;
            this.aLocalFolder = aLocalFolder;
        }
    }
    
    /// <summary>
    /// Only aLocalFolder is copied back, by OnNeedDeleteFolder; aFolder is read-only input.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedDeleteFolderEvent
    {
        
        public int aHandle;
        
        public string aFolder;
        
        public string aLocalFolder;
        
        public IBSFileSrvXEvents_OnNeedDeleteFolderEvent(int aHandle, string aFolder, string aLocalFolder)
        {
            this.aHandle = aHandle;
            this.aFolder = aFolder;
            this.aLocalFolder = aLocalFolder;
        }
    }
    
    /// <summary>
    /// Only aLocalFolder is copied back, by OnNeedSearch; aFolder is read-only input.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedSearchEvent
    {
        
        public int aHandle;
        
        public string aFolder;
        
        public string aLocalFolder;
        
        public IBSFileSrvXEvents_OnNeedSearchEvent(int aHandle, string aFolder, string aLocalFolder)
        {
            this.aHandle = aHandle;
            this.aFolder = aFolder;
            this.aLocalFolder = aLocalFolder;
        }
    }
    
    /// <summary>
    /// File-level request event: aFile is input only, and aLocalFile is copied back to the caller
    /// by OnNeedDeleteFile.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedDeleteFileEvent
    {
        
        public int aHandle;
        
        public string aFile;
        
        public string aLocalFile;
        
        public IBSFileSrvXEvents_OnNeedDeleteFileEvent(int aHandle, string aFile, string aLocalFile)
        {
            this.aHandle = aHandle;
            this.aFile = aFile;
            this.aLocalFile = aLocalFile;
        }
    }
    
    /// <summary>
    /// aLocalFile is the in/out field that OnNeedDownload copies back after raising the event.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedDownloadEvent
    {
        
        public int aHandle;
        
        public string aFile;
        
        public string aLocalFile;
        
        public IBSFileSrvXEvents_OnNeedDownloadEvent(int aHandle, string aFile, string aLocalFile)
        {
            this.aHandle = aHandle;
            this.aFile = aFile;
            this.aLocalFile = aLocalFile;
        }
    }
    
    /// <summary>
    /// aLocalFile is the in/out field that OnNeedUpload copies back after raising the event.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedUploadEvent
    {
        
        public int aHandle;
        
        public string aFile;
        
        public string aLocalFile;
        
        public IBSFileSrvXEvents_OnNeedUploadEvent(int aHandle, string aFile, string aLocalFile)
        {
            this.aHandle = aHandle;
            this.aFile = aFile;
            this.aLocalFile = aLocalFile;
        }
    }
    
    /// <summary>
    /// aLocalFile is the in/out field that OnNeedFileSize copies back; aFile is not read back.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedFileSizeEvent
    {
        
        public int aHandle;
        
        public string aFile;
        
        public string aLocalFile;
        
        public IBSFileSrvXEvents_OnNeedFileSizeEvent(int aHandle, string aFile, string aLocalFile)
        {
            this.aHandle = aHandle;
            this.aFile = aFile;
            this.aLocalFile = aLocalFile;
        }
    }
    
    /// <summary>
    /// aLocalFile is the in/out field that OnNeedFileTime copies back; aFile is not read back.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedFileTimeEvent
    {
        
        public int aHandle;
        
        public string aFile;
        
        public string aLocalFile;
        
        public IBSFileSrvXEvents_OnNeedFileTimeEvent(int aHandle, string aFile, string aLocalFile)
        {
            this.aHandle = aHandle;
            this.aFile = aFile;
            this.aLocalFile = aLocalFile;
        }
    }
    
    /// <summary>
    /// aLocalFile is the in/out field that OnNeedOpenStream copies back; aFile is not read back.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedOpenStreamEvent
    {
        
        public int aHandle;
        
        public string aFile;
        
        public string aLocalFile;
        
        public IBSFileSrvXEvents_OnNeedOpenStreamEvent(int aHandle, string aFile, string aLocalFile)
        {
            this.aHandle = aHandle;
            this.aFile = aFile;
            this.aLocalFile = aLocalFile;
        }
    }
    
    /// <summary>
    /// Has two in/out fields, aLocalOldFolder and aLocalNewFolder, which OnNeedRenameFolder copies
    /// back separately; aOldFolder and aNewFolder are input only.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedRenameFolderEvent
    {
        
        public int aHandle;
        
        public string aOldFolder;
        
        public string aNewFolder;
        
        /// <summary>
        /// Starts as the caller's ref value; a handler that leaves it alone returns the caller's
        /// original value unchanged.
        /// </summary>
        public string aLocalOldFolder;
        
        public string aLocalNewFolder;
        
        public IBSFileSrvXEvents_OnNeedRenameFolderEvent(int aHandle, string aOldFolder, string aNewFolder, string aLocalOldFolder, string aLocalNewFolder)
        {
            this.aHandle = aHandle;
            this.aOldFolder = aOldFolder;
            this.aNewFolder = aNewFolder;
            this.aLocalOldFolder = aLocalOldFolder;
            this.aLocalNewFolder = aLocalNewFolder;
        }
    }
    
    /// <summary>
    /// Mirrors the rename-folder event for files: only the two local fields are copied back by
    /// OnNeedRenameFile.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedRenameFileEvent
    {
        
        public int aHandle;
        
        public string aOldFile;
        
        public string aNewFile;
        
        public string aLocalOldFile;
        
        public string aLocalNewFile;
        
        public IBSFileSrvXEvents_OnNeedRenameFileEvent(int aHandle, string aOldFile, string aNewFile, string aLocalOldFile, string aLocalNewFile)
        {
            this.aHandle = aHandle;
            this.aOldFile = aOldFile;
            this.aNewFile = aNewFile;
            this.aLocalOldFile = aLocalOldFile;
            this.aLocalNewFile = aLocalNewFile;
        }
    }
    
    /// <summary>
    /// aLocalArchive is the in/out field copied back by OnNeedZip; aArchive is input only.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedZipEvent
    {
        
        public int aHandle;
        
        public string aArchive;
        
        public string aLocalArchive;
        
        public IBSFileSrvXEvents_OnNeedZipEvent(int aHandle, string aArchive, string aLocalArchive)
        {
            this.aHandle = aHandle;
            this.aArchive = aArchive;
            this.aLocalArchive = aLocalArchive;
        }
    }
    
    /// <summary>
    /// aLocalArchive is the in/out field copied back by OnNeedUnzip; aArchive is input only.
    /// </summary>
    public class IBSFileSrvXEvents_OnNeedUnzipEvent
    {
        
        public int aHandle;
        
        public string aArchive;
        
        public string aLocalArchive;
        
        public IBSFileSrvXEvents_OnNeedUnzipEvent(int aHandle, string aArchive, string aLocalArchive)
        {
            this.aHandle = aHandle;
            this.aArchive = aArchive;
            this.aLocalArchive = aLocalArchive;
        }
    }
    
    /// <summary>
    /// A completion notice with a handle and an integer code; the interface method has no ref
    /// parameters, so nothing a handler changes here reaches the caller.
    /// </summary>
    public class IBSFileSrvXEvents_OnListFolderDoneEvent
    {
        
        public int aHandle;
        
        /// <summary>
        /// Passed through unchanged from the callback's second argument; this code does not
        /// interpret it.
        /// </summary>
        public int aCode;
        
        public IBSFileSrvXEvents_OnListFolderDoneEvent(int aHandle, int aCode)
        {
            this.aHandle = aHandle;
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Completion notice with handle and code; read by handlers only, never copied back.
    /// </summary>
    public class IBSFileSrvXEvents_OnDownloadDoneEvent
    {
        
        public int aHandle;
        
        public int aCode;
        
        public IBSFileSrvXEvents_OnDownloadDoneEvent(int aHandle, int aCode)
        {
            this.aHandle = aHandle;
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Completion notice with handle and code; read by handlers only, never copied back.
    /// </summary>
    public class IBSFileSrvXEvents_OnUploadDoneEvent
    {
        
        public int aHandle;
        
        public int aCode;
        
        public IBSFileSrvXEvents_OnUploadDoneEvent(int aHandle, int aCode)
        {
            this.aHandle = aHandle;
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Completion notice with handle and code; read by handlers only, never copied back.
    /// </summary>
    public class IBSFileSrvXEvents_OnSearchDoneEvent
    {
        
        public int aHandle;
        
        public int aCode;
        
        public IBSFileSrvXEvents_OnSearchDoneEvent(int aHandle, int aCode)
        {
            this.aHandle = aHandle;
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Completion notice with handle and code; read by handlers only, never copied back.
    /// </summary>
    public class IBSFileSrvXEvents_OnZipDoneEvent
    {
        
        public int aHandle;
        
        public int aCode;
        
        public IBSFileSrvXEvents_OnZipDoneEvent(int aHandle, int aCode)
        {
            this.aHandle = aHandle;
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Completion notice with handle and code; read by handlers only, never copied back.
    /// </summary>
    public class IBSFileSrvXEvents_OnUnzipDoneEvent
    {
        
        public int aHandle;
        
        public int aCode;
        
        public IBSFileSrvXEvents_OnUnzipDoneEvent(int aHandle, int aCode)
        {
            this.aHandle = aHandle;
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Handle and code passed to handlers by OnStreamClosed, with nothing copied back.
    /// </summary>
    public class IBSFileSrvXEvents_OnStreamClosedEvent
    {
        
        public int aHandle;
        
        public int aCode;
        
        public IBSFileSrvXEvents_OnStreamClosedEvent(int aHandle, int aCode)
        {
            this.aHandle = aHandle;
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Implements the event interface by forwarding each call to the parent control, one fresh
    /// event object per call, so handlers of different calls never share an instance.
    /// </summary>
    public class AxBSFileSrvXEventMulticaster : bsFileServerSDK.IBSFileSrvXEvents
    {
        
        /// <summary>
        /// The control whose RaiseOnOn... methods each callback invokes; it is also the sender the
        /// handlers receive.
        /// </summary>
        private AxBSFileSrvX parent;
        
        /// <summary>
        /// The parent is stored without a null check; with a null parent, every callback throws
        /// NullReferenceException at its Raise call.
        /// </summary>
        public AxBSFileSrvXEventMulticaster(AxBSFileSrvX parent)
        {
            this.parent = parent;
        }
        
        /// <summary>
        /// Fire-and-forget callbacks such as this one pass the parent as both target and sender, so
        /// handlers see the control rather than the multicaster.
        /// </summary>
        public virtual void OnNewClient(int aHandle)
        {
            IBSFileSrvXEvents_OnNewClientEvent e = new IBSFileSrvXEvents_OnNewClientEvent(aHandle);
            parent.RaiseOnOnNewClient(parent, e);
        }
        
        public virtual void OnClientDisconnected(int aHandle)
        {
            IBSFileSrvXEvents_OnClientDisconnectedEvent e = new IBSFileSrvXEvents_OnClientDisconnectedEvent(aHandle);
            parent.RaiseOnOnClientDisconnected(parent, e);
        }
        
        public virtual void OnSignin(int aHandle)
        {
            IBSFileSrvXEvents_OnSigninEvent e = new IBSFileSrvXEvents_OnSigninEvent(aHandle);
            parent.RaiseOnOnSignin(parent, e);
        }
        
        public virtual void OnSignout(int aHandle)
        {
            IBSFileSrvXEvents_OnSignoutEvent e = new IBSFileSrvXEvents_OnSignoutEvent(aHandle);
            parent.RaiseOnOnSignout(parent, e);
        }
        
        /// <summary>
        /// Worked example: called with aPassword "abc"; if a handler sets e.aPassword to "xyz", the
        /// caller's variable becomes "xyz" on return; if no handler sets it, it stays "abc".
        /// </summary>
        public virtual void OnNeedPassword(int aHandle, string aUsername, ref string aPassword)
        {
            IBSFileSrvXEvents_OnNeedPasswordEvent e = new IBSFileSrvXEvents_OnNeedPasswordEvent(aHandle, aUsername, aPassword);
            parent.RaiseOnOnNeedPassword(parent, e);
            // Must run after the Raise call so handler assignments are picked up; if a handler
            // throws, this line is skipped and the caller's ref value is left as it was passed in.
            aPassword = e.aPassword;
        }
        
        /// <summary>
        /// Caller's local folder goes in through the event object and comes back out after handlers
        /// run; aFolder is passed in but not returned.
        /// </summary>
        public virtual void OnNeedListFolder(int aHandle, string aFolder, ref string aLocalFolder)
        {
            IBSFileSrvXEvents_OnNeedListFolderEvent e = new IBSFileSrvXEvents_OnNeedListFolderEvent(aHandle, aFolder, aLocalFolder);
            parent.RaiseOnOnNeedListFolder(parent, e);
            aLocalFolder = e.aLocalFolder;
        }
        
        /// <summary>
        /// Same in/out round trip as OnNeedListFolder, through the create-folder event.
        /// </summary>
        public virtual void OnNeedCreateFolder(int aHandle, string aFolder, ref string aLocalFolder)
        {
            IBSFileSrvXEvents_OnNeedCreateFolderEvent e = new IBSFileSrvXEvents_OnNeedCreateFolderEvent(aHandle, aFolder, aLocalFolder);
            parent.RaiseOnOnNeedCreateFolder(parent, e);
            aLocalFolder = e.aLocalFolder;
        }
        
        /// <summary>
        /// Same in/out round trip through the delete-folder event; only aLocalFolder returns.
        /// </summary>
        public virtual void OnNeedDeleteFolder(int aHandle, string aFolder, ref string aLocalFolder)
        {
            IBSFileSrvXEvents_OnNeedDeleteFolderEvent e = new IBSFileSrvXEvents_OnNeedDeleteFolderEvent(aHandle, aFolder, aLocalFolder);
            parent.RaiseOnOnNeedDeleteFolder(parent, e);
            aLocalFolder = e.aLocalFolder;
        }
        
        /// <summary>
        /// Same in/out round trip through the search event; only aLocalFolder returns.
        /// </summary>
        public virtual void OnNeedSearch(int aHandle, string aFolder, ref string aLocalFolder)
        {
            IBSFileSrvXEvents_OnNeedSearchEvent e = new IBSFileSrvXEvents_OnNeedSearchEvent(aHandle, aFolder, aLocalFolder);
            parent.RaiseOnOnNeedSearch(parent, e);
            aLocalFolder = e.aLocalFolder;
        }
        
        /// <summary>
        /// File variant of the round trip: aLocalFile goes into the event and is read back after
        /// handlers run.
        /// </summary>
        public virtual void OnNeedDeleteFile(int aHandle, string aFile, ref string aLocalFile)
        {
            IBSFileSrvXEvents_OnNeedDeleteFileEvent e = new IBSFileSrvXEvents_OnNeedDeleteFileEvent(aHandle, aFile, aLocalFile);
            parent.RaiseOnOnNeedDeleteFile(parent, e);
            aLocalFile = e.aLocalFile;
        }
        
        /// <summary>
        /// Round trip of aLocalFile through the download event.
        /// </summary>
        public virtual void OnNeedDownload(int aHandle, string aFile, ref string aLocalFile)
        {
            IBSFileSrvXEvents_OnNeedDownloadEvent e = new IBSFileSrvXEvents_OnNeedDownloadEvent(aHandle, aFile, aLocalFile);
            parent.RaiseOnOnNeedDownload(parent, e);
            aLocalFile = e.aLocalFile;
        }
        
        /// <summary>
        /// Round trip of aLocalFile through the upload event.
        /// </summary>
        public virtual void OnNeedUpload(int aHandle, string aFile, ref string aLocalFile)
        {
            IBSFileSrvXEvents_OnNeedUploadEvent e = new IBSFileSrvXEvents_OnNeedUploadEvent(aHandle, aFile, aLocalFile);
            parent.RaiseOnOnNeedUpload(parent, e);
            aLocalFile = e.aLocalFile;
        }
        
        /// <summary>
        /// Round trip of aLocalFile through the file-size event.
        /// </summary>
        public virtual void OnNeedFileSize(int aHandle, string aFile, ref string aLocalFile)
        {
            IBSFileSrvXEvents_OnNeedFileSizeEvent e = new IBSFileSrvXEvents_OnNeedFileSizeEvent(aHandle, aFile, aLocalFile);
            parent.RaiseOnOnNeedFileSize(parent, e);
            aLocalFile = e.aLocalFile;
        }
        
        /// <summary>
        /// Round trip of aLocalFile through the file-time event.
        /// </summary>
        public virtual void OnNeedFileTime(int aHandle, string aFile, ref string aLocalFile)
        {
            IBSFileSrvXEvents_OnNeedFileTimeEvent e = new IBSFileSrvXEvents_OnNeedFileTimeEvent(aHandle, aFile, aLocalFile);
            parent.RaiseOnOnNeedFileTime(parent, e);
            aLocalFile = e.aLocalFile;
        }
        
        /// <summary>
        /// Round trip of aLocalFile through the open-stream event.
        /// </summary>
        public virtual void OnNeedOpenStream(int aHandle, string aFile, ref string aLocalFile)
        {
            IBSFileSrvXEvents_OnNeedOpenStreamEvent e = new IBSFileSrvXEvents_OnNeedOpenStreamEvent(aHandle, aFile, aLocalFile);
            parent.RaiseOnOnNeedOpenStream(parent, e);
            aLocalFile = e.aLocalFile;
        }
        
        /// <summary>
        /// Two ref values travel through one event; both are copied back after a single Raise, so a
        /// handler may change either, both or neither.
        /// </summary>
        public virtual void OnNeedRenameFolder(int aHandle, string aOldFolder, string aNewFolder, ref string aLocalOldFolder, ref string aLocalNewFolder)
        {
            IBSFileSrvXEvents_OnNeedRenameFolderEvent e = new IBSFileSrvXEvents_OnNeedRenameFolderEvent(aHandle, aOldFolder, aNewFolder, aLocalOldFolder, aLocalNewFolder);
            parent.RaiseOnOnNeedRenameFolder(parent, e);
            // Old and new local paths are copied independently; setting only the new one still
            // returns the original old path unchanged.
            aLocalOldFolder = e.aLocalOldFolder;
            aLocalNewFolder = e.aLocalNewFolder;
        }
        
        /// <summary>
        /// File counterpart of OnNeedRenameFolder, with the same two-field copy-back after one
        /// Raise call.
        /// </summary>
        public virtual void OnNeedRenameFile(int aHandle, string aOldFile, string aNewFile, ref string aLocalOldFile, ref string aLocalNewFile)
        {
            IBSFileSrvXEvents_OnNeedRenameFileEvent e = new IBSFileSrvXEvents_OnNeedRenameFileEvent(aHandle, aOldFile, aNewFile, aLocalOldFile, aLocalNewFile);
            parent.RaiseOnOnNeedRenameFile(parent, e);
            aLocalOldFile = e.aLocalOldFile;
            aLocalNewFile = e.aLocalNewFile;
        }
        
        /// <summary>
        /// Round trip of aLocalArchive through the zip event.
        /// </summary>
        public virtual void OnNeedZip(int aHandle, string aArchive, ref string aLocalArchive)
        {
            IBSFileSrvXEvents_OnNeedZipEvent e = new IBSFileSrvXEvents_OnNeedZipEvent(aHandle, aArchive, aLocalArchive);
            parent.RaiseOnOnNeedZip(parent, e);
            aLocalArchive = e.aLocalArchive;
        }
        
        /// <summary>
        /// Round trip of aLocalArchive through the unzip event.
        /// </summary>
        public virtual void OnNeedUnzip(int aHandle, string aArchive, ref string aLocalArchive)
        {
            IBSFileSrvXEvents_OnNeedUnzipEvent e = new IBSFileSrvXEvents_OnNeedUnzipEvent(aHandle, aArchive, aLocalArchive);
            parent.RaiseOnOnNeedUnzip(parent, e);
            aLocalArchive = e.aLocalArchive;
        }
        
        /// <summary>
        /// Completion callbacks have no ref parameters, so after the Raise call there is nothing to
        /// copy back.
        /// </summary>
        public virtual void OnListFolderDone(int aHandle, int aCode)
        {
            IBSFileSrvXEvents_OnListFolderDoneEvent e = new IBSFileSrvXEvents_OnListFolderDoneEvent(aHandle, aCode);
            parent.RaiseOnOnListFolderDone(parent, e);
        }
        
        public virtual void OnDownloadDone(int aHandle, int aCode)
        {
            IBSFileSrvXEvents_OnDownloadDoneEvent e = new IBSFileSrvXEvents_OnDownloadDoneEvent(aHandle, aCode);
            parent.RaiseOnOnDownloadDone(parent, e);
        }
        
        public virtual void OnUploadDone(int aHandle, int aCode)
        {
            IBSFileSrvXEvents_OnUploadDoneEvent e = new IBSFileSrvXEvents_OnUploadDoneEvent(aHandle, aCode);
            parent.RaiseOnOnUploadDone(parent, e);
        }
        
        public virtual void OnSearchDone(int aHandle, int aCode)
        {
            IBSFileSrvXEvents_OnSearchDoneEvent e = new IBSFileSrvXEvents_OnSearchDoneEvent(aHandle, aCode);
            parent.RaiseOnOnSearchDone(parent, e);
        }
        
        public virtual void OnZipDone(int aHandle, int aCode)
        {
            IBSFileSrvXEvents_OnZipDoneEvent e = new IBSFileSrvXEvents_OnZipDoneEvent(aHandle, aCode);
            parent.RaiseOnOnZipDone(parent, e);
        }
        
        public virtual void OnUnzipDone(int aHandle, int aCode)
        {
            IBSFileSrvXEvents_OnUnzipDoneEvent e = new IBSFileSrvXEvents_OnUnzipDoneEvent(aHandle, aCode);
            parent.RaiseOnOnUnzipDone(parent, e);
        }
        
        /// <summary>
        /// Last completion callback; like the others it only forwards handle and code.
        /// </summary>
        public virtual void OnStreamClosed(int aHandle, int aCode)
        {
            IBSFileSrvXEvents_OnStreamClosedEvent e = new IBSFileSrvXEvents_OnStreamClosedEvent(aHandle, aCode);
            parent.RaiseOnOnStreamClosed(parent, e);
        }
    }
    
    /// <summary>
    /// Handler signature for each event class: sender is whatever the raiser passes, which from the
    /// multicaster is the parent control.
    /// </summary>
    public delegate void IBSFileSrvXEvents_OnClientDisconnectedEventHandler(object sender, IBSFileSrvXEvents_OnClientDisconnectedEvent e);
    
    public delegate void IBSFileSrvXEvents_OnDownloadDoneEventHandler(object sender, IBSFileSrvXEvents_OnDownloadDoneEvent e);
    
    public delegate void IBSFileSrvXEvents_OnListFolderDoneEventHandler(object sender, IBSFileSrvXEvents_OnListFolderDoneEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedCreateFolderEventHandler(object sender, IBSFileSrvXEvents_OnNeedCreateFolderEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedDeleteFileEventHandler(object sender, IBSFileSrvXEvents_OnNeedDeleteFileEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedDeleteFolderEventHandler(object sender, IBSFileSrvXEvents_OnNeedDeleteFolderEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedDownloadEventHandler(object sender, IBSFileSrvXEvents_OnNeedDownloadEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedFileSizeEventHandler(object sender, IBSFileSrvXEvents_OnNeedFileSizeEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedFileTimeEventHandler(object sender, IBSFileSrvXEvents_OnNeedFileTimeEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedListFolderEventHandler(object sender, IBSFileSrvXEvents_OnNeedListFolderEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedOpenStreamEventHandler(object sender, IBSFileSrvXEvents_OnNeedOpenStreamEvent e);
    
    /// <summary>
    /// A handler of this type supplies the password by assigning e.aPassword; returning a value is
    /// not possible with a void delegate.
    /// </summary>
    public delegate void IBSFileSrvXEvents_OnNeedPasswordEventHandler(object sender, IBSFileSrvXEvents_OnNeedPasswordEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedRenameFileEventHandler(object sender, IBSFileSrvXEvents_OnNeedRenameFileEvent e);
    
    /// <summary>
    /// Handlers answer by setting e.aLocalOldFolder and e.aLocalNewFolder, the two fields that are
    /// copied back.
    /// </summary>
    public delegate void IBSFileSrvXEvents_OnNeedRenameFolderEventHandler(object sender, IBSFileSrvXEvents_OnNeedRenameFolderEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedSearchEventHandler(object sender, IBSFileSrvXEvents_OnNeedSearchEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedUnzipEventHandler(object sender, IBSFileSrvXEvents_OnNeedUnzipEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedUploadEventHandler(object sender, IBSFileSrvXEvents_OnNeedUploadEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNeedZipEventHandler(object sender, IBSFileSrvXEvents_OnNeedZipEvent e);
    
    public delegate void IBSFileSrvXEvents_OnNewClientEventHandler(object sender, IBSFileSrvXEvents_OnNewClientEvent e);
    
    public delegate void IBSFileSrvXEvents_OnSearchDoneEventHandler(object sender, IBSFileSrvXEvents_OnSearchDoneEvent e);
    
    public delegate void IBSFileSrvXEvents_OnSigninEventHandler(object sender, IBSFileSrvXEvents_OnSigninEvent e);
    
    public delegate void IBSFileSrvXEvents_OnSignoutEventHandler(object sender, IBSFileSrvXEvents_OnSignoutEvent e);
    
    public delegate void IBSFileSrvXEvents_OnStreamClosedEventHandler(object sender, IBSFileSrvXEvents_OnStreamClosedEvent e);
    
    public delegate void IBSFileSrvXEvents_OnUnzipDoneEventHandler(object sender, IBSFileSrvXEvents_OnUnzipDoneEvent e);
    
    public delegate void IBSFileSrvXEvents_OnUploadDoneEventHandler(object sender, IBSFileSrvXEvents_OnUploadDoneEvent e);
    
    /// <summary>
    /// Completion handler; assignments to e have no effect outside the handler chain.
    /// </summary>
    public delegate void IBSFileSrvXEvents_OnZipDoneEventHandler(object sender, IBSFileSrvXEvents_OnZipDoneEvent e);
}
