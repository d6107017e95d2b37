' Windows Forms window that drives the FileCln control to browse a remote server's folders and to
' create, rename, delete, upload and download files there. Each user action calls an asynchronous
' FileCln method; when that call returns True, a matching Now* flag is set, and the matching
' FileCln_On*Done event clears it, reports the result code and usually relists the current folder.
' UpdateStatus and UpdateButtons rebuild every button's enabled state from the connection state,
' the Now* flags and the selected row, so they run after each state change. A session runs
' Connect, then OnConnected signs in with empty credentials, then OnSigninDone lists the root "\".
' txtFolder holds the current remote path and is the base for every server path built with
' AddSlash.
Option Strict Off
Option Explicit On 
Friend Class CFrmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created once in Load and reused, so host, port and key text persist between connects;
    ''' OnClosed also reads its host and port for the error text.
    ''' </summary>
    Private fConnect As CFrmConnect
    ''' <summary>
    ''' These ImageIndex values are the only way the code tells folder rows from file rows in
    ''' lvFiles.
    ''' </summary>
    Private Const FolderImgIdx As Integer = 0
    Private Const FileImgIdx As Integer = 1
    ''' <summary>
    ''' Holds the remote file name, not the local path, for the download status text; UpldFile holds
    ''' the full local path, and UpldFol holds the remote folder that was current when the upload
    ''' started.
    ''' </summary>
    Private DnldFile As String
    Private UpldFile As String
    Private UpldFol As String
    ''' <summary>
    ''' Each Now* flag is True from a successful start call until its Done event; while it is set,
    ''' UpdateButtons disables the matching button so a second request of that kind is not started.
    ''' NowList also stops ListFolder from running again before OnListFolderDone.
    ''' </summary>
    Private NowList As Boolean
    Private NowCreate As Boolean
    Private NowDownload As Boolean
    Private NowUpload As Boolean
    Private NowRenameFolder As Boolean
    Private NowDeleteFolder As Boolean
    Private NowRenameFile As Boolean
    Private NowDeleteFile As Boolean

    ''' <summary>
    ''' The two 32-bit halves of a 100-ns tick count; the fields are 64-bit Long here, so
    ''' FileTimeToDate maps negative values back to their unsigned 32-bit value.
    ''' </summary>
    Public Structure FILETIME
        Dim dwLowDateTime As Long
        Dim dwHighDateTime As Long
    End Structure
    ''' <summary>
    ''' Binds the ANSI Win32 MessageBox; ShowMessage calls it with no owner window.
    ''' </summary>
    Private Declare Function MessageBox Lib "user32" Alias "MessageBoxA" (ByVal hwnd As IntPtr, ByVal lpText As String, ByVal lpCaption As String, ByVal wType As Integer) As Integer

    ''' <summary>
    ''' Windows Forms and hosted ActiveX controls need a single-threaded apartment, hence STAThread
    ''' on the entry point.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New CFrmMain)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The empty-string guard keeps Mid from being called with a start of 0; for example,
    ''' AddSlash("") calls SubStr("", 0, 1), gets "", and returns "\".
    ''' </summary>
    Private Function SubStr(ByVal aPath As String, ByVal aFrom As Integer, ByVal aLen As Integer) As String

        If aPath = "" Then
            SubStr = ""
        Else
            SubStr = Mid(aPath, aFrom, aLen)
        End If

    End Function

    ''' <summary>
    ''' Examples: "\docs" gives "\docs\", and "\" stays "\", so joining a name never doubles the
    ''' separator at the root.
    ''' </summary>
    Private Function AddSlash(ByVal aPath As String) As String

        If SubStr(aPath, aPath.Length, 1) = "\" Then
            AddSlash = aPath
        Else
            AddSlash = aPath & "\"
        End If

    End Function

    ''' <summary>
    ''' Drops one trailing backslash: "\a\b\" gives "\a\b", and "\a\b" is returned unchanged.
    ''' </summary>
    Private Function SlashOff(ByVal aPath As String) As String

        If Mid(aPath, aPath.Length, 1) = "\" Then
            SlashOff = Mid(aPath, 1, aPath.Length - 1)
        Else
            SlashOff = aPath
        End If

    End Function

    ''' <summary>
    ''' Examples: "a" gives "\a", and "" gives "\" because Mid("", 1, 1) is "". GoUpFolder relies on
    ''' this to land on the root.
    ''' </summary>
    Private Function PreSlash(ByVal aPath As String) As String

        If Mid(aPath, 1, 1) = "\" Then
            PreSlash = aPath
        Else
            PreSlash = "\" & aPath
        End If

    End Function

    Private Sub ShowMessage(ByVal aText As String, ByVal aCaption As String)

        ' &H1000 is MB_SYSTEMMODAL, so the box stays above other windows even though no owner is
        ' passed.
        MessageBox(0, aText, aCaption, &H1000)

    End Sub

    ''' <summary>
    ''' Dir returns a non-empty name when the path matches with the Directory attribute; errors from
    ''' a bad path are suppressed, leaving ret empty, so the result is False.
    ''' </summary>
    Private Function DirExists(ByRef aDir As String) As Boolean
        Dim ret As String
        On Error Resume Next
        ret = Dir(aDir, Microsoft.VisualBasic.FileAttribute.Directory)
        On Error GoTo 0
        DirExists = (ret <> "")
    End Function


    ''' <summary>
    ''' InStrRev returns 0 when there is no separator, so the whole string comes back;
    ''' "C:\tmp\a.txt" gives "a.txt".
    ''' </summary>
    Private Function ExtractFileName(ByVal vStrFullPath As String) As String
        Dim intBackSlash As Long
        intBackSlash = InStrRev(vStrFullPath, System.IO.Path.DirectorySeparatorChar)
        ExtractFileName = Mid(vStrFullPath, intBackSlash + 1)
    End Function


    ''' <summary>
    ''' Keeps the trailing separator: "C:\tmp\a.txt" gives "C:\tmp\", and a string with no separator
    ''' gives "".
    ''' </summary>
    Private Function ExtractFilePath(ByVal vStrFullPath As String) As String
        Dim intBackSlash As Long
        intBackSlash = InStrRev(vStrFullPath, System.IO.Path.DirectorySeparatorChar)
        ExtractFilePath = Mid(vStrFullPath, 1, intBackSlash)
    End Function


    ''' <summary>
    ''' The &gt; "" test is True for any non-empty name; an empty name falls back to "Guest", which
    ''' is what appears after the empty-credential sign-in in OnConnected.
    ''' </summary>
    Private Function GetUsername() As String

        Dim ret As String = FileCln.Username

        If ret > "" Then
        Else
            ret = "Guest"
        End If

        GetUsername = ret

    End Function

    ''' <summary>
    ''' Converts a FILETIME (100-ns ticks since 1601-01-01 UTC) to a local Date. The whole hours
    ''' and the leftover seconds are added in two separate steps, and the sum is turned from UTC to
    ''' local time. The ".." row passes zeros, so it shows the base date in local time.
    ''' </summary>
    Private Function FileTimeToDate(ByVal ft As FILETIME) As Date
        Dim Hour As Double
        Dim lo As Double
        Dim hi As Double
        Dim secs As Double

        If ft.dwLowDateTime < 0 Then
            lo = 2147483648.0# + (ft.dwLowDateTime And &H7FFFFFFF)
        Else
            lo = ft.dwLowDateTime
        End If

        If ft.dwHighDateTime < 0 Then
            hi = 2147483648.0# + (ft.dwHighDateTime And &H7FFFFFFF)
        Else
            hi = ft.dwHighDateTime
        End If

        secs = (lo + 4294967296.0# * hi) / 10000000
        ' CLng rounds rather than truncates, so the remainder below can be negative. For example,
        ' secs = 5400 gives 1.5, which rounds to Hour = 2 and leaves secs = -1800; the two DateAdd
        ' calls still sum to 5400 s.
        Hour = CLng(secs / 3600)
        secs = secs - (Hour * 3600)

        FileTimeToDate = DateAdd("h", Hour, "1/1/1601 0:00:00 AM")
        FileTimeToDate = DateAdd("s", secs, FileTimeToDate).ToLocalTime()

    End Function


    ''' <summary>
    ''' Maps FileCln result codes to text: 1xx are link errors, 2xx are client-side and 3xx
    ''' server-side, as the texts say. Code 0 gives "", and any unlisted code gives "Unknown error".
    ''' Used by CheckError and by the transfer status lines.
    ''' </summary>
    Private Function ErrorText(ByVal aCode As Long) As String
        ErrorText = ""

        If aCode = 0 Then Exit Function

        Select Case aCode
            Case 100 : ErrorText = "Wrong CRC"
            Case 101 : ErrorText = "Broken connection"
            Case 200 : ErrorText = "User break (client)"
            Case 201 : ErrorText = "Invalid handle (client)"
            Case 202 : ErrorText = "Client is not signed in"
            Case 203 : ErrorText = "There is no assigned event handler (client)"
            Case 204 : ErrorText = "There is an error in the event handler (client)"
            Case 205 : ErrorText = "Operation is already in progress (client)"
            Case 206 : ErrorText = "Cannot get file information (client)"
            Case 207 : ErrorText = "Cannot create folder (client)"
            Case 208 : ErrorText = "Cannot delete folder (client)"
            Case 209 : ErrorText = "Cannot delete file (client)"
            Case 210 : ErrorText = "Cannot rename folder (client)"
            Case 211 : ErrorText = "Cannot rename file (client)"
            Case 212 : ErrorText = "Cannot open file (client)"
            Case 213 : ErrorText = "Cannot create file (client)"
            Case 214 : ErrorText = "Cannot read from file (client)"
            Case 215 : ErrorText = "Cannot write to file (client)"
            Case 216 : ErrorText = "Cannot rename temporary file (client)"
            Case 301 : ErrorText = "Cannot start server"
            Case 302 : ErrorText = "Access denied"
            Case 303 : ErrorText = "User break (server)"
            Case 304 : ErrorText = "Invalid handle (server)"
            Case 305 : ErrorText = "There is no assigned event handler (server)"
            Case 306 : ErrorText = "There is an error in the event handler (server)"
            Case 307 : ErrorText = "Operation is already in progress (server)"
            Case 308 : ErrorText = "Cannot get file information (server)"
            Case 309 : ErrorText = "Cannot create folder (server)"
            Case 310 : ErrorText = "Cannot delete folder (server)"
            Case 311 : ErrorText = "Cannot delete file (server)"
            Case 312 : ErrorText = "Cannot rename folder (server)"
            Case 313 : ErrorText = "Cannot rename file (server)"
            Case 314 : ErrorText = "Cannot open file (server)"
            Case 315 : ErrorText = "Cannot create file (server)"
            Case 316 : ErrorText = "Cannot read from file (server)"
            Case 317 : ErrorText = "Cannot write to file (server)"
            Case 318 : ErrorText = "Cannot rename temporary file (server)"
            Case Else : ErrorText = "Unknown error"
        End Select

    End Function

    ''' <summary>
    ''' Code 0 is silent, so the Done handlers can call this unconditionally with e.aCode.
    ''' </summary>
    Private Sub CheckError(ByVal aCode As Long)

        If aCode = 0 Then Exit Sub

        ShowMessage(ErrorText(aCode), "Error")

    End Sub

    ''' <summary>
    ''' The connect dialog exists before the first Connect click, and UpdateStatus sets the buttons
    ''' for the disconnected state.
    ''' </summary>
    Private Sub CFrmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        fConnect = New CFrmConnect
        UpdateStatus()

    End Sub

    ''' <summary>
    ''' Picks one of three states, Connected, Connecting or Disconnected, each with a fixed
    ''' Connect/Cancel/Disconnect pattern. Panel 0 shows the state, panel 1 the user, panel 2 the
    ''' address. Str pads positive numbers with a space, so port 21 shows as "host: 21". Ends by
    ''' calling UpdateButtons, so callers need not call both.
    ''' </summary>
    Private Sub UpdateStatus()

        If FileCln.Connected Then
            btnConnect.Enabled = False
            btnCancel.Enabled = False
            btnDisconnect.Enabled = True
            StatusBar.Panels(0).Text = " Connected"
            StatusBar.Panels(2).Text = FileCln.ServerAddress & ":" & Str(FileCln.ServerPort)
            If FileCln.Signedin Then
                StatusBar.Panels(1).Text = " User: " & GetUsername()
            Else
                StatusBar.Panels(1).Text = " Not signed in"
            End If
        Else
            StatusBar.Panels(1).Text = ""
            StatusBar.Panels(2).Text = ""
            If FileCln.Connecting Then
                btnConnect.Enabled = False
                btnCancel.Enabled = True
                btnDisconnect.Enabled = False
                StatusBar.Panels(0).Text = "Connecting"
            Else
                btnConnect.Enabled = True
                btnCancel.Enabled = False
                btnDisconnect.Enabled = False
                StatusBar.Panels(0).Text = "Disconnected"
            End If
        End If

        UpdateButtons()

    End Sub

    ''' <summary>
    ''' Turns every action button off first, then re-enables it only if it applies. The abort
    ''' buttons follow the transfer flags even when disconnected, because they are set before the
    ''' early exit.
    ''' </summary>
    Private Sub UpdateButtons()
        Dim selIsFolder As Boolean

        btnList.Enabled = False
        btnIn.Enabled = False
        btnUp.Enabled = False
        btnNew.Enabled = False
        btnDownload.Enabled = False
        btnUpload.Enabled = False
        btnRename.Enabled = False
        btnDelete.Enabled = False
        btnAbortDnld.Enabled = NowDownload
        btnAbortUpld.Enabled = NowUpload

        ' lvFiles is disabled only by DoDisconnected, so while disconnected all browse and file
        ' buttons stay off.
        If lvFiles.Enabled = False Then Exit Sub

        ' String comparison: any path longer than the root, such as "\a", compares greater than
        ' "\", so Up is off only at the root.
        btnUp.Enabled = txtFolder.Text > "\"
        btnNew.Enabled = Not NowCreate
        btnList.Enabled = Not NowList
        btnUpload.Enabled = Not NowUpload

        If lvFiles.SelectedItems.Count > 0 Then
            ' The comparison binds first and Not before And, so In is enabled only for a folder
            ' row while no listing is running.
            btnIn.Enabled = lvFiles.SelectedItems.Item(0).ImageIndex = FolderImgIdx And Not NowList
            selIsFolder = lvFiles.SelectedItems.Item(0).ImageIndex = FolderImgIdx
            If selIsFolder Then
                btnRename.Enabled = Not NowRenameFolder
                btnDelete.Enabled = Not NowDeleteFolder
            Else
                btnDownload.Enabled = Not NowDownload
                btnRename.Enabled = Not NowRenameFile
                btnDelete.Enabled = Not NowDeleteFile
            End If
        End If
    End Sub

    ''' <summary>
    ''' The ".." row is a folder row, so it is checked by text before GoInFolder; any other folder
    ''' is entered, and a file starts a download.
    ''' </summary>
    Private Sub lvFiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFiles.DoubleClick

        If lvFiles.SelectedItems.Count = 0 Then Exit Sub

        If lvFiles.SelectedItems.Item(0).ImageIndex = FolderImgIdx Then
            If lvFiles.SelectedItems.Item(0).Text = ".." Then
                GoUpFolder()
            Else
                GoInFolder()
            End If
        Else
            GoDownload()
        End If

    End Sub

    Private Sub lvFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFiles.SelectedIndexChanged
        UpdateButtons()
    End Sub

    ''' <summary>
    ''' End stops the process at once, without running form closing events.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub

    ''' <summary>
    ''' A non-empty key selects SecurityMode 2 with that key; otherwise mode 0. Val turns
    ''' non-numeric port text into 0. The FileCln_OnConnected and FileCln_OnClosed handlers deal
    ''' with the outcome of the attempt.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        If fConnect.ShowDialog <> DialogResult.OK Then Exit Sub

        ' set security mode and key
        If fConnect.txtKey.Text > "" Then
            FileCln.SecurityMode = 2
            FileCln.SecretKey = fConnect.txtKey.Text
        Else
            FileCln.SecurityMode = 0
        End If

        ' connect
        If FileCln.Connect(fConnect.txtHost.Text, CInt(Val(fConnect.txtPort.Text))) Then

        Else
            MsgBox("Error Code: " & Str(FileCln.LastError))
        End If

        UpdateStatus()

    End Sub

    ''' <summary>
    ''' Only meaningful during a pending connect; Connected sessions use btnDisconnect instead.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        If FileCln.Connecting = False Then Exit Sub

        FileCln.Disconnect()

    End Sub

    ''' <summary>
    ''' Resets the UI right after Disconnect instead of relying only on the OnDisconnected event;
    ''' DoDisconnected can safely run twice.
    ''' </summary>
    Private Sub btnDisconnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click

        If FileCln.Connected = False Then Exit Sub

        FileCln.Disconnect()
        DoDisconnected()

    End Sub

    ''' <summary>
    ''' Enables the list and sets the root path before sign-in, because OnSigninDone lists txtFolder
    ''' right away.
    ''' </summary>
    Private Sub FileCln_OnConnected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileCln.OnConnected

        lvFiles.Enabled = True
        txtFolder.Text = "\"
        UpdateStatus()

        ' sign in as guest
        FileCln.SignIn("", "")

    End Sub

    ''' <summary>
    ''' The host and port come from the dialog's text boxes, so the message shows the values last
    ''' entered.
    ''' </summary>
    Private Sub FileCln_OnClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileCln.OnClosed

        MsgBox("Cannot connect to " & fConnect.txtHost.Text & ":" & fConnect.txtPort.Text, MsgBoxStyle.OKOnly, "Error")
        DoDisconnected()
        UpdateStatus()

    End Sub

    Private Sub FileCln_OnDisconnected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileCln.OnDisconnected
        DoDisconnected()
    End Sub

    ''' <summary>
    ''' Clears the path and rows; with lvFiles disabled, UpdateButtons leaves every browse and file
    ''' button off.
    ''' </summary>
    Private Sub DoDisconnected()
        lvFiles.Enabled = False
        txtFolder.Text = ""
        lvFiles.Items.Clear()
        lvFiles.Enabled = False
        UpdateStatus()
    End Sub


    ''' <summary>
    ''' Lists the folder only after a successful sign-in; a failed sign-in still updates the status
    ''' bar to "Not signed in".
    ''' </summary>
    Private Sub FileCln_OnSigninDone(ByVal sender As System.Object, ByVal e As AxBSFileClientSDK.IBSFileClnXEvents_OnSigninDoneEvent) Handles FileCln.OnSigninDone

        UpdateStatus()

        If FileCln.Signedin Then
            ListFolder()
        End If

    End Sub

    Private Sub btnList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnList.Click
        ListFolder()
    End Sub

    ''' <summary>
    ''' Rows arrive later through OnHaveListItem, and NowList stays set until OnListFolderDone, so
    ''' the list is cleared only when the request has started. Below the root a ".." row is added
    ''' first with zero size and time. When the start fails, the error is shown and NowList stays
    ''' False.
    ''' </summary>
    Private Sub ListFolder()
        If NowList Then
            Exit Sub
        End If

        If FileCln.ListFolder(txtFolder.Text) Then
            NowList = True
            lvFiles.Items.Clear()
            btnList.Enabled = False
            If txtFolder.Text > "\" Then DoHaveListItem("..", True, 0, 0, 0, 0)
        Else
            CheckError(FileCln.LastError)
        End If
    End Sub

    ''' <summary>
    ''' Folders get a blank size cell and files get the low size half; the time halves are joined
    ''' into a FILETIME and shown through FileTimeToDate in the current culture's date format.
    ''' </summary>
    Private Sub DoHaveListItem(ByVal aName As String, ByVal aFolder As Boolean, ByVal aLoSize As Long, ByVal aHiSize As Long, ByVal aLoTime As Long, ByVal aHiTime As Long)
        Dim item As System.Windows.Forms.ListViewItem
        Dim fdate As Date
        Dim t As FILETIME

        item = lvFiles.Items.Add(aName)

        If aFolder Then
            item.ImageIndex = FolderImgIdx
            item.SubItems.Add(" ")
        Else
            item.ImageIndex = FileImgIdx
            item.SubItems.Add(Str(aLoSize))
        End If

        t.dwHighDateTime = aHiTime
        t.dwLowDateTime = aLoTime
        fdate = FileTimeToDate(t)
        item.SubItems.Add(CStr(fdate))
    End Sub

    Private Sub FileCln_OnHaveListItem(ByVal sender As System.Object, ByVal e As AxBSFileClientSDK.IBSFileClnXEvents_OnHaveListItemEvent) Handles FileCln.OnHaveListItem
        DoHaveListItem(e.aName, e.aFolder, e.aSizeLo, e.aSizeHi, e.aTimeLo, e.aTimeHi)
    End Sub

    Private Sub FileCln_OnListFolderDone(ByVal sender As System.Object, ByVal e As AxBSFileClientSDK.IBSFileClnXEvents_OnListFolderDoneEvent) Handles FileCln.OnListFolderDone
        NowList = False
        UpdateButtons()
    End Sub

    ''' <summary>
    ''' Example: at "\" with "docs" selected, the path becomes "\docs"; at "\docs" with "img"
    ''' selected, it becomes "\docs\img".
    ''' </summary>
    Private Sub GoInFolder()

        If lvFiles.SelectedItems.Count = 0 Then Exit Sub

        txtFolder.Text = AddSlash(txtFolder.Text) & lvFiles.SelectedItems.Item(0).Text

        ListFolder()

    End Sub

    ''' <summary>
    ''' Scans back from the end to the last backslash and keeps what precedes it. "\docs\img" finds
    ''' "\" at position 6 and keeps "\docs"; "\docs" finds it at position 1, keeps "", and PreSlash
    ''' turns that into "\".
    ''' </summary>
    Private Sub GoUpFolder()
        Dim i As Long
        Dim S1 As String

        S1 = SlashOff(txtFolder.Text)
        If S1 = "" Then Exit Sub

        i = Len(S1)
        Do While i > 0
            If Mid(S1, i, 1) = "\" Then
                Exit Do
            End If
            i = i - 1
        Loop

        txtFolder.Text = PreSlash(Mid(S1, 1, i - 1))

        ListFolder()
    End Sub

    Private Sub btnIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIn.Click
        GoInFolder()
    End Sub

    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        GoUpFolder()
    End Sub

    ''' <summary>
    ''' InputBox returns "" both for Cancel and for empty input, so either one aborts. The new
    ''' folder is created inside the current folder.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim S As String

        S = InputBox("Folder name:", "Create folder")
        If S = "" Then
            Exit Sub
        End If

        If FileCln.CreateFolder(AddSlash(txtFolder.Text) & S) Then
            NowCreate = True
        Else
            CheckError(FileCln.LastError)
        End If

        UpdateButtons()
    End Sub

    ''' <summary>
    ''' Clears the flag before UpdateButtons so New is enabled again, and relists only on success
    ''' (code 0); the rename and delete handlers below follow the same order.
    ''' </summary>
    Private Sub FileCln_OnCreateFolderDone(ByVal sender As System.Object, ByVal e As AxBSFileClientSDK.IBSFileClnXEvents_OnCreateFolderDoneEvent) Handles FileCln.OnCreateFolderDone
        NowCreate = False
        CheckError(e.aCode)
        UpdateButtons()
        If e.aCode > 0 Then Exit Sub
        ListFolder()
    End Sub

    ''' <summary>
    ''' Both old and new paths are built from the current folder, so the item cannot be moved to
    ''' another folder this way.
    ''' </summary>
    Private Sub btnRename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRename.Click
        Dim nam As String

        If lvFiles.SelectedItems.Count = 0 Then Exit Sub

        If lvFiles.SelectedItems.Item(0).ImageIndex = FolderImgIdx Then

            nam = InputBox("New name:", "Rename folder")
            If nam = "" Then Exit Sub
            If FileCln.RenameFolder(AddSlash(txtFolder.Text) & lvFiles.SelectedItems.Item(0).Text, AddSlash(txtFolder.Text) & nam) Then
                NowRenameFolder = True
            Else
                CheckError(FileCln.LastError)
            End If

        Else

            nam = InputBox("New name:", "Rename file")
            If nam = "" Then Exit Sub
            If FileCln.RenameFile(AddSlash(txtFolder.Text) & lvFiles.SelectedItems.Item(0).Text, AddSlash(txtFolder.Text) & nam) Then
                NowRenameFile = True
            Else
                CheckError(FileCln.LastError)
            End If

        End If

        UpdateButtons()

    End Sub

    Private Sub FileCln_OnRenameFolderDone(ByVal sender As System.Object, ByVal e As AxBSFileClientSDK.IBSFileClnXEvents_OnRenameFolderDoneEvent) Handles FileCln.OnRenameFolderDone
        NowRenameFolder = False
        CheckError(e.aCode)
        UpdateButtons()
        If e.aCode > 0 Then Exit Sub
        ListFolder()
    End Sub

    Private Sub FileCln_OnRenameFileDone(ByVal sender As System.Object, ByVal e As AxBSFileClientSDK.IBSFileClnXEvents_OnRenameFileDoneEvent) Handles FileCln.OnRenameFileDone
        NowRenameFile = False
        CheckError(e.aCode)
        UpdateButtons()
        If e.aCode > 0 Then Exit Sub
        ListFolder()
    End Sub

    ''' <summary>
    ''' Uses the selected row's type to choose DeleteFolder or DeleteFile; the result comes back in
    ''' the matching Done handler.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lvFiles.SelectedItems.Count = 0 Then Exit Sub

        If lvFiles.SelectedItems.Item(0).ImageIndex = FolderImgIdx Then
            If FileCln.DeleteFolder(AddSlash(txtFolder.Text) & lvFiles.SelectedItems.Item(0).Text) Then
                NowDeleteFolder = True
            Else
                CheckError(FileCln.LastError)
            End If
        Else
            If FileCln.DeleteFile(AddSlash(txtFolder.Text) & lvFiles.SelectedItems.Item(0).Text) Then
                NowDeleteFile = True
            Else
                CheckError(FileCln.LastError)
            End If
        End If

        UpdateButtons()
    End Sub

    Private Sub FileCln_OnDeleteFolderDone(ByVal sender As System.Object, ByVal e As AxBSFileClientSDK.IBSFileClnXEvents_OnDeleteFolderDoneEvent) Handles FileCln.OnDeleteFolderDone
        NowDeleteFolder = False
        CheckError(e.aCode)
        UpdateButtons()
        If e.aCode > 0 Then Exit Sub
        ListFolder()
    End Sub

    Private Sub FileCln_OnDeleteFileDone(ByVal sender As System.Object, ByVal e As AxBSFileClientSDK.IBSFileClnXEvents_OnDeleteFileDoneEvent) Handles FileCln.OnDeleteFileDone
        NowDeleteFile = False
        CheckError(e.aCode)
        UpdateButtons()
        If e.aCode > 0 Then Exit Sub
        ListFolder()
    End Sub

    Private Sub btnUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpload.Click

        ' Any runtime error in this routine jumps to L0 and ends it without a message.
        On Error GoTo L0

        OpenDlg.FileName = ""

        If OpenDlg.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        UpldFile = OpenDlg.FileName

        ' Passes the local file and the current remote folder; UpldFol records that folder for the
        ' check in OnUploadDone.
        If FileCln.Upload(UpldFile, txtFolder.Text) Then
            NowUpload = True
            UpldFol = txtFolder.Text
            txtUpload.Text = ExtractFileName(UpldFile) & ": handshaking"
        Else
            CheckError(FileCln.LastError)
        End If

        UpdateStatus()
L0:
    End Sub

    ''' <summary>
    ''' Only a failed cancel request is reported here; the upload status text is set in
    ''' OnUploadDone.
    ''' </summary>
    Private Sub btnAbortUpld_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbortUpld.Click
        If FileCln.CancelUpload() Then
        Else
            CheckError(FileCln.LastError)
        End If

    End Sub

    ''' <summary>
    ''' A non-zero code shows "Aborted:" with its text. The list is refreshed only when the user is
    ''' still viewing the folder the file went to.
    ''' </summary>
    Private Sub FileCln_OnUploadDone(ByVal sender As System.Object, ByVal e As AxBSFileClientSDK.IBSFileClnXEvents_OnUploadDoneEvent) Handles FileCln.OnUploadDone

        If e.aCode = 0 Then
            txtUpload.Text = ExtractFileName(UpldFile) & " - Done."
        Else
            txtUpload.Text = ExtractFileName(UpldFile) & " - Aborted: " & ErrorText(e.aCode)
        End If

        NowUpload = False

        UpdateButtons()

        If UpldFol = txtFolder.Text Then
            ListFolder()
        End If
    End Sub

    ''' <summary>
    ''' Shows only the low 32-bit count and size; Str pads them, so 1024 of 4096 shows as "a.txt -
    ''' 1024/ 4096".
    ''' </summary>
    Private Sub FileCln_OnUploadProgress(ByVal sender As System.Object, ByVal e As AxBSFileClientSDK.IBSFileClnXEvents_OnUploadProgressEvent) Handles FileCln.OnUploadProgress
        txtUpload.Text = ExtractFileName(UpldFile) & " - " & Str(e.aCountLo) & "/" & Str(e.aSizeLo)
    End Sub

    ''' <summary>
    ''' The save dialog is prefilled with the remote name, but only the chosen folder goes to
    ''' Download, so a name typed in the dialog is not used.
    ''' </summary>
    Private Sub GoDownload()
        If lvFiles.SelectedItems.Count = 0 Then Exit Sub
        If lvFiles.SelectedItems.Item(0).ImageIndex = FolderImgIdx Then
            Exit Sub
        End If


        SaveDlg.FileName = lvFiles.SelectedItems.Item(0).Text

        If SaveDlg.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If

        DnldFile = lvFiles.SelectedItems.Item(0).Text

        If FileCln.Download(AddSlash(txtFolder.Text) & lvFiles.SelectedItems.Item(0).Text, ExtractFilePath(SaveDlg.FileName)) Then
            NowDownload = True
            txtDownload.Text = DnldFile & ": handshaking"
        Else
            CheckError(FileCln.LastError)
        End If

        UpdateStatus()
    End Sub

    Private Sub btnDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        GoDownload()
    End Sub

    Private Sub btnAbortDnld_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbortDnld.Click
        If FileCln.CancelDownload() Then
        Else
            CheckError(FileCln.LastError)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the upload, a finished download does not relist, since the remote folder is
    ''' unchanged.
    ''' </summary>
    Private Sub FileCln_OnDownloadDone(ByVal sender As System.Object, ByVal e As AxBSFileClientSDK.IBSFileClnXEvents_OnDownloadDoneEvent) Handles FileCln.OnDownloadDone

        If e.aCode = 0 Then
            txtDownload.Text = DnldFile & " - Done."
        Else
            txtDownload.Text = DnldFile & " - Aborted: " & ErrorText(e.aCode)
        End If

        NowDownload = False

        UpdateButtons()

    End Sub

    Private Sub FileCln_OnDownloadProgress(ByVal sender As System.Object, ByVal e As AxBSFileClientSDK.IBSFileClnXEvents_OnDownloadProgressEvent) Handles FileCln.OnDownloadProgress
        txtDownload.Text = DnldFile & " - " & Str(e.aCountLo) & "/" & Str(e.aSizeLo)
    End Sub

    Private Sub FileCln_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileCln.Enter

    End Sub
End Class
