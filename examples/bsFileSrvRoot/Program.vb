' A console file server: hosts the server control (through AxbsFileServerSDK) and serves one
' folder. Usage: bsFileSrvRoot <root folder> <port> [secret key]. Runs until stopped (Ctrl+C).
Module Program

    ''' <summary>
    ''' Events are wired by the Handles clauses on the Srv_ subs below; every OnNeed… handler maps
    ''' the client's remote path through LocalPath, and the other handlers only log.
    ''' </summary>
    Private WithEvents Srv As AxbsFileServerSDK.AxBSFileSrvX
    ''' <summary>
    ''' Full path of the served folder, set once in Main before the server starts and read by
    ''' LocalPath for every request.
    ''' </summary>
    Private Root As String

    ''' <summary>
    ''' Returns the process exit code: 2 for too few arguments, 1 when the server cannot start, and
    ''' 0 after a Ctrl+C stop.
    ''' </summary>
    Function Main(ByVal args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("Usage: bsFileSrvRoot <root folder> <port> [secret key]")
            Return 2
        End If
        ' GetFullPath makes a relative argument absolute against the current directory, so the
        ' mapped paths stay the same even if that directory later changes.
        Root = Path.GetFullPath(args(0))

        ' Created and initialised as a Designer does.
        Srv = New AxbsFileServerSDK.AxBSFileSrvX()
        CType(Srv, ISupportInitialize).BeginInit()
        CType(Srv, ISupportInitialize).EndInit()

        ' CInt throws on a port that is not a number, so such input ends Main with an exception
        ' rather than with an exit code.
        Srv.ListeningPort = CInt(args(1))
        ' A third argument switches the server to security mode 2 with that key, and a client must
        ' then connect with the same key; without it the server keeps its default mode.
        If args.Length > 2 Then
            Srv.SecurityMode = 2
            Srv.SecretKey = args(2)
        End If
        ' Start reports failure through its return value and leaves the reason in LastError.
        If Not Srv.Start() Then
            Console.WriteLine("Cannot start the server, error " & Srv.LastError)
            Return 1
        End If

        Dim stopped As New ManualResetEvent(False)
        ' Setting e.Cancel keeps Ctrl+C from ending the process at once, so the main thread wakes
        ' from WaitOne and still stops and disposes the server.
        AddHandler Console.CancelKeyPress, Sub(sender As Object, e As ConsoleCancelEventArgs)
                                               e.Cancel = True
                                               stopped.Set()
                                           End Sub
        Console.WriteLine("Serving " & Root & " on port " & Srv.ListeningPort)
        stopped.WaitOne()
        Srv.Stop()
        Srv.Dispose()
        Console.WriteLine("Stopped")
        Return 0
    End Function

    ' The local path of a remote path ("\"-separated, from "\") under the root folder; Nothing
    ' (the request is then refused) for a part that would leave the root.
    Private Function LocalPath(ByVal remote As String) As String
        ' Worked example: "\docs\a.txt" splits into "", "docs" and "a.txt"; the empty part is
        ' skipped and the result is Root/docs/a.txt. "\" alone gives Root itself. "\docs\..\x"
        ' returns Nothing at "..". A part holding "/" is refused too, since "/" is among the
        ' invalid file-name characters on both Windows and Unix.
        Dim result As String = Root
        For Each part As String In remote.Split("\"c)
            If part = "" Then Continue For
            If part = "." OrElse part = ".." OrElse part.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then Return Nothing
            result = Path.Combine(result, part)
        Next
        Return result
    End Function

    Private Sub Srv_OnNewClient(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnNewClientEvent) Handles Srv.OnNewClient
        Console.WriteLine("Client " & e.aHandle & " connected from " & Srv.GetClientAddress(e.aHandle) & ":" & Srv.GetClientPort(e.aHandle))
    End Sub

    ''' <summary>
    ''' An empty user name is logged as guest; the client tests expect a guest sign-in after
    ''' connecting with no user name.
    ''' </summary>
    Private Sub Srv_OnSignin(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnSigninEvent) Handles Srv.OnSignin
        Dim user As String = Srv.GetUsername(e.aHandle)
        Console.WriteLine("Client " & e.aHandle & " signed in as " & If(user = "", "guest", user))
    End Sub

    Private Sub Srv_OnClientDisconnected(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnClientDisconnectedEvent) Handles Srv.OnClientDisconnected
        Console.WriteLine("Client " & e.aHandle & " disconnected")
    End Sub

    Private Sub Srv_OnNeedListFolder(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnNeedListFolderEvent) Handles Srv.OnNeedListFolder
        e.aLocalFolder = LocalPath(e.aFolder)
    End Sub

    Private Sub Srv_OnNeedCreateFolder(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnNeedCreateFolderEvent) Handles Srv.OnNeedCreateFolder
        e.aLocalFolder = LocalPath(e.aFolder)
    End Sub

    Private Sub Srv_OnNeedDeleteFolder(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnNeedDeleteFolderEvent) Handles Srv.OnNeedDeleteFolder
        e.aLocalFolder = LocalPath(e.aFolder)
    End Sub

    Private Sub Srv_OnNeedRenameFolder(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnNeedRenameFolderEvent) Handles Srv.OnNeedRenameFolder
        ' Each side of the rename is mapped on its own, so either one may come back Nothing.
        e.aLocalOldFolder = LocalPath(e.aOldFolder)
        e.aLocalNewFolder = LocalPath(e.aNewFolder)
    End Sub

    Private Sub Srv_OnNeedRenameFile(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnNeedRenameFileEvent) Handles Srv.OnNeedRenameFile
        e.aLocalOldFile = LocalPath(e.aOldFile)
        e.aLocalNewFile = LocalPath(e.aNewFile)
    End Sub

    Private Sub Srv_OnNeedDeleteFile(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnNeedDeleteFileEvent) Handles Srv.OnNeedDeleteFile
        e.aLocalFile = LocalPath(e.aFile)
    End Sub

    Private Sub Srv_OnNeedDownload(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnNeedDownloadEvent) Handles Srv.OnNeedDownload
        e.aLocalFile = LocalPath(e.aFile)
    End Sub

    Private Sub Srv_OnNeedUpload(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnNeedUploadEvent) Handles Srv.OnNeedUpload
        e.aLocalFile = LocalPath(e.aFile)
    End Sub

    Private Sub Srv_OnListFolderDone(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnListFolderDoneEvent) Handles Srv.OnListFolderDone
        ' aCode is printed as a raw number; the client tests treat 0 as success.
        Console.WriteLine("Client " & e.aHandle & " list done, code " & e.aCode)
    End Sub

    Private Sub Srv_OnDownloadDone(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnDownloadDoneEvent) Handles Srv.OnDownloadDone
        Console.WriteLine("Client " & e.aHandle & " download done, code " & e.aCode)
    End Sub

    Private Sub Srv_OnUploadDone(ByVal sender As Object, ByVal e As AxbsFileServerSDK.IBSFileSrvXEvents_OnUploadDoneEvent) Handles Srv.OnUploadDone
        Console.WriteLine("Client " & e.aHandle & " upload done, code " & e.aCode)
    End Sub

End Module
