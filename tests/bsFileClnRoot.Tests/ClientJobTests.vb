''' <summary>
''' Each job of the client window, through CFrmMain as the program joins it: its FileCln control
''' (AxBSFileClientSDK and the stand-ins) against a server control hosted here on a temporary folder.
''' </summary>
Public Class ClientJobTests

    ''' <summary>
    ''' Show loads the form and DoEvents runs the window messages it queued, so the caller finds the
    ''' controls laid out and the status set before reading them.
    ''' </summary>
    Friend Shared Function OpenWindow() As bsFileClnRoot.CFrmMain
        Dim f As New bsFileClnRoot.CFrmMain()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' The DialogAnswer is set up before the click and removed after it, because the answer has to
    ''' be in place while the click shows the Connect dialog; the callback fills the fields and
    ''' presses OK. The default empty key connects without a secret.
    ''' </summary>
    Friend Shared Sub Connect(ByVal f As bsFileClnRoot.CFrmMain, ByVal port As Integer, Optional ByVal key As String = "")
        Using New DialogAnswer("Connect", Sub(d)
                                              Dim c As bsFileClnRoot.CFrmConnect = d
                                              c.txtHost.Text = "localhost"
                                              c.txtPort.Text = CStr(port)
                                              c.txtKey.Text = key
                                              c.btnOK.PerformClick()
                                          End Sub)
            f.btnConnect.PerformClick()
        End Using
    End Sub

    ''' <summary>Connects, and waits for the guest sign-in and the listing of the root.</summary>
    Friend Shared Function ConnectedWindow(ByVal server As ServerFixture) As bsFileClnRoot.CFrmMain
        Dim f As bsFileClnRoot.CFrmMain = OpenWindow()
        Connect(f, server.Port)
        WaitListed(f)
        Return f
    End Function

    ''' <summary>
    ''' Both parts are needed: the status panel shows the guest sign-in once connected, and the
    ''' private NowList flag is False only when no list request is pending. WaitFor polls until both
    ''' hold, or fails naming "the listing".
    ''' </summary>
    Friend Shared Sub WaitListed(ByVal f As bsFileClnRoot.CFrmMain)
        WaitFor(Function() f.StatusBar.Panels(1).Text = " User: Guest" AndAlso Not Member(f, "NowList"), "the listing")
    End Sub

    ''' <summary>
    ''' Item texts are sorted and joined with commas, so asserts do not depend on the order the
    ''' server lists them in; an empty list gives "", and "docs" with "a.txt" gives "a.txt,docs".
    ''' </summary>
    Friend Shared Function Names(ByVal f As bsFileClnRoot.CFrmMain) As String
        Return String.Join(",", f.lvFiles.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(n) n))
    End Function

    ''' <summary>
    ''' First throws when no item has that text. DoEvents lets the list's selection handlers run, so
    ''' the buttons match the new selection before the caller clicks.
    ''' </summary>
    Friend Shared Sub SelectItem(ByVal f As bsFileClnRoot.CFrmMain, ByVal name As String)
        f.lvFiles.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = name).Selected = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' OnDoubleClick is protected, so it is reached by reflection; Invoke dispatches to the list
    ''' view's own override, if it has one, and raises its DoubleClick event as a real double-click
    ''' would, on the item just selected.
    ''' </summary>
    Private Shared Sub DoubleClickItem(ByVal f As bsFileClnRoot.CFrmMain, ByVal name As String)
        SelectItem(f, name)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.lvFiles, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Names come out in the array's fixed order, not sorted, so expected strings follow that
    ''' order, such as "btnConnect,btnExit".
    ''' </summary>
    Private Shared Function EnabledButtons(ByVal f As bsFileClnRoot.CFrmMain) As String
        Dim all() As Button = {f.btnConnect, f.btnCancel, f.btnDisconnect, f.btnExit, f.btnList, f.btnIn, f.btnUp, f.btnNew, f.btnDownload, f.btnUpload, f.btnRename, f.btnDelete, f.btnAbortDnld, f.btnAbortUpld}
        Return String.Join(",", all.Where(Function(b) b.Enabled).Select(Function(b) b.Name))
    End Function

    <Fact>
    Public Sub StartShowsDisconnectedWithOnlyConnectAndExit()
        RunUi(Sub()
                  Using f = OpenWindow()
                      Assert.Equal("Secure File Sharing Client", f.Text)
                      Assert.Equal("Disconnected", f.StatusBar.Panels(0).Text)
                      Assert.Equal("btnConnect,btnExit", EnabledButtons(f))
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub ConnectWithKeySignsInAsGuestAndListsTheRoot()
        RunUi(Sub()
                  Using server As New ServerFixture("s3cret"), f = OpenWindow()
                      ' The entries are made before connecting, so the first listing already holds
                      ' them without a refresh.
                      Directory.CreateDirectory(Path.Combine(server.Root, "docs"))
                      File.WriteAllText(Path.Combine(server.Root, "a.txt"), "hello")
                      Connect(f, server.Port, "s3cret")
                      WaitListed(f)
                      Assert.Equal(2, f.FileCln.SecurityMode)
                      Assert.Equal(" Connected", f.StatusBar.Panels(0).Text)
                      Assert.Equal("a.txt,docs", Names(f))
                      ' With nothing selected, the item buttons (In, Up, Download, Rename, Delete)
                      ' stay off; Up is also off at the root.
                      Assert.Equal("btnDisconnect,btnExit,btnList,btnNew,btnUpload", EnabledButtons(f))
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub ConnectWhereNothingListensOrWithAnotherKeyCannotConnect()
        RunUi(Sub()
                  Using server As New ServerFixture("s3cret"), f = OpenWindow()
                      ' Two failures in turn: a port probed as free, where nothing listens, with
                      ' no key; then the live server's port with a key that differs from the
                      ' server's own.
                      For Each attempt In {Tuple.Create(ServerFixture.FreePort(), ""), Tuple.Create(server.Port, "other")}
                          ' The error box is answered with OK as it appears, and Seen keeps the
                          ' texts of the boxes it answered, so the message can be checked
                          ' afterwards.
                          Using box As New DialogAnswer("Error", Sub(d) Click(d, "OK"))
                              Connect(f, attempt.Item1, attempt.Item2)
                              WaitFor(Function() box.Seen.Count > 0, "the error box")
                              Assert.Contains("Cannot connect to localhost:" & attempt.Item1, box.Seen(0))
                          End Using
                          ' After each failure the window must be back at Disconnected before the
                          ' next attempt starts.
                          WaitFor(Function() f.StatusBar.Panels(0).Text = "Disconnected", "Disconnected")
                      Next
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub CancelEndsAPendingConnectionAttempt()
        RunUi(Sub()
                  ' Accepts the connection and never answers, so the attempt stays pending.
                  Dim silent As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                  ' Port 0 lets the system pick a free port, which is read back from
                  ' LocalEndpoint.
                  silent.Start()
                  Using f = OpenWindow()
                      Connect(f, CType(silent.LocalEndpoint, Net.IPEndPoint).Port)
                      ' This is checked straight after Connect returns, with no wait: the attempt
                      ' does not block the window, so the status already reads Connecting.
                      Assert.Equal("Connecting", f.StatusBar.Panels(0).Text)
                      Assert.True(f.btnCancel.Enabled)
                      f.btnCancel.PerformClick()
                      WaitFor(Function() f.StatusBar.Panels(0).Text = "Disconnected", "Disconnected")
                      Assert.Equal("btnConnect,btnExit", EnabledButtons(f))
                  End Using
                  ' The listener is stopped only after the window is disposed, so the pending
                  ' attempt is still open when Cancel is clicked.
                  silent.Stop()
              End Sub)
    End Sub

    <Fact>
    Public Sub DisconnectResetsAtOnceAndSoDoesTheServerStopping()
        RunUi(Sub()
                  Using server As New ServerFixture(), f = ConnectedWindow(server)
                      ' The file is written after the first listing, so the explicit List click is
                      ' needed for the window to hold an item that Disconnect must clear.
                      File.WriteAllText(Path.Combine(server.Root, "a.txt"), "hello")
                      f.btnList.PerformClick()
                      WaitListed(f)
                      ' There is no wait after Disconnect: the status, the list and the folder box
                      ' are reset within the click itself.
                      f.btnDisconnect.PerformClick()
                      Assert.Equal("Disconnected", f.StatusBar.Panels(0).Text)
                      Assert.Equal(0, f.lvFiles.Items.Count)
                      Assert.Equal("", f.txtFolder.Text)

                      Connect(f, server.Port)
                      WaitListed(f)
                      ' Stopping from the server side gives the client no click to react to, so
                      ' the reset has to be waited for.
                      server.Server.Stop()
                      WaitFor(Function() f.StatusBar.Panels(0).Text = "Disconnected", "Disconnected")
                      Assert.Equal("btnConnect,btnExit", EnabledButtons(f))
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub RefreshListsNamesSizesTimesAndKinds()
        RunUi(Sub()
                  Using server As New ServerFixture(), f = ConnectedWindow(server)
                      Directory.CreateDirectory(Path.Combine(server.Root, "docs"))
                      Dim file1 As String = Path.Combine(server.Root, "a.txt")
                      File.WriteAllText(file1, "hello")
                      f.btnList.PerformClick()
                      WaitListed(f)
                      Assert.Equal("a.txt,docs", Names(f))
                      Dim folder = f.lvFiles.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "docs")
                      Dim item = f.lvFiles.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "a.txt")
                      ' Image 0 marks a folder and image 1 a file; the size column shows the five
                      ' bytes of "hello" as " 5", with a leading space.
                      Assert.Equal(0, folder.ImageIndex)
                      Assert.Equal(1, item.ImageIndex)
                      Assert.Equal(" 5", item.SubItems(1).Text)
                      ' FileTimeToDate shows the write time in local time.
                      Dim shown As Date = CDate(item.SubItems(2).Text)
                      Dim written As Date = File.GetLastWriteTime(file1)
                      ' Two seconds either way allow for the shown text dropping fractions of a
                      ' second and being parsed back by CDate in the current culture.
                      Assert.InRange((shown - written).TotalSeconds, -2, 2)
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub GoInAndGoUpByButtonAndDoubleClick()
        RunUi(Sub()
                  Using server As New ServerFixture()
                      ' docs\sub is made before connecting, so the root listing holds only docs.
                      Directory.CreateDirectory(Path.Combine(server.Root, "docs", "sub"))
                      Using f = ConnectedWindow(server)
                          SelectItem(f, "docs")
                          f.btnIn.PerformClick()
                          WaitListed(f)
                          Assert.Equal("\docs", f.txtFolder.Text)
                          ' Inside a folder the list starts with a ".." item; at the root it has
                          ' none, as the last check shows.
                          Assert.Equal("..,sub", Names(f))
                          ' Double-clicking a folder goes into it as btnIn does, and
                          ' double-clicking ".." goes up as btnUp does.
                          DoubleClickItem(f, "sub")
                          WaitListed(f)
                          Assert.Equal("\docs\sub", f.txtFolder.Text)
                          Assert.Equal("..", Names(f))
                          f.btnUp.PerformClick()
                          WaitListed(f)
                          Assert.Equal("\docs", f.txtFolder.Text)
                          DoubleClickItem(f, "..")
                          WaitListed(f)
                          Assert.Equal("\", f.txtFolder.Text)
                          Assert.Equal("docs", Names(f))
                      End Using
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub NewFolderCreatesTheNameTypedAndRefuses()
        RunUi(Sub()
                  Using server As New ServerFixture(), f = ConnectedWindow(server)
                      ' AnswerInput types the text into the prompt titled "Create folder" and
                      ' confirms it while the click is running.
                      Using AnswerInput("Create folder", "made")
                          f.btnNew.PerformClick()
                      End Using
                      WaitListed(f)
                      ' The listing that shows the new folder comes from a refresh after the
                      ' create ends, so the name itself is waited for.
                      WaitFor(Function() Names(f) = "made", "the new folder listed")
                      Assert.True(Directory.Exists(Path.Combine(server.Root, "made")))

                      Using AnswerInput("Create folder", "")
                          f.btnNew.PerformClick()
                      End Using
                      ' An empty name sends nothing: NowCreate is still False right after the
                      ' click.
                      Assert.False(Member(f, "NowCreate"))

                      ' The server refuses the same name a second time; the error goes to stderr
                      ' with the text ErrorText gives for code 309, not to a message box.
                      Dim shown As String = CaptureStderr(Sub()
                                                              Using AnswerInput("Create folder", "made")
                                                                  f.btnNew.PerformClick()
                                                              End Using
                                                              WaitFor(Function() Not Member(f, "NowCreate"), "the create to end")
                                                          End Sub)
                      Assert.Contains("Error: Cannot create folder (server)", shown)
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub RenameAFolderAndAFile()
        RunUi(Sub()
                  Using server As New ServerFixture()
                      Directory.CreateDirectory(Path.Combine(server.Root, "docs"))
                      File.WriteAllText(Path.Combine(server.Root, "a.txt"), "hello")
                      Using f = ConnectedWindow(server)
                          SelectItem(f, "docs")
                          Using AnswerInput("Rename folder", "papers")
                              f.btnRename.PerformClick()
                          End Using
                          ' The rename's Done handler refreshes the list, so the new name shows
                          ' without a List click.
                          WaitFor(Function() Names(f) = "a.txt,papers", "the renamed folder listed")
                          SelectItem(f, "a.txt")
                          Using AnswerInput("Rename file", "b.txt")
                              f.btnRename.PerformClick()
                          End Using
                          WaitFor(Function() Names(f) = "b.txt,papers", "the renamed file listed")
                          ' Renaming keeps the file's content.
                          Assert.Equal("hello", File.ReadAllText(Path.Combine(server.Root, "b.txt")))
                      End Using
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAFolderAndAFile()
        RunUi(Sub()
                  Using server As New ServerFixture()
                      Directory.CreateDirectory(Path.Combine(server.Root, "docs"))
                      File.WriteAllText(Path.Combine(server.Root, "a.txt"), "hello")
                      Using f = ConnectedWindow(server)
                          SelectItem(f, "docs")
                          ' No answer is set up, so Delete sends its request without any prompt,
                          ' and the folder leaves the list after the refresh.
                          f.btnDelete.PerformClick()
                          WaitFor(Function() Names(f) = "a.txt", "the folder gone from the list")
                          SelectItem(f, "a.txt")
                          f.btnDelete.PerformClick()
                          WaitFor(Function() Names(f) = "", "the file gone from the list")
                          ' The root is empty again once both entries are deleted on the server.
                          Assert.Empty(Directory.GetFileSystemEntries(server.Root))
                      End Using
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub UploadAFileAndAbortALargeOne()
        RunUi(Sub()
                  ' A local folder of the test's own holds the files chosen in the dialogs; it is
                  ' deleted with its contents at the end.
                  Dim local As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
                  Directory.CreateDirectory(local)
                  Using server As New ServerFixture(), f = ConnectedWindow(server)
                      Dim small As String = Path.Combine(local, "up.txt")
                      File.WriteAllText(small, "uploaded bytes")
                      ' Mono's dialog otherwise opens in the folder it last showed, kept in
                      ' ~/.mono/mwf_config; where that folder is gone, its button refuses the path.
                      f.OpenDlg.InitialDirectory = local
                      ' AnswerFileDialog picks the given path in the dialog titled "Open" while
                      ' the Upload click runs.
                      Using AnswerFileDialog("Open", small)
                          f.btnUpload.PerformClick()
                      End Using
                      ' The upload status reads "<name> - Done." once the transfer ends.
                      WaitFor(Function() f.txtUpload.Text = "up.txt - Done.", "the upload to end")
                      Assert.Equal("uploaded bytes", File.ReadAllText(Path.Combine(server.Root, "up.txt")))
                      WaitFor(Function() Names(f) = "up.txt", "the upload listed")

                      Dim large As String = Path.Combine(local, "large.bin")
                      ' 64 MiB of zeros (the upper bound 64*1024*1024-1 gives 67108864 bytes), so
                      ' the transfer is still running when Abort is clicked.
                      File.WriteAllBytes(large, New Byte(64 * 1024 * 1024 - 1) {})
                      Using AnswerFileDialog("Open", large)
                          f.btnUpload.PerformClick()
                      End Using
                      ' The progress text holds a "/", so waiting for one shows the transfer has
                      ' started before it is aborted.
                      WaitFor(Function() f.txtUpload.Text.Contains("/"), "upload progress")
                      f.btnAbortUpld.PerformClick()
                      ' An abort ends with the text ErrorText gives for code 200, and no partial
                      ' file is left on the server.
                      WaitFor(Function() f.txtUpload.Text = "large.bin - Aborted: User break (client)", "the abort")
                      Assert.False(File.Exists(Path.Combine(server.Root, "large.bin")))
                  End Using
                  Directory.Delete(local, True)
              End Sub)
    End Sub

    <Fact>
    Public Sub DownloadAFileAndAbortALargeOne()
        RunUi(Sub()
                  Dim local As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
                  Directory.CreateDirectory(local)
                  Using server As New ServerFixture()
                      ' Dim bytes(70000) makes 70001 bytes; the fixed seed 1 gives the same random
                      ' content on every run.
                      Dim bytes(70000) As Byte
                      Dim random As New Random(1)
                      random.NextBytes(bytes)
                      File.WriteAllBytes(Path.Combine(server.Root, "a.bin"), bytes)
                      File.WriteAllBytes(Path.Combine(server.Root, "large.bin"), New Byte(64 * 1024 * 1024 - 1) {})
                      Using f = ConnectedWindow(server)
                          SelectItem(f, "a.bin")
                          f.SaveDlg.InitialDirectory = local
                          Using AnswerFileDialog("Save As", Path.Combine(local, "a.bin"))
                              f.btnDownload.PerformClick()
                          End Using
                          WaitFor(Function() f.txtDownload.Text = "a.bin - Done.", "the download to end")
                          ' The bytes are compared one by one to show that the download is exact.
                          Assert.Equal(bytes, File.ReadAllBytes(Path.Combine(local, "a.bin")))

                          SelectItem(f, "large.bin")
                          Using AnswerFileDialog("Save As", Path.Combine(local, "large.bin"))
                              f.btnDownload.PerformClick()
                          End Using
                          WaitFor(Function() f.txtDownload.Text.Contains("/"), "download progress")
                          f.btnAbortDnld.PerformClick()
                          WaitFor(Function() f.txtDownload.Text = "large.bin - Aborted: User break (client)", "the abort")
                          ' The aborted download leaves no partial file in the chosen local
                          ' folder.
                          Assert.False(File.Exists(Path.Combine(local, "large.bin")))
                      End Using
                  End Using
                  Directory.Delete(local, True)
              End Sub)
    End Sub

    <Fact>
    Public Sub AFailingRequestShowsItsErrorText()
        RunUi(Sub()
                  Using server As New ServerFixture()
                      File.WriteAllText(Path.Combine(server.Root, "a.txt"), "a")
                      File.WriteAllText(Path.Combine(server.Root, "b.txt"), "b")
                      Using f = ConnectedWindow(server)
                          SelectItem(f, "a.txt")
                          Dim shown As String = CaptureStderr(Sub()
                                                                  ' b.txt already exists, so the server refuses the
                                                                  ' rename.
                                                                  Using AnswerInput("Rename file", "b.txt")
                                                                      f.btnRename.PerformClick()
                                                                  End Using
                                                                  WaitFor(Function() Not Member(f, "NowRenameFile"), "the rename to end")
                                                              End Sub)
                          Assert.Contains("Error: Cannot rename file (server)", shown)
                          ' After the failure, Rename is enabled again with a.txt still selected.
                          Assert.True(f.btnRename.Enabled)
                      End Using
                  End Using
              End Sub)
    End Sub

    Private Shared Function Xdotool(ByVal args As String) As String
        Using x As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Standard output is read to its end before WaitForExit, so a full pipe cannot stall
            ' xdotool while the test waits for it to exit.
            Xdotool = x.StandardOutput.ReadToEnd()
            x.WaitForExit()
        End Using
    End Function

    <Fact>
    Public Sub ExitEndsTheProgram()
        ' The program as the README starts it; xdotool clicks the Exit button of its new window.
        Const find As String = "search --onlyvisible --name ""Secure File Sharing Client"""
        ' These are the windows already open with that title, so the program's new window is the
        ' one not among them.
        Dim before() As String = Xdotool(find).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "bsFileClnRoot.exe")
        Using p As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
            Try
                Dim window As String = Nothing
                ' WaitFor gets a longer limit here because mono must start the program before its
                ' window appears.
                WaitFor(Function()
                            window = Xdotool(find).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Except(before).FirstOrDefault()
                            Return window IsNot Nothing
                        End Function, "the window", 30)
                ' Exit lies at (295, 16) in Frame2, which lies at (7, -3); the button is 88 x 26.
                Xdotool("mousemove --window " & window & " 346 26 click 1")
                Assert.True(p.WaitForExit(15000), "the program did not end")
                ' Exit must end the process by itself within 15 s, with exit code 0.
                Assert.Equal(0, p.ExitCode)
            Finally
                ' A program still running after a failed assert is killed, so no window is left to
                ' confuse later searches.
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Sub
End Class
