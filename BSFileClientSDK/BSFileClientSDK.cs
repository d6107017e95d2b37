#pragma warning disable 1591

using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace BSFileClientSDK
{
    /// <summary>
    /// ComImport with this Guid binds the interface to an existing COM IID instead of defining a
    /// new one, and InterfaceIsIDispatch makes every call late-bound through IDispatch. Both the
    /// Guid and the DispIds must match the COM type library exactly, so renaming or reordering
    /// members here is safe only if those attributes stay as they are.
    /// </summary>
    [ComImport]
    [Guid("465123B6-4E33-4B62-905C-8A8A5905B4AF")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IBSFileClnX
    {
        /// <summary>
        /// Read-only through this interface, like Connected, Connecting, Signedin, Username,
        /// ServerAddress, ServerPort, IPList, AlignDisabled and VisibleDockClientCount. Assigning
        /// to any of them will not compile. The property attribute and the getter repeat the same
        /// DispId, and the two must be kept equal when editing.
        /// </summary>
        [DispId(233)]
        int LastError
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(233)]
            get;
        }

        /// <summary>
        /// Connected and Connecting are separate flags that can be read together to tell a finished
        /// connection from one that is still being set up.
        /// </summary>
        [DispId(234)]
        bool Connected
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(234)]
            get;
        }

        [DispId(235)]
        bool Connecting
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(235)]
            get;
        }

        /// <summary>
        /// Signedin is read-only. The interface changes sign-in state only through SignIn and
        /// SignOut, whose outcomes pair with the OnSigninDone and OnSignoutDone events.
        /// </summary>
        [DispId(236)]
        bool Signedin
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(236)]
            get;
        }

        /// <summary>
        /// The string is marshaled back as a BSTR, and the interop layer converts it to a managed
        /// string. The same return marshaling applies to every string getter in this interface.
        /// </summary>
        [DispId(237)]
        string Username
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(237)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// ServerAddress and ServerPort have no setters, so the address and port are supplied as
        /// the arguments of Connect.
        /// </summary>
        [DispId(238)]
        string ServerAddress
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(238)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        [DispId(239)]
        int ServerPort
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(239)]
            get;
        }

        /// <summary>
        /// SecurityMode is a read-write int. Its accepted values are not defined in this
        /// declaration, so any value written is passed to the COM object unchecked on the managed
        /// side.
        /// </summary>
        [DispId(240)]
        int SecurityMode
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(240)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(240)]
            set;
        }

        /// <summary>
        /// The key properties, PublicKey, PrivateKey and SecretKey, are read-write BSTR strings.
        /// The param MarshalAs on each setter marshals the assigned value as a BSTR.
        /// </summary>
        [DispId(241)]
        string PublicKey
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(241)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(241)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(242)]
        string PrivateKey
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(242)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(242)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// GenerateKeypair returns a public and private key as out strings rather than assigning
        /// these properties, so a caller that wants the new pair in effect has to write it back
        /// through the setters.
        /// </summary>
        [DispId(243)]
        string SecretKey
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(243)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(243)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(244)]
        bool UseCompression
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(244)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(244)]
            set;
        }

        /// <summary>
        /// BindIP is writable, while IPList beside it is only readable.
        /// </summary>
        [DispId(245)]
        string BindIP
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(245)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(245)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// IPList is a single string. Its format is not defined in this declaration, so a caller
        /// must split it however the COM object produces it.
        /// </summary>
        [DispId(246)]
        string IPList
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(246)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// ResumeDownload and ResumeUpload are independent boolean switches, one for each transfer
        /// direction.
        /// </summary>
        [DispId(247)]
        bool ResumeDownload
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(247)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(247)]
            set;
        }

        [DispId(248)]
        bool ResumeUpload
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(248)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(248)]
            set;
        }

        /// <summary>
        /// The four Socks properties, protocol, server, port and username/password, are all
        /// read-write. They are plain values that are set separately, with no grouping call in this
        /// interface.
        /// </summary>
        [DispId(249)]
        string SocksProtocol
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(249)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(249)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(250)]
        string SocksServer
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(250)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(250)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(251)]
        int SocksPort
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(251)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(251)]
            set;
        }

        [DispId(252)]
        string SocksUsername
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(252)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(252)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(253)]
        string SocksPassword
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(253)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(253)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// TransferSuffix is a read-write BSTR string passed through unchanged.
        /// </summary>
        [DispId(254)]
        string TransferSuffix
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(254)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(254)]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// DoubleBuffered, AlignDisabled and VisibleDockClientCount are control-level properties
        /// that live on the same dispatch interface as the file-transfer members.
        /// </summary>
        [DispId(255)]
        bool DoubleBuffered
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(255)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(255)]
            set;
        }

        [DispId(256)]
        bool AlignDisabled
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(256)]
            get;
        }

        [DispId(257)]
        int VisibleDockClientCount
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(257)]
            get;
        }

        /// <summary>
        /// -514 is the standard stock DISPID_ENABLED, which is why this property breaks the 233–257
        /// run of DispIds.
        /// </summary>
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

        /// <summary>
        /// Visible uses DispId 263, which leaves 258–262 unused in this interface.
        /// </summary>
        [DispId(263)]
        bool Visible
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(263)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(263)]
            set;
        }

        /// <summary>
        /// The methods from here on carry no DispId attribute, unlike the properties and events.
        /// Their dispatch identifiers therefore come from the COM object rather than from this
        /// declaration.
        /// </summary>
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

        /// <summary>
        /// Zip and Unzip each take two BSTR strings and return bool. Their progress and completion
        /// arrive through OnZipProgress/OnZipDone and OnUnzipProgress/OnUnzipDone, and CancelZip
        /// and CancelUnzip pair with them.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Zip([In] [MarshalAs(UnmanagedType.BStr)] string aArchive, [In] [MarshalAs(UnmanagedType.BStr)] string aFiles);

        /// <summary>
        /// The block is passed as an object marshaled with UnmanagedType.Struct, so it crosses as a
        /// VARIANT. Whatever the caller puts in it must be convertible to a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool WriteStream([In] [MarshalAs(UnmanagedType.Struct)] object aBlock);

        /// <summary>
        /// Upload and Download each take a file string and a folder string. They pair with the
        /// Progress and Done events of the same stem and with CancelUpload and CancelDownload.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Upload([In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [MarshalAs(UnmanagedType.BStr)] string aFolder);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Unzip([In] [MarshalAs(UnmanagedType.BStr)] string aArchive, [In] [MarshalAs(UnmanagedType.BStr)] string aFolder);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool StopSearch();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool SignOut();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool SignIn([In] [MarshalAs(UnmanagedType.BStr)] string aUsername, [In] [MarshalAs(UnmanagedType.BStr)] string aPassword);

        /// <summary>
        /// The 64-bit offset is split across two ints. The value is ((long)aOffsetHi &lt;&lt; 32) |
        /// (uint)aOffsetLo, and in the other direction aOffsetLo = (int)offset and aOffsetHi =
        /// (int)(offset &gt;&gt; 32). For example, offset 5_000_000_000 gives Hi = 1 and Lo =
        /// 705_032_704. The meaning of aOrigin's values is not defined here.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool SeekStream([In] int aOffsetLo, [In] int aOffsetHi, [In] int aOrigin);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Search([In] [MarshalAs(UnmanagedType.BStr)] string aFolder, [In] [MarshalAs(UnmanagedType.BStr)] string aFiles, [In] [MarshalAs(UnmanagedType.BStr)] string aText);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool RenameFolder([In] [MarshalAs(UnmanagedType.BStr)] string aOldFolder, [In] [MarshalAs(UnmanagedType.BStr)] string aNewFolder);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool RenameFile([In] [MarshalAs(UnmanagedType.BStr)] string aOldFile, [In] [MarshalAs(UnmanagedType.BStr)] string aNewFile);

        /// <summary>
        /// ReadStream takes only a length. The data comes back as the VARIANT aBlock of
        /// OnReadStreamDone, not as a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool ReadStream([In] int aLength);

        /// <summary>
        /// OpenStream takes a file name and an int flags value, and its completion pairs with
        /// OnOpenStreamDone. The read, write, seek, size and position calls on the stream act on
        /// whatever this call opened, until CloseStream.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool OpenStream([In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] int aFlags);

        /// <summary>
        /// NeedStreamSize and NeedStreamPosition take no arguments. Their values arrive as Lo/Hi
        /// pairs in OnStreamSizeDone and OnStreamPositionDone.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool NeedStreamSize();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool NeedStreamPosition();

        /// <summary>
        /// NeedFileTime and NeedFileSize take a file name. Their results come back as Lo/Hi pairs
        /// in OnFileTimeDone and OnFileSizeDone.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool NeedFileTime([In] [MarshalAs(UnmanagedType.BStr)] string aFile);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool NeedFileSize([In] [MarshalAs(UnmanagedType.BStr)] string aFile);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool ListFolder([In] [MarshalAs(UnmanagedType.BStr)] string aFolder);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Download([In] [MarshalAs(UnmanagedType.BStr)] string aFile, [In] [MarshalAs(UnmanagedType.BStr)] string aFolder);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool DeleteFolder([In] [MarshalAs(UnmanagedType.BStr)] string aFolder);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool DeleteFile([In] [MarshalAs(UnmanagedType.BStr)] string aFile);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Disconnect();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool CreateFolder([In] [MarshalAs(UnmanagedType.BStr)] string aFolder);

        /// <summary>
        /// The target address and port are passed here because ServerAddress and ServerPort are
        /// read-only. The port is an int, and nothing on the managed side checks its range.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Connect([In] [MarshalAs(UnmanagedType.BStr)] string aAddr, [In] int aPort);

        /// <summary>
        /// CloseStream pairs with OnCloseStreamDone and ends the stream opened by OpenStream.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool CloseStream();

        /// <summary>
        /// Each Cancel method takes no arguments and names the operation it targets, so there is
        /// one for each of Zip, Upload, Unzip and Download.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool CancelZip();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool CancelUpload();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool CancelUnzip();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool CancelDownload();

        /// <summary>
        /// TakeFingerprint is the only method that returns a string. The BSTR result is converted
        /// to a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string TakeFingerprint([In] [MarshalAs(UnmanagedType.BStr)] string aPublicKey);

        /// <summary>
        /// Both keys come back as out BSTR parameters, which the marshaler converts to managed
        /// strings. The bool return is separate from those two values.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool GenerateKeypair([MarshalAs(UnmanagedType.BStr)] out string aPublicKey, [MarshalAs(UnmanagedType.BStr)] out string aPrivateKey);

        /// <summary>
        /// Paint, AboutBox, SetSubComponent and the right-to-left queries are control plumbing that
        /// sit alongside the file operations on one interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Paint();
    }


    /// <summary>
    /// This is the source interface for the control's outgoing calls. A .NET client receives them
    /// by implementing or sinking this dispinterface through COM connection points, with each
    /// DispId from 201 to 232 naming one event. Its IID must match the control's type library.
    /// </summary>
    [ComImport]
    [Guid("7D0BCA57-B0C6-433D-90C9-691C090AC46F")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IBSFileClnXEvents
    {
        /// <summary>
        /// OnClosed, OnConnected and OnDisconnected carry no arguments. Every other event carries
        /// at least an int code or count.
        /// </summary>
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

        /// <summary>
        /// Both the transferred count and the total size arrive as Lo/Hi halves. For example, count
        /// = ((long)aCountHi &lt;&lt; 32) | (uint)aCountLo, so Lo = -1 and Hi = 0 means
        /// 4_294_967_295 rather than -1. The same cast applies to OnUploadProgress.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(209)]
        void OnDownloadProgress([In] int aCountLo, [In] int aCountHi, [In] int aSizeLo, [In] int aSizeHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(210)]
        void OnFileSizeDone([In] int aCode, [In] int aSizeLo, [In] int aSizeHi);

        /// <summary>
        /// The time also arrives as two ints. They combine into one 64-bit value the same way as
        /// the sizes, and the unit of that value is not defined in this declaration.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(211)]
        void OnFileTimeDone([In] int aCode, [In] int aTimeLo, [In] int aTimeHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(212)]
        void OnHaveFindFile([In] [MarshalAs(UnmanagedType.BStr)] string aName, [In] int aSizeLo, [In] int aSizeHi, [In] int aTimeLo, [In] int aTimeHi);

        /// <summary>
        /// Each listed entry arrives as its own event, with a name, a folder flag, a Lo/Hi size and
        /// a Lo/Hi time. OnListFolderDone follows with an int code.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(213)]
        void OnHaveListItem([In] [MarshalAs(UnmanagedType.BStr)] string aName, [In] bool aFolder, [In] int aSizeLo, [In] int aSizeHi, [In] int aTimeLo, [In] int aTimeHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(214)]
        void OnListFolderDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(215)]
        void OnOpenStreamDone([In] int aCode);

        /// <summary>
        /// aBlock is an in/out VARIANT passed by reference, so a handler may both read the returned
        /// block and replace it.
        /// </summary>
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

        /// <summary>
        /// OnSearchProgress carries a single int count with no Hi half, unlike the transfer
        /// progress events. Each match arrives through OnHaveFindFile, and OnSearchDone carries the
        /// final code.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(222)]
        void OnSearchProgress([In] int aCount);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(223)]
        void OnStreamSizeDone([In] int aCode, [In] int aSizeLo, [In] int aSizeHi);

        /// <summary>
        /// Although the parameters are named aSizeLo and aSizeHi, this event reports the stream
        /// position for NeedStreamPosition. The halves combine as in the size events.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(224)]
        void OnStreamPositionDone([In] int aCode, [In] int aSizeLo, [In] int aSizeHi);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(225)]
        void OnSeekStreamDone([In] int aCode);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(226)]
        void OnUnzipDone([In] int aCode);

        /// <summary>
        /// File counts are plain ints, while byte counts and totals are Lo/Hi pairs. For example, a
        /// percentage of bytes is (double)bytes / total after each is rebuilt from its halves, with
        /// a zero total handled separately to avoid dividing by zero. OnZipProgress uses the same
        /// layout.
        /// </summary>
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

    /// <summary>
    /// Each delegate repeats the parameter list of one IBSFileClnXEvents method, including its
    /// MarshalAs attributes, so a handler can be attached per event. ComVisible(false) keeps these
    /// managed delegate types from being exposed to COM.
    /// </summary>
    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnCloseStreamDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnClosedEventHandler();

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnConnectedEventHandler();

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnCreateFolderDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnDeleteFileDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnDeleteFolderDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnDisconnectedEventHandler();

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnDownloadDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnDownloadProgressEventHandler([In] int aCountLo, [In] int aCountHi, [In] int aSizeLo, [In] int aSizeHi);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnFileSizeDoneEventHandler([In] int aCode, [In] int aSizeLo, [In] int aSizeHi);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnFileTimeDoneEventHandler([In] int aCode, [In] int aTimeLo, [In] int aTimeHi);

    /// <summary>
    /// This delegate mirrors OnHaveFindFile, with a BSTR name followed by Lo/Hi pairs for size and
    /// time.
    /// </summary>
    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnHaveFindFileEventHandler([In] [MarshalAs(UnmanagedType.BStr)] string aName, [In] int aSizeLo, [In] int aSizeHi, [In] int aTimeLo, [In] int aTimeHi);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnHaveListItemEventHandler([In] [MarshalAs(UnmanagedType.BStr)] string aName, [In] bool aFolder, [In] int aSizeLo, [In] int aSizeHi, [In] int aTimeLo, [In] int aTimeHi);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnListFolderDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnOpenStreamDoneEventHandler([In] int aCode);

    /// <summary>
    /// The ref object parameter keeps the in/out VARIANT semantics of OnReadStreamDone, so the
    /// handler's assignment to aBlock is passed back.
    /// </summary>
    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnReadStreamDoneEventHandler([In] int aCode, [In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object aBlock);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnRenameFileDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnRenameFolderDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnSearchDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnSearchProgressEventHandler([In] int aCount);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnSeekStreamDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnSigninDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnSignoutDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnStreamPositionDoneEventHandler([In] int aCode, [In] int aSizeLo, [In] int aSizeHi);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnStreamSizeDoneEventHandler([In] int aCode, [In] int aSizeLo, [In] int aSizeHi);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnUnzipDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnUnzipProgressEventHandler([In] int aFileCount, [In] int aFileTotal, [In] int aByteCountLo, [In] int aByteCountHi, [In] int aByteTotalLo, [In] int aByteTotalHi);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnUploadDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnUploadProgressEventHandler([In] int aCountLo, [In] int aCountHi, [In] int aSizeLo, [In] int aSizeHi);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnWriteStreamDoneEventHandler([In] int aCode);

    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnZipDoneEventHandler([In] int aCode);

    /// <summary>
    /// The last delegate mirrors OnZipProgress. If an event signature is changed, its delegate here
    /// has to change with it, or the handler will no longer match.
    /// </summary>
    [ComVisible(false)]
    public delegate void IBSFileClnXEvents_OnZipProgressEventHandler([In] int aFileCount, [In] int aFileTotal, [In] int aByteCountLo, [In] int aByteCountHi, [In] int aByteTotalLo, [In] int aByteTotalHi);
}
