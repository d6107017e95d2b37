''' <summary>
''' The rules of CFrmMain that the jobs rest on: button states, folder paths, times, error texts
''' and the Done handlers.
''' </summary>
Public Class ClientRuleTests

    <Fact>
    Public Sub UpdateButtonsFollowsStateAndSelection()
        RunUi(Sub()
                  Using f = ClientJobTests.OpenWindow()
                      ' UpdateButtons takes lvFiles.Enabled as the connected state; it is set by
                      ' hand here because no server is used.
                      f.lvFiles.Enabled = True
                      f.txtFolder.Text = "\docs"
                      ' Items are added through the private DoHaveListItem: "sub" as a folder and
                      ' "a.txt" as a 5-byte file, with zero times.
                      CallPrivate(f, "DoHaveListItem", "sub", True, 0, 0, 0, 0)
                      CallPrivate(f, "DoHaveListItem", "a.txt", False, 5, 0, 0, 0)

                      ClientJobTests.SelectItem(f, "sub")
                      SetMember(f, "NowRenameFolder", True)
                      CallPrivate(f, "UpdateButtons")
                      ' A folder is selected inside "\docs": In, Up and Delete are on; Rename is
                      ' held back by the pending folder rename, and Download is off for a folder.
                      Assert.True(f.btnIn.Enabled And f.btnUp.Enabled And f.btnDelete.Enabled)
                      Assert.False(f.btnRename.Enabled Or f.btnDownload.Enabled)

                      ' A pending folder rename does not hold back a file rename.
                      ClientJobTests.SelectItem(f, "a.txt")
                      SetMember(f, "NowDownload", True)
                      CallPrivate(f, "UpdateButtons")
                      ' With a download running, its Abort button is on and Download is off; In is
                      ' off because a file is selected.
                      Assert.True(f.btnRename.Enabled And f.btnDelete.Enabled And f.btnAbortDnld.Enabled)
                      Assert.False(f.btnIn.Enabled Or f.btnDownload.Enabled)

                      f.txtFolder.Text = "\"
                      SetMember(f, "NowList", True)
                      CallPrivate(f, "UpdateButtons")
                      ' At the root Up is off, and List is off while a listing is pending.
                      Assert.False(f.btnUp.Enabled Or f.btnList.Enabled)

                      ' Disconnected: only the Abort button of a running transfer stays.
                      f.lvFiles.Enabled = False
                      CallPrivate(f, "UpdateButtons")
                      Assert.False(f.btnRename.Enabled Or f.btnDelete.Enabled Or f.btnNew.Enabled Or f.btnUpload.Enabled)
                      Assert.True(f.btnAbortDnld.Enabled)
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub GoUpFolderAndAddSlashPaths()
        RunUi(Sub()
                  Using f = ClientJobTests.OpenWindow()
                      ' AddSlash ends a path with one "\": "" and "\" both give "\", and "\docs"
                      ' gives "\docs\".
                      Assert.Equal("\", CallPrivate(f, "AddSlash", ""))
                      Assert.Equal("\", CallPrivate(f, "AddSlash", "\"))
                      Assert.Equal("\docs\", CallPrivate(f, "AddSlash", "\docs"))
                      ' GoUpFolder drops the last part and ignores a trailing "\": "\docs\sub"
                      ' goes to "\docs", both "\docs\" and "\docs" go to "\", and the root stays
                      ' "\". Any stderr text it writes is captured and ignored.
                      For Each step1 In {Tuple.Create("\docs\sub", "\docs"), Tuple.Create("\docs\", "\"), Tuple.Create("\docs", "\"), Tuple.Create("\", "\")}
                          f.txtFolder.Text = step1.Item1
                          CaptureStderr(Sub() CallPrivate(f, "GoUpFolder"))
                          Assert.Equal(step1.Item2, f.txtFolder.Text)
                      Next
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub FileTimeToDateCountsFrom1601InLocalTime()
        RunUi(Sub()
                  Using f = ClientJobTests.OpenWindow()
                      Dim local = Function(d As Date) DateTime.SpecifyKind(d, DateTimeKind.Utc).ToLocalTime()
                      ' An all-zero FILETIME is the epoch, 1601-01-01 00:00 UTC, shown in local
                      ' time.
                      Dim t As New bsFileClnRoot.CFrmMain.FILETIME
                      Assert.Equal(local(#1/1/1601 12:00:00 AM#), CallPrivate(f, "FileTimeToDate", t))
                      ' 5400 s: the hours round up to 2 and the seconds come out negative.
                      t.dwLowDateTime = 54000000000L And &HFFFFFFFFL
                      t.dwHighDateTime = 54000000000L >> 32
                      Assert.Equal(local(#1/1/1601 1:30:00 AM#), CallPrivate(f, "FileTimeToDate", t))
                      ' A negative low half stands for its unsigned value: -1 is 4294967295 ticks.
                      t.dwLowDateTime = -1
                      t.dwHighDateTime = 0
                      ' 4294967295 ticks are about 429.5 s, or 7 min 9.5 s, which comes out as
                      ' 0:07:09.
                      Assert.Equal(local(#1/1/1601 12:07:09 AM#), CallPrivate(f, "FileTimeToDate", t))
                      ' A real time: 2020-01-01 12:00 UTC.
                      Dim ft As Long = New Date(2020, 1, 1, 12, 0, 0, DateTimeKind.Utc).ToFileTimeUtc()
                      t.dwLowDateTime = ft And &HFFFFFFFFL
                      t.dwHighDateTime = ft >> 32
                      Assert.Equal(local(#1/1/2020 12:00:00 PM#), CallPrivate(f, "FileTimeToDate", t))
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub ErrorTextsByCode()
        RunUi(Sub()
                  Using f = ClientJobTests.OpenWindow()
                      ' 0 maps to an empty text, and a code with no text of its own, such as 217,
                      ' maps to "Unknown error".
                      Assert.Equal("", CallPrivate(f, "ErrorText", 0L))
                      Assert.Equal("Broken connection", CallPrivate(f, "ErrorText", 101L))
                      Assert.Equal("User break (client)", CallPrivate(f, "ErrorText", 200L))
                      Assert.Equal("Cannot create folder (server)", CallPrivate(f, "ErrorText", 309L))
                      Assert.Equal("Unknown error", CallPrivate(f, "ErrorText", 217L))
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub DoneHandlersRefreshOnlyOnSuccess()
        RunUi(Sub()
                  Using server As New ServerFixture(), f = ClientJobTests.ConnectedWindow(server)
                      ' Each Done handler is invoked directly with event data built from a code
                      ' alone: 309 must print the error and start no listing, and 0 must start
                      ' one.
                      For Each handler In {"FileCln_OnCreateFolderDone", "FileCln_OnRenameFolderDone", "FileCln_OnRenameFileDone", "FileCln_OnDeleteFolderDone", "FileCln_OnDeleteFileDone"}
                          Dim method As MethodInfo = GetType(bsFileClnRoot.CFrmMain).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance)
                          Dim eventType As Type = method.GetParameters()(1).ParameterType
                          Dim shown As String = CaptureStderr(Sub() method.Invoke(f, {f.FileCln, Activator.CreateInstance(eventType, 309)}))
                          ' The printed text follows the code, not the handler, so every handler
                          ' shows the create-folder message for 309.
                          Assert.Contains("Error: Cannot create folder (server)", shown)
                          Assert.False(Member(f, "NowList"), handler & " refreshed after a failure")
                          method.Invoke(f, {f.FileCln, Activator.CreateInstance(eventType, 0)})
                          Assert.True(Member(f, "NowList"), handler & " did not refresh")
                          ' Waiting for the listing to finish leaves NowList False before the next
                          ' handler's failure check.
                          ClientJobTests.WaitListed(f)
                      Next
                  End Using
              End Sub)
    End Sub
End Class
