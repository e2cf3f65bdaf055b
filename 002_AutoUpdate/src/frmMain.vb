Imports System.IO
Imports System.Threading
Public Class frmMain
    ''' <summary>
    ''' Flag checked by Form1_FormClosing. Every path that calls Application.Exit or
    ''' Application.Restart sets it first; otherwise the close is cancelled and the form is only
    ''' hidden.
    ''' </summary>
    Dim AllowClose As Boolean = False
    ''' <summary>
    ''' Set by the pause button and cleared by start, abort and startDownload. UpdateStatus reads it
    ''' to tell a pause from a cancellation when a download ends aborted.
    ''' </summary>
    Dim _IsPaused As Boolean = False
    Dim [error] As ErrorProvider

    ''' <summary>
    ''' Local path of the update package. startDownload builds it from the URL, updateMainFile reads
    ''' it from field 1 of updatelog.txt, and btnAbort_Click deletes it.
    ''' </summary>
    Dim mUpdateFile As String = ""
    ''' <summary>
    ''' Text of updatelog.txt with five extra "|" appended, so Split("|") yields indices 0 through 5
    ''' even for a short log. Field 0 is the stage, 1 the URL or package path, 2 the window title, 3
    ''' the program to launch and 4 the process name to end.
    ''' </summary>
    Dim fileContents As String = ""
    Private Function UnZip(ByVal Source As String, ByVal ObjectFold As String) As Boolean
        ' Returns True only when extraction completes. On any exception the target folder is
        ' deleted, so no partial extraction remains, and False is returned.
        UnZip = False
        Try

            Dim classZip = New CZip()
            classZip.UnZipFile(Source, ObjectFold)
            UnZip = True
        Catch ex As Exception
            Directory.Delete(ObjectFold, True)
        End Try

    End Function

    Private Sub ClearProgress()

        progress.Value = 0

    End Sub

    Private Sub UpdateProgress(ByVal bytesRead As Long, ByVal totalBytes As Long, ByVal message As String)

        ' A zero count or a non-positive total resets the bar, which also avoids dividing by zero.
        If bytesRead > 0 AndAlso totalBytes > 0 Then
            Dim bytesRec As Integer = CInt(Convert.ToInt32(bytesRead) / 1024)
            Dim totalFile As Integer = CInt(Convert.ToInt32(totalBytes) / 1024)
            ' Example: 512000 of 2048000 bytes gives 25 percent, shown as "500 of 2,000 KBytes
            ' (25%)".
            Dim percent As Integer = Convert.ToInt32((bytesRead * 100) / totalBytes)
            progress.Value = percent

            lblDownloadMessage.Text = String.Format("{0:#,###} of {1:#,###} KBytes ({2}%)", bytesRec, totalFile, percent)
        Else

            progress.Value = 0

        End If

        lblStatusMessage.Text = message

    End Sub

    Private Sub UpdateButtons(ByVal isRunning As Boolean)

        ' The pause button's caption doubles as state because btnPause_Click compares it with
        ' "暂停". It reads "继续" while stopped and "暂停" while running, so both strings must stay in
        ' step.
        If isRunning = False Then
            btnPause.Text = "继续"
        Else
            btnPause.Text = "暂停"
        End If
        btnStart.Enabled = Not isRunning


    End Sub
    Private Function HasErrors() As Boolean

        ' Earlier marks are cleared first. Then every missing field gets its own mark, so several
        ' errors can show at once. The proxy address is required only when the proxy box is
        ' checked.
        myerror.Clear()
        Dim found As Boolean = False

        If String.IsNullOrEmpty(txtURL.Text) Then
            myerror.SetError(txtURL, "Please enter a URL address to download from.")
            found = True

        End If
        If String.IsNullOrEmpty(txtSaveTo.Text) Then
            myerror.SetError(txtSaveTo, "Please specify a path to save the downloaded file.")
            found = True

        End If
        If cbUserProxy.Checked AndAlso String.IsNullOrEmpty(txtProxyAddress.Text) Then
            myerror.SetError(txtProxyAddress, "Please enter the address of your proxy server e.g. http://myproxy:8080/")
            found = True

        End If

        Return found

    End Function

    ''' <summary>
    ''' Zips a fixed folder to a fixed archive path through CZip.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim classZip = New CZip()

        classZip.ZipDir("c:\xmlTemp", "c:\test.zip")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim classZip = New CZip()
        classZip.UnZipFile("d:\1.zip", "d:\1\")
    End Sub

    Private Sub downloader_DownloadCompleted(ByVal sender As Object, ByVal e As Downloader.Core.DownloadCompleteEventArgs) Handles downloader.DownloadCompleted
        DownloadFinished(e.IsSuccessfull, e.IsAborted)
    End Sub

    Private Sub downloader_DownloadError(ByVal sender As Object, ByVal e As Downloader.Core.DownloadErrorEventArgs) Handles downloader.DownloadError
        MessageBox.Show(String.Format("{0}{1}{2}", e.Message, Environment.NewLine, e.Exception))
    End Sub

    Private Sub downloader_DownloadProgressChanged(ByVal sender As Object, ByVal e As Downloader.Core.DownloadProgressEventArgs) Handles downloader.DownloadProgressChanged
        ' Invoke runs UpdateProgress on the form's thread and waits for it to finish. The
        ' arguments map by position onto ParamMethodInvoker's parameters.
        Me.Invoke(New ParamMethodInvoker(AddressOf UpdateProgress), e.BytesRead, e.TotalBytes, e.Message)
    End Sub

    Private Sub cbUserProxy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUserProxy.CheckedChanged
        grpProxy.Enabled = cbUserProxy.Checked
    End Sub

    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.Click
        _IsPaused = False
        ' Starting is refused while a download is running or any input is missing. Proxy
        ' properties are assigned only when the proxy box is checked.
        If Not HasErrors() AndAlso Not downloader.IsRunning Then

            ' can start the download

            downloader.FileURL = txtURL.Text
            downloader.DownloadPath = txtSaveTo.Text

            If cbUserProxy.Checked Then

                downloader.ProxyEnabled = True
                downloader.ProxyURL = txtProxyAddress.Text
                downloader.LoginUsername = txtUsername.Text
                downloader.LoginPassword = txtPassword.Text

            End If

            downloader.TryDownload()
            UpdateButtons(downloader.IsRunning)

        End If

    End Sub

    Private Sub btnPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPause.Click
        ' Pausing aborts a running download and sets _IsPaused, so the aborted completion that
        ' follows is reported as a pause rather than a cancel. Resuming simply calls TryDownload
        ' again.
        If btnPause.Text = "暂停" Then
            _IsPaused = True
            If downloader.IsRunning Then
                downloader.AbortDownload()
            Else
                downloader.TryDownload()
            End If
        Else
            downloader.TryDownload()
        End If
        UpdateButtons(downloader.IsRunning)

    End Sub

    Private Sub btnAbort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        ' Each step still runs if an earlier one throws, so the package file is deleted and the
        ' program exits regardless.
        On Error Resume Next
        _IsPaused = False
        If downloader.IsRunning Then
            downloader.AbortDownload()

        End If

        downloader.Dispose()
        If IO.File.Exists(mUpdateFile) Then IO.File.Delete(mUpdateFile)
        AllowClose = True
        Application.Exit()
    End Sub

    Private Sub DownloadFinished(ByVal successfull As Boolean, ByVal aborted As Boolean)

        ' make sure not coming it from a different thread

        Me.Invoke(New MethodInvoker(AddressOf ClearProgress))
        Me.Invoke(New BooleanMethodInvoker(AddressOf UpdateButtons), False)
        Me.Invoke(New UpdateStatusInvoker(AddressOf UpdateStatus), successfull, aborted)

    End Sub

    Private Sub UpdateStatus(ByVal successfull As Boolean, ByVal aborted As Boolean)

        Dim Status As String = String.Empty


        ' On success the log is rewritten to stage "1" with the package path and fixed program and
        ' process names (field 2, the title, is left empty). The restart then makes Form1_Load
        ' call updateMainFile.
        If successfull Then
            Status = "下载完成!"
            My.Computer.FileSystem.WriteAllText(G_STARTPATH & "updatelog.txt", "1|" & mUpdateFile & "||BestReader.exe|BestReader", False, System.Text.Encoding.Default)
            AllowClose = True
            Application.Restart()
        ElseIf Not aborted Then
            Status = "下载完成但有错误!"
            My.Settings.Status = "2"
        Else
            ' An abort without a pause counts as a cancel. The partial file at DownloadPath is
            ' deleted and the progress display is reset.
            If _IsPaused Then
                Status = "下载暂停...."
            Else
                System.Windows.Forms.Application.DoEvents()
                If IO.File.Exists(downloader.DownloadPath) Then IO.File.Delete(downloader.DownloadPath)
                Status = "下载被取消!"
                lblDownloadMessage.Text = String.Empty

                UpdateButtons(downloader.IsRunning)
                ClearProgress()
            End If

        End If

        lblStatusMessage.Text = Status
        NotifyIcon1.Text = Status
    End Sub
    Private Sub updateMainFile()
        ' Any failure below jumps to UpdateFailed, which shows the error and exits. The form stays
        ' hidden throughout.
        On Error GoTo UpdateFailed
        Me.Hide()
        mUpdateFile = fileContents.Split("|")(1)
        Dim UpdateFilePath As String = G_STARTPATH & "update\tmp"

        ' update\tmp is always emptied before unzipping, so the copy carries only files from this
        ' package.
        If Not Directory.Exists(UpdateFilePath) Then
            Directory.CreateDirectory(UpdateFilePath)
        Else
            Directory.Delete(UpdateFilePath, True)
            Directory.CreateDirectory(UpdateFilePath)
        End If

        ' If unzipping fails, the log is left at stage "1" and the program just exits, so the next
        ' launch tries the update again.
        Dim isok As Boolean = UnZip(mUpdateFile, UpdateFilePath)
        If isok Then
            ' The main program is ended only once the package has unzipped, so its files can be overwritten.
            killMainProgram()
            ' Extracted files are copied over the program folder. The temp folder is then removed,
            ' and the log is set to stage "2", which Form1_Load takes no action on.
            modbas.CopyDirectory(UpdateFilePath, G_STARTPATH)
            IO.Directory.Delete(UpdateFilePath, True)
            Thread.Sleep(200)

            My.Computer.FileSystem.WriteAllText(G_STARTPATH & "updatelog.txt", "2|", False, System.Text.Encoding.Default)
            ' Field 3 is resolved against G_STARTPATH and launched after the copy.
            Shell((G_STARTPATH & fileContents.Split("|")(3)).Replace("\", IO.Path.DirectorySeparatorChar))
        End If




        AllowClose = True
        Application.Exit()
        Exit Sub
UpdateFailed:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "系统提示")
        AllowClose = True
        Application.Exit()
    End Sub
    Private Sub startDownload()
        _IsPaused = False
        Dim url As String = ""

        If Not downloader.IsRunning Then
            If fileContents <> "" Then
                url = fileContents.Split("|")(1)
                downloader.FileURL = url

            Else
                Exit Sub
            End If
            If Not Directory.Exists(G_STARTPATH & "update") Then
                Directory.CreateDirectory(G_STARTPATH & "update")
            End If
            mUpdateFile = G_STARTPATH & "update\" & Strings.Right(url, url.Length - url.LastIndexOf("/") - 1) & ".zip"
            My.Settings.UpdateFile = mUpdateFile
            ' Any earlier package at that path is removed so the download starts from an empty
            ' file.
            If IO.File.Exists(mUpdateFile) Then IO.File.Delete(mUpdateFile)


            downloader.DownloadPath = mUpdateFile


            downloader.TryDownload()
            UpdateButtons(downloader.IsRunning)



        End If
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' Closing is turned into hiding unless AllowClose is set. Double-clicking the tray icon
        ' shows the form again.
        If Not AllowClose Then
            Me.Hide()
            e.Cancel = True
        End If

    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Forward slashes are normalised so the "\" concatenations below build valid paths.
        G_STARTPATH = AppDomain.CurrentDomain.BaseDirectory.Replace("/", "\")

        ' Without updatelog.txt there is no pending stage, so the program exits at once.
        If Not IO.File.Exists(G_STARTPATH & "updatelog.txt") Then
            AllowClose = True
            Application.Exit()
            Exit Sub
        End If
        fileContents = My.Computer.FileSystem.ReadAllText(G_STARTPATH & "updatelog.txt", System.Text.Encoding.Default) & "|||||"
        Me.Text = fileContents.Split("|")(2)
        ' Stage "0" downloads the package, "1" installs it, and "2" or anything else leaves the
        ' form idle.
        Select Case fileContents.Split("|")(0)
            Case "0"
                '开始下载
                startDownload()
            Case "1"
                '开始更新主文件
                updateMainFile()
            Case "2"
        End Select

    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Hide()
    End Sub

    Private Sub OpenFile(ByVal strFile As String)
        Dim psiOpen As New System.Diagnostics.ProcessStartInfo
        psiOpen.UseShellExecute = True
        ' Nothing is started when the file does not exist.
        If IO.File.Exists(strFile) Then
            psiOpen.FileName = strFile
            Dim prgOpen As System.Diagnostics.Process = System.Diagnostics.Process.Start(psiOpen)
        End If
    End Sub
    Private Sub killMainProgram()
        ' Every process whose name matches field 4 is killed, and each is waited on, so none is
        ' still running when this returns.
        For Each o As Process In Process.GetProcessesByName(fileContents.Split("|")(4))
            o.Kill()
            o.WaitForExit()
        Next
    End Sub

#Region "Delegates"

    ''' <summary>
    ''' These signatures match UpdateButtons, UpdateProgress and UpdateStatus so those methods can
    ''' be passed to Invoke.
    ''' </summary>
    Private Delegate Sub BooleanMethodInvoker(ByVal value As Boolean)
    Private Delegate Sub ParamMethodInvoker(ByVal fileSize As Long, ByVal progressValue As Long, ByVal message As String)
    Private Delegate Sub UpdateStatusInvoker(ByVal successfull As Boolean, ByVal aborted As Boolean)

#End Region

End Class
