''' <summary>
''' The server control, hosted as a host program hosts it, serving a new temporary folder: each
''' OnNeed… event gets the remote path put under that folder.
''' </summary>
Friend Class ServerFixture
    Implements IDisposable

    ''' <summary>
    ''' A new random folder under the temp path; the constructor creates it and Dispose deletes it
    ''' with everything it holds.
    ''' </summary>
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' The port is chosen when the field is initialised, before the constructor body sets it as the
    ''' listening port.
    ''' </summary>
    Public ReadOnly Port As Integer = FreePort()
    Public ReadOnly Server As New AxbsFileServerSDK.AxBSFileSrvX()

    Public Sub New(Optional ByVal key As String = "")
        Directory.CreateDirectory(Root)
        CType(Server, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Server, System.ComponentModel.ISupportInitialize).EndInit()
        Server.ListeningPort = Port
        ' An empty key leaves the server's default mode; any other key selects mode 2 with that
        ' secret.
        If key <> "" Then
            Server.SecurityMode = 2
            Server.SecretKey = key
        End If
        ' All mapping handlers are attached before Start, so requests that arrive once the server
        ' listens find them.
        AddHandler Server.OnNeedListFolder, Sub(s, e) e.aLocalFolder = Local(e.aFolder)
        AddHandler Server.OnNeedCreateFolder, Sub(s, e) e.aLocalFolder = Local(e.aFolder)
        AddHandler Server.OnNeedDeleteFolder, Sub(s, e) e.aLocalFolder = Local(e.aFolder)
        AddHandler Server.OnNeedDeleteFile, Sub(s, e) e.aLocalFile = Local(e.aFile)
        AddHandler Server.OnNeedDownload, Sub(s, e) e.aLocalFile = Local(e.aFile)
        AddHandler Server.OnNeedUpload, Sub(s, e) e.aLocalFile = Local(e.aFile)
        AddHandler Server.OnNeedRenameFolder, Sub(s, e)
                                                  e.aLocalOldFolder = Local(e.aOldFolder)
                                                  e.aLocalNewFolder = Local(e.aNewFolder)
                                              End Sub
        AddHandler Server.OnNeedRenameFile, Sub(s, e)
                                                e.aLocalOldFile = Local(e.aOldFile)
                                                e.aLocalNewFile = Local(e.aNewFile)
                                            End Sub
        ' A server that cannot start fails the test at setup, with LastError in the message.
        If Not Server.Start() Then Throw New Exception("The server did not start: " & Server.LastError)
    End Sub

    ''' <summary>
    ''' Maps every path with no part refused: "\docs\sub" gives Root/docs/sub with the platform's
    ''' separator, and "\" gives Root.
    ''' </summary>
    Public Function Local(ByVal remote As String) As String
        Return Path.Combine(Root, remote.TrimStart("\"c).Replace("\"c, Path.DirectorySeparatorChar))
    End Function

    Public Shared Function FreePort() As Integer
        ' Port 0 lets the system assign a free loopback port, and Stop releases it for the server
        ' to take.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The server is disposed before its folder is deleted recursively.
        Server.Dispose()
        Directory.Delete(Root, True)
    End Sub
End Class
