Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports Xunit

' AutoUpdate (002) and VersionControl (003): their jobs through the forms' own code, in temporary
' program folders. Forms run on a thread of their own, since their code ends with Application.Exit.
Public Class UpdateTests
    Implements IDisposable
    ''' <summary>
    ''' Instance-only, non-public binding, so the helpers below reach the forms' private handlers,
    ''' fields and controls by name; a public or shared member would not be found.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
    ''' <summary>
    ''' Every folder made by NewFolder is listed here for Dispose; xUnit makes a new instance for
    ''' each test and disposes it afterwards, so each test cleans up its own folders.
    ''' </summary>
    Private ReadOnly folders As New List(Of String)

    Private Function NewFolder() As String
        ' Each folder name comes from a 32-hex-digit GUID, so tests never share a folder. The
        ' trailing "/" lets callers build paths by plain concatenation, such as app &
        ' "update/2.0.txt.zip".
        Dim dir As String = Path.Combine(Path.GetTempPath(), "upd-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(dir)
        folders.Add(dir)
        Return dir
    End Function

    ''' <summary>
    ''' Delete errors are swallowed, so a file still held by a started script or a killed process
    ''' cannot fail a test that already passed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each dir As String In folders
            Try
                Directory.Delete(dir, True)
            Catch
            End Try
        Next
    End Sub

    ' A package: readme.txt and sub/s.txt, zipped with the programs' own CZip.
    Private Function MakePackage(ByVal zipFile As String, ByVal version As String) As String
        ' The source folder is itself a NewFolder, so it is deleted with the rest.
        Dim src As String = NewFolder()
        Directory.CreateDirectory(src & "sub")
        File.WriteAllText(src & "readme.txt", "readme " & version)
        File.WriteAllText(src & "sub/s.txt", "nested " & version)
        ' The package's folder may not exist yet, as with app & "update/", so it is created before
        ' zipping.
        Directory.CreateDirectory(Path.GetDirectoryName(zipFile))
        Call New VersionControl.CZip().ZipDir(src, zipFile)
        Return zipFile
    End Function

    ' BestReader.exe in the program folder: a script that leaves started.txt when it is run.
    Private Shared Sub PutBestReader(ByVal app As String)
        ' BestReader.exe is a shell script. Its only effect is to write started.txt into the
        ' program folder, so that file's presence shows the program under test launched it.
        File.WriteAllText(app & "BestReader.exe", "#!/bin/sh" & vbLf & "echo started > """ & app & "started.txt""" & vbLf)
        ' The script needs the execute bit before Process.Start can run it. Waiting for chmod
        ' makes sure the bit is set before any form tries to start the script.
        Process.Start("chmod", "+x """ & app & "BestReader.exe""").WaitForExit()
    End Sub

    ''' <summary>
    ''' WaitFor polls every 20 ms and pumps messages with Application.DoEvents between polls. A form
    ''' on the calling thread therefore keeps running its posted callbacks while the test waits. It
    ''' returns False once the deadline passes; the default of 20 s is about 1000 polls.
    ''' </summary>
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > deadline Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' OnFormThread runs body on an STA thread, which WinForms needs. Any exception is caught there
    ''' and thrown again on the test thread, because an exception left on another thread would not
    ''' fail the test.
    ''' </summary>
    Private Shared Sub OnFormThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    body()
                                Catch ex As Exception
                                    failure = ex
                                End Try
                            End Sub)
        ' The thread is a background thread, so a form that never returns cannot keep the test
        ' process alive after the 90 s Join gives up.
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Assert.True(t.Join(90000), "form thread timed out")
        ' The message holds failure.ToString(), so the original stack trace stays visible even
        ' though a new exception is thrown.
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    ''' <summary>
    ''' Member tries a property first and then a field, so it reads either kind of member by the
    ''' same name. A name that is neither gives Nothing from GetField and fails there.
    ''' </summary>
    Private Shared Function Member(ByVal target As Object, ByVal name As String) As Object
        Dim p As PropertyInfo = target.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return target.GetType().GetField(name, Flags).GetValue(target)
    End Function

    ''' <summary>
    ''' Run calls a non-public method by name. An exception thrown inside it arrives wrapped in a
    ''' TargetInvocationException, and an overloaded name would be ambiguous.
    ''' </summary>
    Private Shared Sub Run(ByVal target As Object, ByVal name As String, ParamArray args As Object())
        target.GetType().GetMethod(name, Flags).Invoke(target, args)
    End Sub

    ' Mono's WindowsFormsSynchronizationContext posts to the thread of the first control made in the
    ' process (an earlier test's thread here); the form thread gets a context that posts to its form.
    Private Class FormContext
        Inherits SynchronizationContext
        ''' <summary>
        ''' Post sends each callback through the form's BeginInvoke, so asynchronous completions run
        ''' on the form thread. They run while WaitFor pumps messages, and the form must already
        ''' have a handle.
        ''' </summary>
        Private ReadOnly form As Form
        Public Sub New(ByVal form As Form)
            Me.form = form
        End Sub
        Public Overrides Sub Post(ByVal d As SendOrPostCallback, ByVal state As Object)
            form.BeginInvoke(d, state)
        End Sub
    End Class

    ' Serves one package at /3.0.txt on 127.0.0.1, chunkDelay ms between 512-byte chunks.
    Private Class PackageServer
        Implements IDisposable
        Private ReadOnly listener As New HttpListener
        Public ReadOnly Url As String

        Public Sub New(ByVal body As Byte(), ByVal chunkDelay As Integer)
            ' Listening on port 0 makes the OS choose a free port. The probe is stopped at once so
            ' HttpListener can take that port.
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
            ' The tests expect the downloaded package at update/3.0.txt.zip.
            Url = "http://127.0.0.1:" & port & "/3.0.txt"
            ' The prefix covers the whole port, so any path on it gets the same body.
            listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            listener.Start()
            Dim t As New Thread(Sub()
                                    Try
                                        Do
                                            ' GetContext blocks until a request arrives. Each
                                            ' request is served on a pool thread, so a download
                                            ' started again after a pause is served while an
                                            ' earlier response is still running. Dispose closes
                                            ' the listener, GetContext then throws, and the catch
                                            ' below ends the loop.
                                            Dim ctx As HttpListenerContext = listener.GetContext()
                                            ThreadPool.QueueUserWorkItem(Sub(state)
                                                                             Try
                                                                                 ' Every request gets the whole body from byte 0,
                                                                                 ' with its full length announced first.
                                                                                 ctx.Response.ContentLength64 = body.Length
                                                                                 ' Chunks are 512 bytes. A body of 1,000,001 bytes is
                                                                                 ' 1954 chunks, so a 50 ms delay per chunk makes the
                                                                                 ' transfer take about 98 s.
                                                                                 For i As Integer = 0 To body.Length - 1 Step 512
                                                                                     ctx.Response.OutputStream.Write(body, i, Math.Min(512, body.Length - i))
                                                                                     Thread.Sleep(chunkDelay)
                                                                                 Next
                                                                                 ' If the client disconnects, as on pause or cancel,
                                                                                 ' the write fails and the catch ends that response
                                                                                 ' without stopping the server.
                                                                                 ctx.Response.Close()
                                                                             Catch
                                                                             End Try
                                                                         End Sub)
                                        Loop
                                    Catch
                                    End Try
                                End Sub)
            t.IsBackground = True
            t.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            listener.Close()
        End Sub
    End Class

    <Fact>
    Public Sub CZipZipsAndUnzipsNestedFolders()
        Dim zip As String = MakePackage(NewFolder() & "p.zip", "1")
        Dim dst As String = NewFolder()
        ' UnZipFile reports success as the string "Success" and must restore both the top-level
        ' file and the file inside the subfolder.
        Assert.Equal("Success", New VersionControl.CZip().UnZipFile(zip, dst))
        Assert.Equal("readme 1", File.ReadAllText(dst & "readme.txt"))
        Assert.Equal("nested 1", File.ReadAllText(dst & "sub/s.txt"))
    End Sub

    <Fact>
    Public Sub VersionControlListsPackagesAndRestoresTheChosenOne()
        Dim app As String = NewFolder()
        MakePackage(app & "update/2.0.txt.zip", "2.0")
        ' The two non-zip files in update/ check that the list keeps only the package.
        File.WriteAllText(app & "update/v.txt", "v")
        File.WriteAllText(app & "update/notes.bin", "x")
        File.WriteAllText(app & "readme.txt", "readme 1.0")
        PutBestReader(app)
        OnFormThread(Sub()
                         Dim f As New VersionControl.Form1
                         ' G_STARTPATH is the shared program folder that FillList and
                         ' updateMainFile work in, so it is set before either runs.
                         VersionControl.modbas.G_STARTPATH = app
                         Run(f, "FillList")
                         ' Only the .zip appears in the list; v.txt and notes.bin are left out.
                         Assert.Equal(New Object() {"2.0.txt.zip"}, f.ListBox1.Items.Cast(Of Object).ToArray())
                         f.ListBox1.SelectedIndex = 0
                         ' With the package selected, updateMainFile writes state 2 to the log,
                         ' unpacks the package over the program folder, removes update/tmp and
                         ' starts BestReader.exe.
                         Run(f, "updateMainFile")
                     End Sub)
        Assert.Equal("2|", File.ReadAllText(app & "updatelog.txt"))
        Assert.Equal("readme 2.0", File.ReadAllText(app & "readme.txt"))
        Assert.Equal("nested 2.0", File.ReadAllText(app & "sub/s.txt"))
        Assert.False(Directory.Exists(app & "update/tmp"))
        ' BestReader.exe runs as a separate process, so started.txt is polled for instead of
        ' checked once.
        Assert.True(WaitFor(Function() File.Exists(app & "started.txt"), 10), "BestReader.exe was not started")
    End Sub

    ' The program itself, as a user starts it: state 0 downloads and writes the state-1 line, restarts
    ' itself (Application.Restart), and the new copy installs the package and starts BestReader.exe.
    <Fact>
    Public Sub AutoUpdateDownloadsRestartsAndInstalls()
        Dim app As String = NewFolder()
        ' The test runs the built AutoUpdate program, copied whole into a temp folder, so it works
        ' in that folder like an installed copy.
        Dim built As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../002_AutoUpdate/src/bin/Debug")
        For Each file As String In Directory.GetFiles(built)
            IO.File.Copy(file, app & Path.GetFileName(file))
        Next
        PutBestReader(app)
        Dim seen As String = ""
        Using server As New PackageServer(File.ReadAllBytes(MakePackage(NewFolder() & "3.0.zip", "3.0")), 0)
            ' The state-0 line holds the state, the package URL, a title, the program to start and
            ' its name, separated by "|".
            File.WriteAllText(app & "updatelog.txt", "0|" & server.Url & "|title|BestReader.exe|BestReader")
            Dim start As New ProcessStartInfo("mono", """" & app & "AutoUpdate.exe""")
            start.UseShellExecute = False
            ' MONO_IOMAP=all makes Mono ignore case and accept "\" in paths; the program writes
            ' its paths with backslashes.
            start.EnvironmentVariables("MONO_IOMAP") = "all"
            Dim first As Process = Process.Start(start)
            ' The state-1 line lasts only until the restarted copy writes state 2, so it is saved
            ' whenever a poll sees it.
            Dim done As Boolean = WaitFor(Function()
                                              Dim log As String = File.ReadAllText(app & "updatelog.txt")
                                              If log.StartsWith("1|") Then seen = log
                                              Return log.StartsWith("2|")
                                          End Function, 60)
            ' Only the first process is known to the test; the copy started by Application.Restart
            ' is not tracked here.
            If Not first.HasExited Then first.Kill()
            Assert.True(done, "updatelog.txt never reached state 2")
        End Using
        Assert.Equal("1|" & app.Replace("/", "\") & "update\3.0.txt.zip||BestReader.exe|BestReader", seen)
        Assert.True(File.Exists(app & "update/3.0.txt.zip"))
        Assert.Equal("readme 3.0", File.ReadAllText(app & "readme.txt"))
        Assert.Equal("nested 3.0", File.ReadAllText(app & "sub/s.txt"))
        Assert.True(WaitFor(Function() File.Exists(app & "started.txt"), 10), "BestReader.exe was not started")
    End Sub

    ' State 1 with a package that does not unzip: nothing is copied or started, and the log keeps
    ' state 1 so the next start tries again.
    <Fact>
    Public Sub AutoUpdateKeepsStateOneWhenThePackageIsBroken()
        Dim app As String = NewFolder()
        Directory.CreateDirectory(app & "update")
        File.WriteAllText(app & "update/3.0.txt.zip", "not a zip")
        Dim line As String = "1|" & app.Replace("/", "\") & "update\3.0.txt.zip||BestReader.exe|BestReader"
        File.WriteAllText(app & "updatelog.txt", line)
        PutBestReader(app)
        OnFormThread(Sub()
                         Dim f As New AutoUpdate.frmMain
                         ' The start path is given with backslashes, the same form the program
                         ' writes into its log.
                         AutoUpdate.modbas.G_STARTPATH = app.Replace("/", "\")
                         ' fileContents is set directly, as if read from the log. The line is
                         ' padded with five extra empty "|" fields.
                         f.GetType().GetField("fileContents", Flags).SetValue(f, line & "|||||")
                         Run(f, "updateMainFile")
                     End Sub)
        Assert.Equal(line, File.ReadAllText(app & "updatelog.txt"))
        Assert.False(Directory.Exists(app & "update/tmp"))
        ' The pause gives a wrongly started BestReader.exe time to write started.txt before the
        ' test checks that the file is absent.
        Thread.Sleep(500)
        Assert.False(File.Exists(app & "started.txt"))
    End Sub

    ' 暂停 stops the download and keeps the partial file, 继续 starts it again, 取消 stops it and
    ' deletes the file. The server is slow, so the download never finishes (which would restart).
    <Fact>
    Public Sub AutoUpdatePausesContinuesAndCancels()
        Dim app As String = NewFolder()
        Dim zip As String = app & "update/3.0.txt.zip"
        ' The 1,000,001-byte body at 50 ms per chunk takes about 98 s, so the download is still
        ' running when it is paused and cancelled.
        Using server As New PackageServer(New Byte(1000000) {}, 50)
            OnFormThread(Sub()
                             Dim f As New AutoUpdate.frmMain
                             ' Reading Handle creates the window, which BeginInvoke from
                             ' FormContext needs.
                             Dim handle As IntPtr = f.Handle
                             ' Downloader completions are posted back to this thread through
                             ' FormContext, so they update the form's controls here.
                             SynchronizationContext.SetSynchronizationContext(New FormContext(f))
                             AutoUpdate.modbas.G_STARTPATH = app.Replace("/", "\")
                             f.GetType().GetField("fileContents", Flags).SetValue(f, "0|" & server.Url & "|title|BestReader.exe|BestReader|||||")
                             Dim downloader As Object = Member(f, "downloader")
                             Dim pause As Button = Member(f, "btnPause")
                             Dim status As Label = Member(f, "lblStatusMessage")
                             Run(f, "startDownload")
                             ' Pause is clicked only once some bytes are on disk, so there is a
                             ' partial file to keep.
                             Assert.True(WaitFor(Function() File.Exists(zip) AndAlso New FileInfo(zip).Length > 0))

                             Run(f, "btnPause_Click", pause, EventArgs.Empty)
                             ' The button text changes once the pause takes effect, so it is
                             ' waited for.
                             Assert.True(WaitFor(Function() pause.Text = "继续"))
                             Assert.Equal("下载暂停....", status.Text)
                             ' downloader is an Object, so IsRunning is resolved late-bound.
                             Assert.False(downloader.IsRunning)
                             Dim kept As Long = New FileInfo(zip).Length
                             ' The kept file is partial: at least one byte, and fewer than the
                             ' body's 1,000,001 bytes.
                             Assert.InRange(kept, 1, 1000000)

                             ' Continue is asserted without waiting, so the second click changes
                             ' the text and starts the downloader before it returns.
                             Run(f, "btnPause_Click", pause, EventArgs.Empty)
                             Assert.Equal("暂停", pause.Text)
                             Assert.True(downloader.IsRunning, "not running")

                             Run(f, "btnAbort_Click", Member(f, "btnAbort"), EventArgs.Empty)
                             Assert.True(WaitFor(Function() Not downloader.IsRunning), "still running")
                             ' Pumping messages for 1 s lets the cancel's posted callbacks run and
                             ' delete the file. The False result is ignored.
                             WaitFor(Function() False, 1)
                         End Sub)
        End Using
        Assert.False(File.Exists(zip))
    End Sub
End Class
