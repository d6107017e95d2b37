/*
 * Turns callbacks from the BSFileClientSDK event interface into .NET events raised on an
 * AxBSFileClnX control. For each callback that has arguments, one plain class holds them in public
 * fields, and one delegate type gives the handler signature. AxBSFileClnXEventMulticaster
 * implements the interface and is the only type here with logic. Each callback packs its arguments
 * into a fresh instance of the matching class and passes it to the matching RaiseOnOn method on
 * its parent, with the parent as sender. Only the read-stream callback copies a value back out,
 * through its ref argument.
 */
namespace AxBSFileClientSDK
{
    using System;

    /// <summary>
    /// Holds the arguments of one zip progress callback: a file counter and total, plus byte
    /// counter and total, each carried as a Lo/Hi pair of ints. All fields are public and writable,
    /// so a handler can change them, though nothing here reads them back.
    /// </summary>
    public class IBSFileClnXEvents_OnZipProgressEvent
    {
        
        /// <summary>
        /// Stored exactly as the callback passed it; this class does no range or consistency check
        /// against aFileTotal.
        /// </summary>
        public int aFileCount;
        
        public int aFileTotal;
        
        /// <summary>
        /// The Lo and Hi halves are kept as two separate signed ints, unchanged; nothing in this
        /// file joins them into one wider number, so any joining is left to handlers.
        /// </summary>
        public int aByteCountLo;
        
        public int aByteCountHi;
        
        public int aByteTotalLo;
        
        public int aByteTotalHi;
        
        /// <summary>
        /// The parameter order must match the call in AxBSFileClnXEventMulticaster.OnZipProgress;
        /// since every parameter is an int, swapping two of them still compiles and silently
        /// mislabels the values.
        /// </summary>
        public IBSFileClnXEvents_OnZipProgressEvent(int aFileCount, int aFileTotal, int aByteCountLo, int aByteCountHi, int aByteTotalLo, int aByteTotalHi)
        {
            this.aFileCount = aFileCount;
            this.aFileTotal = aFileTotal;
            this.aByteCountLo = aByteCountLo;
            this.aByteCountHi = aByteCountHi;
            this.aByteTotalLo = aByteTotalLo;
            this.aByteTotalHi = aByteTotalHi;
        }
    }
    
    /// <summary>
    /// Holds the single result code of a finished zip, passed through unchanged; this file does not
    /// define what any code value means.
    /// </summary>
    public class IBSFileClnXEvents_OnZipDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnZipDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Result code of a finished stream write, copied straight from the callback.
    /// </summary>
    public class IBSFileClnXEvents_OnWriteStreamDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnWriteStreamDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Holds an upload progress report as two Lo/Hi pairs, a count and a size, in the order the
    /// callback supplies them.
    /// </summary>
    public class IBSFileClnXEvents_OnUploadProgressEvent
    {
        
        /// <summary>
        /// This Lo half and aCountHi below are stored separately and as received; a handler that
        /// wants one figure must combine them itself.
        /// </summary>
        public int aCountLo;
        
        public int aCountHi;
        
        public int aSizeLo;
        
        public int aSizeHi;
        
        /// <summary>
        /// Assigns the four ints positionally; the multicaster passes them in the same order as the
        /// interface callback.
        /// </summary>
        public IBSFileClnXEvents_OnUploadProgressEvent(int aCountLo, int aCountHi, int aSizeLo, int aSizeHi)
        {
            this.aCountLo = aCountLo;
            this.aCountHi = aCountHi;
            this.aSizeLo = aSizeLo;
            this.aSizeHi = aSizeHi;
        }
    }
    
    /// <summary>
    /// Result code of a finished upload, stored without any check or translation.
    /// </summary>
    public class IBSFileClnXEvents_OnUploadDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnUploadDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Same shape as the zip progress class, built from the unzip progress callback; the two
    /// classes are separate types, so one handler delegate cannot take both.
    /// </summary>
    public class IBSFileClnXEvents_OnUnzipProgressEvent
    {
        
        public int aFileCount;
        
        public int aFileTotal;
        
        public int aByteCountLo;
        
        public int aByteCountHi;
        
        public int aByteTotalLo;
        
        public int aByteTotalHi;
        
        /// <summary>
        /// Parameter order matches AxBSFileClnXEventMulticaster.OnUnzipProgress, which forwards its
        /// six ints positionally.
        /// </summary>
        public IBSFileClnXEvents_OnUnzipProgressEvent(int aFileCount, int aFileTotal, int aByteCountLo, int aByteCountHi, int aByteTotalLo, int aByteTotalHi)
        {
            this.aFileCount = aFileCount;
            this.aFileTotal = aFileTotal;
            this.aByteCountLo = aByteCountLo;
            this.aByteCountHi = aByteCountHi;
            this.aByteTotalLo = aByteTotalLo;
            this.aByteTotalHi = aByteTotalHi;
        }
    }
    
    /// <summary>
    /// Result code of a finished unzip, passed through as received.
    /// </summary>
    public class IBSFileClnXEvents_OnUnzipDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnUnzipDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Result code of a finished stream seek.
    /// </summary>
    public class IBSFileClnXEvents_OnSeekStreamDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnSeekStreamDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Carries a result code together with a position that the callback supplies as a Lo/Hi pair.
    /// </summary>
    public class IBSFileClnXEvents_OnStreamPositionDoneEvent
    {
        
        public int aCode;
        
        public int aSizeLo;
        
        public int aSizeHi;
        
        /// <summary>
        /// Stores all three values unchanged; whatever aCode holds, the Lo/Hi pair is kept as
        /// given, and no check ties the two together.
        /// </summary>
        public IBSFileClnXEvents_OnStreamPositionDoneEvent(int aCode, int aSizeLo, int aSizeHi)
        {
            this.aCode = aCode;
            this.aSizeLo = aSizeLo;
            this.aSizeHi = aSizeHi;
        }
    }
    
    /// <summary>
    /// Carries a result code together with a stream size supplied as a Lo/Hi pair, in the same
    /// layout as the position class.
    /// </summary>
    public class IBSFileClnXEvents_OnStreamSizeDoneEvent
    {
        
        public int aCode;
        
        public int aSizeLo;
        
        public int aSizeHi;
        
        public IBSFileClnXEvents_OnStreamSizeDoneEvent(int aCode, int aSizeLo, int aSizeHi)
        {
            this.aCode = aCode;
            this.aSizeLo = aSizeLo;
            this.aSizeHi = aSizeHi;
        }
    }
    
    /// <summary>
    /// Holds a single search progress count, taken from the callback without change.
    /// </summary>
    public class IBSFileClnXEvents_OnSearchProgressEvent
    {
        
        public int aCount;
        
        public IBSFileClnXEvents_OnSearchProgressEvent(int aCount)
        {
            this.aCount = aCount;
        }
    }
    
    /// <summary>
    /// Result code of a finished search.
    /// </summary>
    public class IBSFileClnXEvents_OnSearchDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnSearchDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Result code of a finished sign-out.
    /// </summary>
    public class IBSFileClnXEvents_OnSignoutDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnSignoutDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Result code of a finished sign-in.
    /// </summary>
    public class IBSFileClnXEvents_OnSigninDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnSigninDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Result code of a finished folder rename.
    /// </summary>
    public class IBSFileClnXEvents_OnRenameFolderDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnRenameFolderDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Result code of a finished file rename.
    /// </summary>
    public class IBSFileClnXEvents_OnRenameFileDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnRenameFileDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// The only event class whose contents flow back to the caller; the multicaster copies aBlock
    /// out of it after the handlers run.
    /// </summary>
    public class IBSFileClnXEvents_OnReadStreamDoneEvent
    {
        
        public int aCode;
        
        /// <summary>
        /// Typed as object, so it can hold any value the callback or a handler puts there; a
        /// handler that assigns a new value here changes what the ref argument of OnReadStreamDone
        /// holds afterwards.
        /// </summary>
        public object aBlock;
        
        public IBSFileClnXEvents_OnReadStreamDoneEvent(int aCode, object aBlock)
        {
            this.aCode = aCode;
            this.aBlock = aBlock;
        }
    }
    
    /// <summary>
    /// Result code of a finished stream open.
    /// </summary>
    public class IBSFileClnXEvents_OnOpenStreamDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnOpenStreamDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Result code of a finished folder listing.
    /// </summary>
    public class IBSFileClnXEvents_OnListFolderDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnListFolderDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Holds one listed entry: its name, a flag for whether it is a folder, and size and time
    /// values each carried as a Lo/Hi pair.
    /// </summary>
    public class IBSFileClnXEvents_OnHaveListItemEvent
    {
        
        public string aName;
        
        /// <summary>
        /// Kept as the bool the callback passed; the size and time fields are filled in for folders
        /// as well as files.
        /// </summary>
        public bool aFolder;
        
        public int aSizeLo;
        
        public int aSizeHi;
        
        /// <summary>
        /// Time halves are stored as raw ints; no conversion to a date type happens here.
        /// </summary>
        public int aTimeLo;
        
        public int aTimeHi;
        
        /// <summary>
        /// The string is stored as a reference without any null or empty check, so a handler can
        /// receive a null aName if the callback passes one.
        /// </summary>
        public IBSFileClnXEvents_OnHaveListItemEvent(string aName, bool aFolder, int aSizeLo, int aSizeHi, int aTimeLo, int aTimeHi)
        {
            this.aName = aName;
            this.aFolder = aFolder;
            this.aSizeLo = aSizeLo;
            this.aSizeHi = aSizeHi;
            this.aTimeLo = aTimeLo;
            this.aTimeHi = aTimeHi;
        }
    }
    
    /// <summary>
    /// Like the list item class but without a folder flag: a found name with its size and time,
    /// each as a Lo/Hi pair.
    /// </summary>
    public class IBSFileClnXEvents_OnHaveFindFileEvent
    {
        
        public string aName;
        
        public int aSizeLo;
        
        public int aSizeHi;
        
        public int aTimeLo;
        
        public int aTimeHi;
        
        public IBSFileClnXEvents_OnHaveFindFileEvent(string aName, int aSizeLo, int aSizeHi, int aTimeLo, int aTimeHi)
        {
            this.aName = aName;
            this.aSizeLo = aSizeLo;
            this.aSizeHi = aSizeHi;
            this.aTimeLo = aTimeLo;
            this.aTimeHi = aTimeHi;
        }
    }
    
    /// <summary>
    /// Carries a result code and a file time supplied as a Lo/Hi pair.
    /// </summary>
    public class IBSFileClnXEvents_OnFileTimeDoneEvent
    {
        
        public int aCode;
        
        public int aTimeLo;
        
        public int aTimeHi;
        
        public IBSFileClnXEvents_OnFileTimeDoneEvent(int aCode, int aTimeLo, int aTimeHi)
        {
            this.aCode = aCode;
            this.aTimeLo = aTimeLo;
            this.aTimeHi = aTimeHi;
        }
    }
    
    /// <summary>
    /// Carries a result code and a file size supplied as a Lo/Hi pair.
    /// </summary>
    public class IBSFileClnXEvents_OnFileSizeDoneEvent
    {
        
        public int aCode;
        
        public int aSizeLo;
        
        public int aSizeHi;
        
        public IBSFileClnXEvents_OnFileSizeDoneEvent(int aCode, int aSizeLo, int aSizeHi)
        {
            this.aCode = aCode;
            this.aSizeLo = aSizeLo;
            this.aSizeHi = aSizeHi;
        }
    }
    
    /// <summary>
    /// Download progress in the same four-int layout as upload progress, kept as a separate type
    /// for its own handler delegate.
    /// </summary>
    public class IBSFileClnXEvents_OnDownloadProgressEvent
    {
        
        public int aCountLo;
        
        public int aCountHi;
        
        public int aSizeLo;
        
        public int aSizeHi;
        
        public IBSFileClnXEvents_OnDownloadProgressEvent(int aCountLo, int aCountHi, int aSizeLo, int aSizeHi)
        {
            this.aCountLo = aCountLo;
            this.aCountHi = aCountHi;
            this.aSizeLo = aSizeLo;
            this.aSizeHi = aSizeHi;
        }
    }
    
    /// <summary>
    /// Result code of a finished download.
    /// </summary>
    public class IBSFileClnXEvents_OnDownloadDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnDownloadDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Result code of a finished folder delete.
    /// </summary>
    public class IBSFileClnXEvents_OnDeleteFolderDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnDeleteFolderDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Result code of a finished file delete.
    /// </summary>
    public class IBSFileClnXEvents_OnDeleteFileDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnDeleteFileDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Result code of a finished folder create.
    /// </summary>
    public class IBSFileClnXEvents_OnCreateFolderDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnCreateFolderDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Result code of a finished stream close.
    /// </summary>
    public class IBSFileClnXEvents_OnCloseStreamDoneEvent
    {
        
        public int aCode;
        
        public IBSFileClnXEvents_OnCloseStreamDoneEvent(int aCode)
        {
            this.aCode = aCode;
        }
    }
    
    /// <summary>
    /// Receives every callback of the event interface and turns each into a call on the parent
    /// control. Its methods are virtual, so a subclass can override one to intercept, change or
    /// drop a single event before it reaches the control.
    /// </summary>
    public class AxBSFileClnXEventMulticaster : BSFileClientSDK.IBSFileClnXEvents
    {
        
        /// <summary>
        /// The only state of the class; every callback depends on it, and it is never reassigned
        /// after construction.
        /// </summary>
        private AxBSFileClnX parent;
        
        /// <summary>
        /// The parent is not checked for null; a null parent lets construction succeed and then
        /// throws NullReferenceException at the first callback.
        /// </summary>
        public AxBSFileClnXEventMulticaster(AxBSFileClnX parent)
        {
            this.parent = parent;
        }
        
        /// <summary>
        /// Builds a new event object for each call, so a handler that keeps a reference to e keeps
        /// that call's values, not later ones.
        /// </summary>
        public virtual void OnZipProgress(int aFileCount, int aFileTotal, int aByteCountLo, int aByteCountHi, int aByteTotalLo, int aByteTotalHi)
        {
            IBSFileClnXEvents_OnZipProgressEvent e = new IBSFileClnXEvents_OnZipProgressEvent(aFileCount, 
                    aFileTotal, aByteCountLo, aByteCountHi, aByteTotalLo, 
                    aByteTotalHi);
            // The parent, not this multicaster, is passed as sender, so handlers see the control
            // as the source of the event.
            parent.RaiseOnOnZipProgress(parent, e);
        }
        
        public virtual void OnZipDone(int aCode)
        {
            IBSFileClnXEvents_OnZipDoneEvent e = new IBSFileClnXEvents_OnZipDoneEvent(aCode);
            parent.RaiseOnOnZipDone(parent, e);
        }
        
        public virtual void OnWriteStreamDone(int aCode)
        {
            IBSFileClnXEvents_OnWriteStreamDoneEvent e = new IBSFileClnXEvents_OnWriteStreamDoneEvent(aCode);
            parent.RaiseOnOnWriteStreamDone(parent, e);
        }
        
        public virtual void OnUploadProgress(int aCountLo, int aCountHi, int aSizeLo, int aSizeHi)
        {
            IBSFileClnXEvents_OnUploadProgressEvent e = new IBSFileClnXEvents_OnUploadProgressEvent(aCountLo, 
                    aCountHi, aSizeLo, aSizeHi);
            parent.RaiseOnOnUploadProgress(parent, e);
        }
        
        public virtual void OnUploadDone(int aCode)
        {
            IBSFileClnXEvents_OnUploadDoneEvent e = new IBSFileClnXEvents_OnUploadDoneEvent(aCode);
            parent.RaiseOnOnUploadDone(parent, e);
        }
        
        public virtual void OnUnzipProgress(int aFileCount, int aFileTotal, int aByteCountLo, int aByteCountHi, int aByteTotalLo, int aByteTotalHi)
        {
            IBSFileClnXEvents_OnUnzipProgressEvent e = new IBSFileClnXEvents_OnUnzipProgressEvent(aFileCount, 
                    aFileTotal, aByteCountLo, aByteCountHi, aByteTotalLo, 
                    aByteTotalHi);
            parent.RaiseOnOnUnzipProgress(parent, e);
        }
        
        public virtual void OnUnzipDone(int aCode)
        {
            IBSFileClnXEvents_OnUnzipDoneEvent e = new IBSFileClnXEvents_OnUnzipDoneEvent(aCode);
            parent.RaiseOnOnUnzipDone(parent, e);
        }
        
        public virtual void OnSeekStreamDone(int aCode)
        {
            IBSFileClnXEvents_OnSeekStreamDoneEvent e = new IBSFileClnXEvents_OnSeekStreamDoneEvent(aCode);
            parent.RaiseOnOnSeekStreamDone(parent, e);
        }
        
        public virtual void OnStreamPositionDone(int aCode, int aSizeLo, int aSizeHi)
        {
            IBSFileClnXEvents_OnStreamPositionDoneEvent e = new IBSFileClnXEvents_OnStreamPositionDoneEvent(aCode, 
                    aSizeLo, aSizeHi);
            parent.RaiseOnOnStreamPositionDone(parent, e);
        }
        
        public virtual void OnStreamSizeDone(int aCode, int aSizeLo, int aSizeHi)
        {
            IBSFileClnXEvents_OnStreamSizeDoneEvent e = new IBSFileClnXEvents_OnStreamSizeDoneEvent(aCode, aSizeLo, 
                    aSizeHi);
            parent.RaiseOnOnStreamSizeDone(parent, e);
        }
        
        public virtual void OnSearchProgress(int aCount)
        {
            IBSFileClnXEvents_OnSearchProgressEvent e = new IBSFileClnXEvents_OnSearchProgressEvent(aCount);
            parent.RaiseOnOnSearchProgress(parent, e);
        }
        
        public virtual void OnSearchDone(int aCode)
        {
            IBSFileClnXEvents_OnSearchDoneEvent e = new IBSFileClnXEvents_OnSearchDoneEvent(aCode);
            parent.RaiseOnOnSearchDone(parent, e);
        }
        
        public virtual void OnSignoutDone(int aCode)
        {
            IBSFileClnXEvents_OnSignoutDoneEvent e = new IBSFileClnXEvents_OnSignoutDoneEvent(aCode);
            parent.RaiseOnOnSignoutDone(parent, e);
        }
        
        public virtual void OnSigninDone(int aCode)
        {
            IBSFileClnXEvents_OnSigninDoneEvent e = new IBSFileClnXEvents_OnSigninDoneEvent(aCode);
            parent.RaiseOnOnSigninDone(parent, e);
        }
        
        public virtual void OnRenameFolderDone(int aCode)
        {
            IBSFileClnXEvents_OnRenameFolderDoneEvent e = new IBSFileClnXEvents_OnRenameFolderDoneEvent(aCode);
            parent.RaiseOnOnRenameFolderDone(parent, e);
        }
        
        public virtual void OnRenameFileDone(int aCode)
        {
            IBSFileClnXEvents_OnRenameFileDoneEvent e = new IBSFileClnXEvents_OnRenameFileDoneEvent(aCode);
            parent.RaiseOnOnRenameFileDone(parent, e);
        }
        
        /// <summary>
        /// Unlike the other callbacks, this one has a ref argument, so it must both hand the block
        /// to handlers and return whatever they leave in it.
        /// </summary>
        public virtual void OnReadStreamDone(int aCode, ref object aBlock)
        {
            IBSFileClnXEvents_OnReadStreamDoneEvent e = new IBSFileClnXEvents_OnReadStreamDoneEvent(aCode, aBlock);
            parent.RaiseOnOnReadStreamDone(parent, e);
            // The copy-back must come after the raise call; placed before it, a replacement made
            // by a handler would be lost and the caller would see the original block.
            aBlock = e.aBlock;
        }
        
        public virtual void OnOpenStreamDone(int aCode)
        {
            IBSFileClnXEvents_OnOpenStreamDoneEvent e = new IBSFileClnXEvents_OnOpenStreamDoneEvent(aCode);
            parent.RaiseOnOnOpenStreamDone(parent, e);
        }
        
        public virtual void OnListFolderDone(int aCode)
        {
            IBSFileClnXEvents_OnListFolderDoneEvent e = new IBSFileClnXEvents_OnListFolderDoneEvent(aCode);
            parent.RaiseOnOnListFolderDone(parent, e);
        }
        
        /// <summary>
        /// The name, flag and four ints are forwarded positionally, matching the constructor order
        /// of the list item class.
        /// </summary>
        public virtual void OnHaveListItem(string aName, bool aFolder, int aSizeLo, int aSizeHi, int aTimeLo, int aTimeHi)
        {
            IBSFileClnXEvents_OnHaveListItemEvent e = new IBSFileClnXEvents_OnHaveListItemEvent(aName, 
                    aFolder, aSizeLo, aSizeHi, aTimeLo, aTimeHi);
            parent.RaiseOnOnHaveListItem(parent, e);
        }
        
        public virtual void OnHaveFindFile(string aName, int aSizeLo, int aSizeHi, int aTimeLo, int aTimeHi)
        {
            IBSFileClnXEvents_OnHaveFindFileEvent e = new IBSFileClnXEvents_OnHaveFindFileEvent(aName, aSizeLo, 
                    aSizeHi, aTimeLo, aTimeHi);
            parent.RaiseOnOnHaveFindFile(parent, e);
        }
        
        public virtual void OnFileTimeDone(int aCode, int aTimeLo, int aTimeHi)
        {
            IBSFileClnXEvents_OnFileTimeDoneEvent e = new IBSFileClnXEvents_OnFileTimeDoneEvent(aCode, aTimeLo, 
                    aTimeHi);
            parent.RaiseOnOnFileTimeDone(parent, e);
        }
        
        public virtual void OnFileSizeDone(int aCode, int aSizeLo, int aSizeHi)
        {
            IBSFileClnXEvents_OnFileSizeDoneEvent e = new IBSFileClnXEvents_OnFileSizeDoneEvent(aCode, aSizeLo, 
                    aSizeHi);
            parent.RaiseOnOnFileSizeDone(parent, e);
        }
        
        public virtual void OnDownloadProgress(int aCountLo, int aCountHi, int aSizeLo, int aSizeHi)
        {
            IBSFileClnXEvents_OnDownloadProgressEvent e = new IBSFileClnXEvents_OnDownloadProgressEvent(aCountLo, 
                    aCountHi, aSizeLo, aSizeHi);
            parent.RaiseOnOnDownloadProgress(parent, e);
        }
        
        public virtual void OnDownloadDone(int aCode)
        {
            IBSFileClnXEvents_OnDownloadDoneEvent e = new IBSFileClnXEvents_OnDownloadDoneEvent(aCode);
            parent.RaiseOnOnDownloadDone(parent, e);
        }
        
        /// <summary>
        /// Connection-state callbacks carry no arguments, so a plain EventArgs instance is built
        /// and raised instead of a dedicated class.
        /// </summary>
        public virtual void OnDisconnected()
        {
            EventArgs e = new EventArgs();
            parent.RaiseOnOnDisconnected(parent, e);
        }
        
        public virtual void OnDeleteFolderDone(int aCode)
        {
            IBSFileClnXEvents_OnDeleteFolderDoneEvent e = new IBSFileClnXEvents_OnDeleteFolderDoneEvent(aCode);
            parent.RaiseOnOnDeleteFolderDone(parent, e);
        }
        
        public virtual void OnDeleteFileDone(int aCode)
        {
            IBSFileClnXEvents_OnDeleteFileDoneEvent e = new IBSFileClnXEvents_OnDeleteFileDoneEvent(aCode);
            parent.RaiseOnOnDeleteFileDone(parent, e);
        }
        
        public virtual void OnCreateFolderDone(int aCode)
        {
            IBSFileClnXEvents_OnCreateFolderDoneEvent e = new IBSFileClnXEvents_OnCreateFolderDoneEvent(aCode);
            parent.RaiseOnOnCreateFolderDone(parent, e);
        }
        
        /// <summary>
        /// Raises the connected event with an empty EventArgs, in the same way as the disconnected
        /// and closed callbacks.
        /// </summary>
        public virtual void OnConnected()
        {
            EventArgs e = new EventArgs();
            parent.RaiseOnOnConnected(parent, e);
        }
        
        public virtual void OnCloseStreamDone(int aCode)
        {
            IBSFileClnXEvents_OnCloseStreamDoneEvent e = new IBSFileClnXEvents_OnCloseStreamDoneEvent(aCode);
            parent.RaiseOnOnCloseStreamDone(parent, e);
        }
        
        /// <summary>
        /// The last callback in the class; like the other connection events, it passes an empty
        /// EventArgs with the parent as sender.
        /// </summary>
        public virtual void OnClosed()
        {
            EventArgs e = new EventArgs();
            parent.RaiseOnOnClosed(parent, e);
        }
    }
    
    /// <summary>
    /// Each delegate pairs the sender with one event class from above; the sender is typed as
    /// object, though the multicaster always passes its parent control.
    /// </summary>
    public delegate void IBSFileClnXEvents_OnCloseStreamDoneEventHandler(object sender, IBSFileClnXEvents_OnCloseStreamDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnCreateFolderDoneEventHandler(object sender, IBSFileClnXEvents_OnCreateFolderDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnDeleteFileDoneEventHandler(object sender, IBSFileClnXEvents_OnDeleteFileDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnDeleteFolderDoneEventHandler(object sender, IBSFileClnXEvents_OnDeleteFolderDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnDownloadDoneEventHandler(object sender, IBSFileClnXEvents_OnDownloadDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnDownloadProgressEventHandler(object sender, IBSFileClnXEvents_OnDownloadProgressEvent e);
    
    public delegate void IBSFileClnXEvents_OnFileSizeDoneEventHandler(object sender, IBSFileClnXEvents_OnFileSizeDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnFileTimeDoneEventHandler(object sender, IBSFileClnXEvents_OnFileTimeDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnHaveFindFileEventHandler(object sender, IBSFileClnXEvents_OnHaveFindFileEvent e);
    
    public delegate void IBSFileClnXEvents_OnHaveListItemEventHandler(object sender, IBSFileClnXEvents_OnHaveListItemEvent e);
    
    public delegate void IBSFileClnXEvents_OnListFolderDoneEventHandler(object sender, IBSFileClnXEvents_OnListFolderDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnOpenStreamDoneEventHandler(object sender, IBSFileClnXEvents_OnOpenStreamDoneEvent e);
    
    /// <summary>
    /// Handlers of this type may replace e.aBlock, since the multicaster copies that field back to
    /// the caller after raising.
    /// </summary>
    public delegate void IBSFileClnXEvents_OnReadStreamDoneEventHandler(object sender, IBSFileClnXEvents_OnReadStreamDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnRenameFileDoneEventHandler(object sender, IBSFileClnXEvents_OnRenameFileDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnRenameFolderDoneEventHandler(object sender, IBSFileClnXEvents_OnRenameFolderDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnSearchDoneEventHandler(object sender, IBSFileClnXEvents_OnSearchDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnSearchProgressEventHandler(object sender, IBSFileClnXEvents_OnSearchProgressEvent e);
    
    public delegate void IBSFileClnXEvents_OnSeekStreamDoneEventHandler(object sender, IBSFileClnXEvents_OnSeekStreamDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnSigninDoneEventHandler(object sender, IBSFileClnXEvents_OnSigninDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnSignoutDoneEventHandler(object sender, IBSFileClnXEvents_OnSignoutDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnStreamPositionDoneEventHandler(object sender, IBSFileClnXEvents_OnStreamPositionDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnStreamSizeDoneEventHandler(object sender, IBSFileClnXEvents_OnStreamSizeDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnUnzipDoneEventHandler(object sender, IBSFileClnXEvents_OnUnzipDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnUnzipProgressEventHandler(object sender, IBSFileClnXEvents_OnUnzipProgressEvent e);
    
    public delegate void IBSFileClnXEvents_OnUploadDoneEventHandler(object sender, IBSFileClnXEvents_OnUploadDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnUploadProgressEventHandler(object sender, IBSFileClnXEvents_OnUploadProgressEvent e);
    
    public delegate void IBSFileClnXEvents_OnWriteStreamDoneEventHandler(object sender, IBSFileClnXEvents_OnWriteStreamDoneEvent e);
    
    public delegate void IBSFileClnXEvents_OnZipDoneEventHandler(object sender, IBSFileClnXEvents_OnZipDoneEvent e);
    
    /// <summary>
    /// Zip and unzip progress each have their own handler type because their event classes are
    /// distinct, although the two classes have identical fields.
    /// </summary>
    public delegate void IBSFileClnXEvents_OnZipProgressEventHandler(object sender, IBSFileClnXEvents_OnZipProgressEvent e);
}
