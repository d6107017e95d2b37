<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs window code the way the program does (a thread with the Windows Forms synchronization
''' context, so the client control's events come back to it), pumps its messages while waiting, and
''' answers the modal dialogs that the program opens.
''' </summary>
Friend Module Ui

    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal oldfd As Integer, ByVal newfd As Integer) As Integer

    Private ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private uiThread As Thread

    ''' <summary>
    ''' Mono's WindowsFormsSynchronizationContext posts to the thread that first used it, so all
    ''' window code of the tests runs on one thread, as it does in the program.
    ''' </summary>
    Public Sub RunUi(ByVal body As Action)
        SyncLock work
            If uiThread Is Nothing Then
                uiThread = New Thread(Sub()
                                          SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                          For Each item As Action In work.GetConsumingEnumerable()
                                              item()
                                          Next
                                      End Sub)
                uiThread.IsBackground = True
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using finished As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             finished.Set()
                         End Try
                     End Sub)
            finished.Wait()
        End Using
        If failure IsNot Nothing Then
            Throw New Exception(failure.Message, failure)
        End If
    End Sub

    Public Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal what As String, Optional ByVal seconds As Integer = 15)
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > limit Then Throw New TimeoutException("Waited for: " & what)
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Until it is disposed, answers each dialog titled aTitle that opens: aAnswer fills it and
    ''' clicks its button. The titles seen are collected in Seen.
    ''' </summary>
    Public Class DialogAnswer
        Implements IDisposable
        Private ReadOnly timer As New System.Windows.Forms.Timer()
        Public ReadOnly Seen As New List(Of String)

        Public Sub New(ByVal aTitle As String, ByVal aAnswer As Action(Of Form))
            timer.Interval = 50
            ' A dialog is answered on the tick after it is first seen, once it has filled itself in.
            Dim shownBefore As New List(Of Form)
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                                           If f.Visible AndAlso f.Text = aTitle AndAlso Not shownBefore.Contains(f) Then
                                               shownBefore.Add(f)
                                           ElseIf f.Visible AndAlso f.Text = aTitle Then
                                               ' Mono's message box draws its text itself and keeps it in msgbox_text.
                                               Dim shown As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                               Seen.Add(AllText(f) & If(shown Is Nothing, "", "|" & shown.GetValue(f)))
                                               aAnswer(f)
                                           End If
                                       Next
                                   End Sub
            timer.Start()
        End Sub

        ''' <summary>Lets the window come back from the closed modal dialog, as it does between two clicks.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            timer.Dispose()
            Application.DoEvents()
        End Sub
    End Class

    Private Function AllText(ByVal c As Control) As String
        Dim s As String = c.Text
        For Each child As Control In c.Controls
            s &= "|" & AllText(child)
        Next
        Return s
    End Function

    Public Sub Click(ByVal f As Form, ByVal caption As String)
        FindButton(f, caption).PerformClick()
    End Sub

    Private Function FindButton(ByVal c As Control, ByVal caption As String) As Button
        For Each child As Control In c.Controls
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = caption Then Return child
            Dim b As Button = FindButton(child, caption)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function

    ''' <summary>Answers an input box (InputBox) with a text.</summary>
    Public Function AnswerInput(ByVal aTitle As String, ByVal aText As String) As DialogAnswer
        Return New DialogAnswer(aTitle, Sub(f)
                                            For Each c As Control In f.Controls
                                                If TypeOf c Is TextBox Then c.Text = aText
                                            Next
                                            Click(f, "OK")
                                        End Sub)
    End Function

    ''' <summary>Answers Mono's Open or Save As dialog with a path.</summary>
    Public Function AnswerFileDialog(ByVal aTitle As String, ByVal aPath As String) As DialogAnswer
        Return New DialogAnswer(aTitle, Sub(f)
                                            For Each c As Control In f.Controls
                                                If c.GetType() Is GetType(ComboBox) Then c.Text = aPath
                                            Next
                                            Click(f, If(aTitle = "Open", "Open", "Save"))
                                        End Sub)
    End Function

    Public Function Member(ByVal target As Object, ByVal name As String) As Object
        Dim f As FieldInfo = target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Return f.GetValue(target)
    End Function

    Public Sub SetMember(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>
    ''' What the program writes on standard error (fd 2) while body runs: ShowMessage's stand-in for
    ''' MessageBoxA writes its boxes there.
    ''' </summary>
    Public Function CaptureStderr(ByVal body As Action) As String
        Dim path As String = IO.Path.GetTempFileName()
        Dim saved As Integer = dup(2)
        Using fs As New IO.FileStream(path, IO.FileMode.Create)
            dup2(CInt(fs.SafeFileHandle.DangerousGetHandle()), 2)
            Try
                body()
            Finally
                dup2(saved, 2)
            End Try
        End Using
        Dim text As String = IO.File.ReadAllText(path)
        IO.File.Delete(path)
        Return text
    End Function
End Module
