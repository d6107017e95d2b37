#pragma warning disable 1591

using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace BSFileClientSDK
{
    [ComImport]
    [Guid("7D0BCA57-B0C6-433D-90C9-691C090AC46F")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IBSFileClnXEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(201)]
        void OnClosed();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(202)]
        void OnCloseStreamDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(203)]
        void OnConnected();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(204)]
        void OnCreateFolderDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(205)]
        void OnDeleteFileDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(206)]
        void OnDeleteFolderDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(207)]
        void OnDisconnected();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(208)]
        void OnDownloadDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(209)]
        void OnDownloadProgress([In] int aCountLo, [In] int aCountHi, [In] int aSizeLo, [In] int aSizeHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(210)]
        void OnFileSizeDone([In] int aCode, [In] int aSizeLo, [In] int aSizeHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(211)]
        void OnFileTimeDone([In] int aCode, [In] int aTimeLo, [In] int aTimeHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(212)]
        void OnHaveFindFile([In] [MarshalAs(UnmanagedType.BStr)] string aName, [In] int aSizeLo, [In] int aSizeHi, [In] int aTimeLo, [In] int aTimeHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(213)]
        void OnHaveListItem([In] [MarshalAs(UnmanagedType.BStr)] string aName, [In] bool aFolder, [In] int aSizeLo, [In] int aSizeHi, [In] int aTimeLo, [In] int aTimeHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(214)]
        void OnListFolderDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(215)]
        void OnOpenStreamDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(216)]
        void OnReadStreamDone([In] int aCode, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object aBlock);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(217)]
        void OnRenameFileDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(218)]
        void OnRenameFolderDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(219)]
        void OnSigninDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(220)]
        void OnSignoutDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(221)]
        void OnSearchDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(222)]
        void OnSearchProgress([In] int aCount);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(223)]
        void OnStreamSizeDone([In] int aCode, [In] int aSizeLo, [In] int aSizeHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(224)]
        void OnStreamPositionDone([In] int aCode, [In] int aSizeLo, [In] int aSizeHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(225)]
        void OnSeekStreamDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(226)]
        void OnUnzipDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(227)]
        void OnUnzipProgress([In] int aFileCount, [In] int aFileTotal, [In] int aByteCountLo, [In] int aByteCountHi, [In] int aByteTotalLo, [In] int aByteTotalHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(228)]
        void OnUploadDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(229)]
        void OnUploadProgress([In] int aCountLo, [In] int aCountHi, [In] int aSizeLo, [In] int aSizeHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(230)]
        void OnWriteStreamDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(231)]
        void OnZipDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(232)]
        void OnZipProgress([In] int aFileCount, [In] int aFileTotal, [In] int aByteCountLo, [In] int aByteCountHi, [In] int aByteTotalLo, [In] int aByteTotalHi);
    }

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnCloseStreamDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnClosedEventHandler();

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnConnectedEventHandler();

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnCreateFolderDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnDeleteFileDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnDeleteFolderDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnDisconnectedEventHandler();

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnDownloadDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnDownloadProgressEventHandler([In] int aCountLo, [In] int aCountHi, [In] int aSizeLo, [In] int aSizeHi);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnFileSizeDoneEventHandler([In] int aCode, [In] int aSizeLo, [In] int aSizeHi);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnFileTimeDoneEventHandler([In] int aCode, [In] int aTimeLo, [In] int aTimeHi);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnHaveFindFileEventHandler([In] [MarshalAs(UnmanagedType.BStr)] string aName, [In] int aSizeLo, [In] int aSizeHi, [In] int aTimeLo, [In] int aTimeHi);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnHaveListItemEventHandler([In] [MarshalAs(UnmanagedType.BStr)] string aName, [In] bool aFolder, [In] int aSizeLo, [In] int aSizeHi, [In] int aTimeLo, [In] int aTimeHi);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnListFolderDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnOpenStreamDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnReadStreamDoneEventHandler([In] int aCode, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object aBlock);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnRenameFileDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnRenameFolderDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnSearchDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnSearchProgressEventHandler([In] int aCount);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnSeekStreamDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnSigninDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnSignoutDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnStreamPositionDoneEventHandler([In] int aCode, [In] int aSizeLo, [In] int aSizeHi);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnStreamSizeDoneEventHandler([In] int aCode, [In] int aSizeLo, [In] int aSizeHi);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnUnzipDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnUnzipProgressEventHandler([In] int aFileCount, [In] int aFileTotal, [In] int aByteCountLo, [In] int aByteCountHi, [In] int aByteTotalLo, [In] int aByteTotalHi);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnUploadDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnUploadProgressEventHandler([In] int aCountLo, [In] int aCountHi, [In] int aSizeLo, [In] int aSizeHi);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnWriteStreamDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnZipDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public delegate void IBSFileClnXEvents_OnZipProgressEventHandler([In] int aFileCount, [In] int aFileTotal, [In] int aByteCountLo, [In] int aByteCountHi, [In] int aByteTotalLo, [In] int aByteTotalHi);
}
