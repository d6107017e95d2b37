#pragma warning disable 1591

using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace bsFileServerSDK
{
    [ComImport]
    [Guid("B1F0A43E-7C1D-4E55-9B0B-3C2D6A5E8F21")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IBSFileSrvX
    {
        [DispId(214)]
        int LastError
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(214)]
            get;
        }

        [DispId(215)]
        int ListeningPort
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(215)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(215)]
            set;
        }

        [DispId(216)]
        bool Running
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(216)]
            get;
        }

        [DispId(217)]
        int SecurityMode
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(217)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(217)]
            set;
        }

        [DispId(218)]
        string PublicKey
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(218)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(218)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(219)]
        string PrivateKey
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(219)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(219)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(220)]
        string SecretKey
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(220)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(220)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(221)]
        string Fingerprints
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(221)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(221)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(222)]
        string BindIP
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(222)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(222)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(223)]
        string LocalIP
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(223)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        [DispId(224)]
        string TransferSuffix
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(224)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(224)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(225)]
        bool UseCompression
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(225)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(225)]
            set;
        }

        [DispId(226)]
        bool DoubleBuffered
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(226)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(226)]
            set;
        }

        [DispId(227)]
        bool AlignDisabled
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(227)]
            get;
        }

        [DispId(228)]
        int VisibleDockClientCount
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(228)]
            get;
        }

        [DispId(-514)]
        bool Enabled
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(-514)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(-514)]
            set;
        }

        [DispId(234)]
        bool Visible
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(234)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(234)]
            set;
        }

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AboutBox();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetSubComponent([In] bool isSubComponent);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool UseRightToLeftScrollBar();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool UseRightToLeftReading();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool IsRightToLeft();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void InitiateAction();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int DrawTextBiDiModeFlagsReadingOnly();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Stop();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Start();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetMoniker([In] int handle, [In] int moniker);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RemoveClient([In] int handle);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetUsername([In] int handle);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetMoniker([In] int handle);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetClientPort([In] int handle);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetClientAddress([In] int handle);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool ClientSignedin([In] int handle);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool ClientConnected([In] int handle);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string TakeFingerprint([In] [MarshalAs(UnmanagedType.BStr)] string aPublicKey);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool GenerateKeypair([MarshalAs(UnmanagedType.BStr)] out string aPublicKey, [MarshalAs(UnmanagedType.BStr)] out string aPrivateKey);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Paint();
    }

    [ComImport]
    [Guid("6421EE60-909E-4A20-8E9D-E324E2283AC9")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IBSFileSrvXEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(201)]
        void OnNewClient([In] int aHandle);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(202)]
        void OnClientDisconnected([In] int aHandle);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(203)]
        void OnSignin([In] int aHandle);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(204)]
        void OnSignout([In] int aHandle);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(205)]
        void OnNeedPassword([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aUsername, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aPassword);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(206)]
        void OnNeedListFolder([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFolder, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFolder);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(207)]
        void OnNeedCreateFolder([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFolder, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFolder);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(208)]
        void OnNeedDeleteFolder([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFolder, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFolder);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(209)]
        void OnNeedSearch([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFolder, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFolder);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(210)]
        void OnNeedDeleteFile([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFile);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(211)]
        void OnNeedDownload([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFile);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(212)]
        void OnNeedUpload([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFile);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(213)]
        void OnNeedFileSize([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFile);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(214)]
        void OnNeedFileTime([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFile);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(215)]
        void OnNeedOpenStream([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFile);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(216)]
        void OnNeedRenameFolder([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aOldFolder, [In] [MarshalAs(UnmanagedType.BStr)] string aNewFolder, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalOldFolder, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalNewFolder);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(217)]
        void OnNeedRenameFile([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aOldFile, [In] [MarshalAs(UnmanagedType.BStr)] string aNewFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalOldFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalNewFile);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(218)]
        void OnNeedZip([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aArchive, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalArchive);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(219)]
        void OnNeedUnzip([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aArchive, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalArchive);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(220)]
        void OnListFolderDone([In] int aHandle, [In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(221)]
        void OnDownloadDone([In] int aHandle, [In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(222)]
        void OnUploadDone([In] int aHandle, [In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(223)]
        void OnSearchDone([In] int aHandle, [In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(224)]
        void OnZipDone([In] int aHandle, [In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(225)]
        void OnUnzipDone([In] int aHandle, [In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(226)]
        void OnStreamClosed([In] int aHandle, [In] int aCode);
    }

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnClientDisconnectedEventHandler([In] int aHandle);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnDownloadDoneEventHandler([In] int aHandle, [In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnListFolderDoneEventHandler([In] int aHandle, [In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedCreateFolderEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFolder, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFolder);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedDeleteFileEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFile);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedDeleteFolderEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFolder, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFolder);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedDownloadEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFile);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedFileSizeEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFile);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedFileTimeEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFile);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedListFolderEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFolder, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFolder);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedOpenStreamEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFile);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedPasswordEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aUsername, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aPassword);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedRenameFileEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aOldFile, [In] [MarshalAs(UnmanagedType.BStr)] string aNewFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalOldFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalNewFile);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedRenameFolderEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aOldFolder, [In] [MarshalAs(UnmanagedType.BStr)] string aNewFolder, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalOldFolder, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalNewFolder);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedSearchEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFolder, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFolder);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedUnzipEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aArchive, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalArchive);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedUploadEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalFile);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNeedZipEventHandler([In] int aHandle, [In] [MarshalAs(UnmanagedType.BStr)] string aArchive, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string aLocalArchive);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnNewClientEventHandler([In] int aHandle);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnSearchDoneEventHandler([In] int aHandle, [In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnSigninEventHandler([In] int aHandle);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnSignoutEventHandler([In] int aHandle);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnStreamClosedEventHandler([In] int aHandle, [In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnUnzipDoneEventHandler([In] int aHandle, [In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnUploadDoneEventHandler([In] int aHandle, [In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileSrvXEvents_OnZipDoneEventHandler([In] int aHandle, [In] int aCode);

    [ComEventInterface(typeof(IBSFileSrvXEvents), typeof(IBSFileSrvXEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface IBSFileSrvXEvents_Event
    {
        void add_OnNewClient(IBSFileSrvXEvents_OnNewClientEventHandler h);

        void remove_OnNewClient(IBSFileSrvXEvents_OnNewClientEventHandler h);

        void add_OnClientDisconnected(IBSFileSrvXEvents_OnClientDisconnectedEventHandler h);

        void remove_OnClientDisconnected(IBSFileSrvXEvents_OnClientDisconnectedEventHandler h);

        void add_OnSignin(IBSFileSrvXEvents_OnSigninEventHandler h);

        void remove_OnSignin(IBSFileSrvXEvents_OnSigninEventHandler h);

        void add_OnSignout(IBSFileSrvXEvents_OnSignoutEventHandler h);

        void remove_OnSignout(IBSFileSrvXEvents_OnSignoutEventHandler h);

        void add_OnNeedPassword(IBSFileSrvXEvents_OnNeedPasswordEventHandler h);

        void remove_OnNeedPassword(IBSFileSrvXEvents_OnNeedPasswordEventHandler h);

        void add_OnNeedListFolder(IBSFileSrvXEvents_OnNeedListFolderEventHandler h);

        void remove_OnNeedListFolder(IBSFileSrvXEvents_OnNeedListFolderEventHandler h);

        void add_OnNeedCreateFolder(IBSFileSrvXEvents_OnNeedCreateFolderEventHandler h);

        void remove_OnNeedCreateFolder(IBSFileSrvXEvents_OnNeedCreateFolderEventHandler h);

        void add_OnNeedDeleteFolder(IBSFileSrvXEvents_OnNeedDeleteFolderEventHandler h);

        void remove_OnNeedDeleteFolder(IBSFileSrvXEvents_OnNeedDeleteFolderEventHandler h);

        void add_OnNeedSearch(IBSFileSrvXEvents_OnNeedSearchEventHandler h);

        void remove_OnNeedSearch(IBSFileSrvXEvents_OnNeedSearchEventHandler h);

        void add_OnNeedDeleteFile(IBSFileSrvXEvents_OnNeedDeleteFileEventHandler h);

        void remove_OnNeedDeleteFile(IBSFileSrvXEvents_OnNeedDeleteFileEventHandler h);

        void add_OnNeedDownload(IBSFileSrvXEvents_OnNeedDownloadEventHandler h);

        void remove_OnNeedDownload(IBSFileSrvXEvents_OnNeedDownloadEventHandler h);

        void add_OnNeedUpload(IBSFileSrvXEvents_OnNeedUploadEventHandler h);

        void remove_OnNeedUpload(IBSFileSrvXEvents_OnNeedUploadEventHandler h);

        void add_OnNeedFileSize(IBSFileSrvXEvents_OnNeedFileSizeEventHandler h);

        void remove_OnNeedFileSize(IBSFileSrvXEvents_OnNeedFileSizeEventHandler h);

        void add_OnNeedFileTime(IBSFileSrvXEvents_OnNeedFileTimeEventHandler h);

        void remove_OnNeedFileTime(IBSFileSrvXEvents_OnNeedFileTimeEventHandler h);

        void add_OnNeedOpenStream(IBSFileSrvXEvents_OnNeedOpenStreamEventHandler h);

        void remove_OnNeedOpenStream(IBSFileSrvXEvents_OnNeedOpenStreamEventHandler h);

        void add_OnNeedRenameFolder(IBSFileSrvXEvents_OnNeedRenameFolderEventHandler h);

        void remove_OnNeedRenameFolder(IBSFileSrvXEvents_OnNeedRenameFolderEventHandler h);

        void add_OnNeedRenameFile(IBSFileSrvXEvents_OnNeedRenameFileEventHandler h);

        void remove_OnNeedRenameFile(IBSFileSrvXEvents_OnNeedRenameFileEventHandler h);

        void add_OnNeedZip(IBSFileSrvXEvents_OnNeedZipEventHandler h);

        void remove_OnNeedZip(IBSFileSrvXEvents_OnNeedZipEventHandler h);

        void add_OnNeedUnzip(IBSFileSrvXEvents_OnNeedUnzipEventHandler h);

        void remove_OnNeedUnzip(IBSFileSrvXEvents_OnNeedUnzipEventHandler h);

        void add_OnListFolderDone(IBSFileSrvXEvents_OnListFolderDoneEventHandler h);

        void remove_OnListFolderDone(IBSFileSrvXEvents_OnListFolderDoneEventHandler h);

        void add_OnDownloadDone(IBSFileSrvXEvents_OnDownloadDoneEventHandler h);

        void remove_OnDownloadDone(IBSFileSrvXEvents_OnDownloadDoneEventHandler h);

        void add_OnUploadDone(IBSFileSrvXEvents_OnUploadDoneEventHandler h);

        void remove_OnUploadDone(IBSFileSrvXEvents_OnUploadDoneEventHandler h);

        void add_OnSearchDone(IBSFileSrvXEvents_OnSearchDoneEventHandler h);

        void remove_OnSearchDone(IBSFileSrvXEvents_OnSearchDoneEventHandler h);

        void add_OnZipDone(IBSFileSrvXEvents_OnZipDoneEventHandler h);

        void remove_OnZipDone(IBSFileSrvXEvents_OnZipDoneEventHandler h);

        void add_OnUnzipDone(IBSFileSrvXEvents_OnUnzipDoneEventHandler h);

        void remove_OnUnzipDone(IBSFileSrvXEvents_OnUnzipDoneEventHandler h);

        void add_OnStreamClosed(IBSFileSrvXEvents_OnStreamClosedEventHandler h);

        void remove_OnStreamClosed(IBSFileSrvXEvents_OnStreamClosedEventHandler h);
    }
}
