Public Class frmUpdate

    ''' <summary>
    ''' Invoked when the downloadcompletes.
    ''' </summary>
    Private Sub downloader_DownloadCompleted(ByVal sender As Object, ByVal e As Downloader.Core.DownloadCompleteEventArgs) Handles downloader.DownloadCompleted
        DownloadFinished(e.IsSuccessfull, e.IsAborted)
    End Sub

    ''' <summary>
    ''' Invoked when an error occured.
    ''' </summary>
    Private Sub downloader_DownloadError(ByVal sender As Object, ByVal e As Downloader.Core.DownloadErrorEventArgs) Handles downloader.DownloadError
        System.Windows.Forms.MessageBox.Show(String.Format("{0}{1}{2}", e.Message, Environment.NewLine, e.Exception))
    End Sub

    ''' <summary>
    ''' Invoked periodically (many times a second) as the downloadprogress changes.
    ''' </summary>
    Private Sub downloader_DownloadProgressChanged(ByVal sender As Object, ByVal e As Downloader.Core.DownloadProgressEventArgs) Handles downloader.DownloadProgressChanged
        Me.Invoke(New ParamMethodInvoker(AddressOf UpdateProgress), e.BytesRead, e.TotalBytes, e.Message)
    End Sub

    ''' <summary>
    ''' Invoked when the selection of the 'Proxy group checkbox changes.
    ''' </summary>
    Private Sub cbUserProxy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUserProxy.CheckedChanged
        Me.grpProxy.Enabled = cbUserProxy.Checked
    End Sub
    ''' <summary>
    ''' Invoked when the user presses the 'Start' button to initialize the download.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.Click
        _IsPaused = False
        If Me.HasErrors = False AndAlso Me.downloader.IsRunning = False Then
            Me.downloader.FileURL = Me.txtURL.Text
            Me.downloader.DownloadPath = Me.txtSaveTo.Text
            If Me.cbUserProxy.Checked Then
                Me.downloader.ProxyEnabled = True
                Me.downloader.ProxyURL = Me.txtProxyAddress.Text
                Me.downloader.LoginUsername = Me.txtUsername.Text
                Me.downloader.LoginPassword = Me.txtPassword.Text
            End If
            Me.downloader.TryDownload()
            Me.UpdateButtons(Me.downloader.IsRunning)
        End If
    End Sub
    ''' <summary>
    ''' Invoked when the user presses the 'Pause' button to choose where to save the update package and start the download.
    ''' </summary>
    Private Sub btnPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPause.Click
        Dim objDia As New SaveFileDialog

        objDia.RestoreDirectory = True
        objDia.Filter = "更新文件包 (*.zip)|*.zip"
        objDia.FileName = "最爱小说阅读器升级包V" & G_Version & ".zip"
        If objDia.ShowDialog(Me) = DialogResult.OK Then
            mUpdateFile = objDia.FileName
            startDownload(mUpdateFile)
        End If
        objDia.Dispose()
    End Sub
    Dim AllowClose As Boolean = False
    ''' <summary>
    ''' Invoked when the user presses the 'Abort' button to cancel the download.
    ''' </summary>
    Private Sub btnAbort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        On Error Resume Next
        _IsPaused = False
        Dim wasRunning As Boolean = Me.downloader.IsRunning

        If Me.downloader.IsRunning Then
            Me.downloader.AbortDownload()
        End If
        downloader.Dispose()
        If wasRunning AndAlso System.IO.File.Exists(mUpdateFile) Then
            System.IO.File.Delete(mUpdateFile)
        End If
        AllowClose = True
        Me.Close()
    End Sub


    ''' <summary>
    ''' Handles the downloader's 'DownloadFinished' event to update the form state.
    ''' </summary>
    ''' <param name="successfull">Download was successfull.</param>
    ''' <param name="aborted">Download was aborted.</param>
    Private Sub DownloadFinished(ByVal successfull As Boolean, ByVal aborted As Boolean)
        Me.Invoke(New MethodInvoker(AddressOf ClearProgress))
        Me.Invoke(New BooleanMethodInvoker(AddressOf UpdateButtons), False)
        Me.Invoke(New UpdateStatusInvoker(AddressOf UpdateStatus), successfull, aborted)
    End Sub

    Private _IsPaused As Boolean = False
    ''' <summary>
    ''' Updates the download status label.
    ''' </summary>
    ''' <param name="successfull">Download was successfull.</param>
    ''' <param name="aborted">Download was aborted.</param>
    Private Sub UpdateStatus(ByVal successfull As Boolean, ByVal aborted As Boolean)
        Dim message As String = String.Empty
        If successfull Then
            message = "下载完成!"
            OpenFile(mUpdateFile) '打开文件安装升级
        ElseIf aborted = False Then
            message = "下载完成但有错误!"
        ElseIf _IsPaused Then
            message = "下载暂停...."
        Else
            Application.DoEvents()
            If System.IO.File.Exists(downloader.DownloadPath) = True Then
                System.IO.File.Delete(downloader.DownloadPath)
            End If
            message = "下载被取消!"
            lblDownloadMessage.Text = String.Empty
            UpdateButtons(downloader.IsRunning)
            ClearProgress()
        End If
        lblStatusMessage.Text = message
        NotifyIcon1.Text = message
       
    End Sub

    ''' <summary>
    ''' Clears the download progress bar and message.
    ''' </summary>
    Private Sub ClearProgress()
        Me.progress.Value = 0
    End Sub

    ''' <summary>
    ''' Updates the download progress bar and message.
    ''' </summary>
    ''' <param name="bytesRead">The number of bytes read.</param>
    ''' <param name="totalBytes">The total number of downloaded bytes.</param>
    ''' <param name="message">The download status message.</param>
    Private Sub UpdateProgress(ByVal bytesRead As Long, ByVal totalBytes As Long, ByVal message As String)
        If (bytesRead > 0 AndAlso totalBytes > 0) Then
            Dim downloaded As Integer = Convert.ToInt32(bytesRead) / 1024
            Dim total As Integer = Convert.ToInt32(totalBytes) / 1024
            Dim percent As Integer = Convert.ToInt32((bytesRead * 100) / totalBytes)
            Me.progress.Value = percent
            Me.lblDownloadMessage.Text = String.Format("{0:#,###} of {1:#,###} KBytes ({2}%)", downloaded, total, percent)
        Else
            Me.progress.Value = 0
        End If
        Me.lblStatusMessage.Text = message
    End Sub

    Private Delegate Sub ParamMethodInvoker(ByVal fileSize As Long, ByVal progressValue As Long, ByVal message As String)
    ''' <summary>
    ''' Enables or disables the 'Start', 'Pause' and 'Abort' buttons depending on their state.
    ''' </summary>
    Private Sub UpdateButtons(ByVal isRunning As Boolean)

        If isRunning = False Then
            Me.btnPause.Text = "继续"
        Else
            Me.btnPause.Text = "暂停"
        End If
        Me.btnStart.Enabled = Not isRunning
    End Sub
    Private Delegate Sub BooleanMethodInvoker(ByVal value As Boolean)
    Private Delegate Sub UpdateStatusInvoker(ByVal successfull As Boolean, ByVal aborted As Boolean)

    Private [error] As ErrorProvider
    ''' <summary>
    ''' Verifies the user provided values and shows an error provider if a value is invalid.
    ''' </summary>
    ''' <returns>True if at least one value is invalid, false otherwise.</returns>
    Private Function HasErrors() As Boolean
        myerror.Clear()
        Dim foundErrors As Boolean = False
        If String.IsNullOrEmpty(Me.txtURL.Text) Then
            myerror.SetError(Me.txtURL, "Please enter a URL address to download from.")
            foundErrors = True
        End If
        If String.IsNullOrEmpty(Me.txtSaveTo.Text) Then
            myerror.SetError(Me.txtSaveTo, "Please specify a path to save the downloaded file.")
            foundErrors = True
        End If
        If Me.cbUserProxy.Checked AndAlso String.IsNullOrEmpty(Me.txtProxyAddress.Text) Then
            myerror.SetError(Me.txtProxyAddress, "Please enter the address of your proxy server e.g. http://myproxy:8080/")
            foundErrors = True
        End If
        Return foundErrors
    End Function

    Private mUpdateFile As String = ""
    Private Sub startDownload(ByVal strSaveFile As String)
        _IsPaused = False
        Dim result As String = ""
        Try
            If Me.downloader.IsRunning = False Then
                Me.downloader.FileURL = "http://updates.example/vip/" & G_Version & ".txt"
                Me.downloader.DownloadPath = strSaveFile
                Me.downloader.TryDownload()
                Me.UpdateButtons(Me.downloader.IsRunning)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startDownload")

        End Try
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles MyBase.FormClosing
        If Not AllowClose Then
            Me.Hide()
            e.Cancel = True
        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "手动升级，当前软件安装目录： " & Application.StartupPath
        Label5.Text = "软件最新版本是 V" & G_Version & " ,你现在使用的版本是 " & G_Main.ToolStripStatusLabel3.Text & " ,如果需要手动升级请点击开始下载！"
    End Sub


  
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick

        Me.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
    End Sub

    Private fileContents As String = ""

    Private Sub OpenFile(ByVal strFile As String)

        Dim myProcessStartInfo As New System.Diagnostics.ProcessStartInfo
        myProcessStartInfo.UseShellExecute = True
        If System.IO.File.Exists(strFile) Then
            myProcessStartInfo.FileName = strFile
            Try
                Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(myProcessStartInfo)
            Catch ex As Exception
                ShowStandardError(ex, "")
            End Try
        End If
       
    End Sub
    Private Sub killMainProgram()
        Dim arr As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName(Me.fileContents.Split("|"c)(4))
        Dim i As Integer
        For i = 0 To arr.Length - 1
            arr(i).Kill()
        Next i
    End Sub
End Class
