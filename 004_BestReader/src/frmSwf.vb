' Hosts a Flash slideshow control for one page, whose files live in a per-page folder under the
' application's swf directory. getDaQiImages starts a background image search. stratDownFile then
' works through the pipe-separated URL list in mImage one entry at a time, and is re-entered by
' Timer1 ticks and by each completed download. Each image adds an img entry to strSwfXml. iniSwf
' writes that XML into the chosen template and rebuilds the Flash control. The XML is also saved
' on close and reloaded on Load, so a page that was already fetched shows without downloading
' again.
Imports System
Imports System.Windows.Forms
Imports System.IO

Imports Downloader.Core

Public Class frmSwf
    Dim myAxShockwaveFlash1 As AxShockwaveFlashObjects.AxShockwaveFlash = Nothing
    Public mDaQiPageID As String = ""

    Private Sub CloseallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseallToolStripMenuItem.Click
        G_Main.CloseAllForm()
    End Sub

    Private Sub CloseallotherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseallotherToolStripMenuItem.Click
        ' The form's Tag is passed on as this form's key, so Tag must be set before this menu item
        ' is used.
        G_Main.CloseOtherForm(Tag.ToString)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub me_DockStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DockStateChanged
        ' A floated window is not kept: it is hidden, closed and disposed, and focus goes back to
        ' the main form before and after.
        If IsFloat Then
            G_Main.Focus()
            Me.Visible = False
            Me.Close()
            Me.Dispose()
            G_Main.Focus()
        End If
    End Sub

    Public Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        iniSwf()
    End Sub

    ''' <summary>
    ''' The old control is disposed and a new one is created, because the movie is only loaded when
    ''' Movie is assigned. Dock Fill overrides the Location and Size set below.
    ''' </summary>
    Public Sub iniSwf()
        If myAxShockwaveFlash1 IsNot Nothing Then
            myAxShockwaveFlash1.Dispose()
        End If

        Dim myAxShockwaveFlash2 = New AxShockwaveFlashObjects.AxShockwaveFlash

        Panel1.Controls.Add(myAxShockwaveFlash2)

        myAxShockwaveFlash2.Dock = DockStyle.Fill
        myAxShockwaveFlash2.Enabled = True
        myAxShockwaveFlash2.Location = New System.Drawing.Point(0, 25)
        myAxShockwaveFlash2.Name = "AxShockwaveFlash1"
        myAxShockwaveFlash2.Size = New System.Drawing.Size(756, 390)
        myAxShockwaveFlash2.TabIndex = 2

        myAxShockwaveFlash1 = myAxShockwaveFlash2

        Try
            ' The template chosen by the drop-down Tag (swf\<tag>.xml) has its [$Value]
            ' placeholder replaced by the accumulated img entries. The result is written as the
            ' page's monoslideshow.xml. Any file error is swallowed, which leaves the new control
            ' without a movie.
            If strSwfXml <> "" Then
                My.Computer.FileSystem.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "swf\" & mDaQiPageID & "\value.xml", strSwfXml, False, System.Text.Encoding.Default)
                Dim strMonoslideshow = My.Computer.FileSystem.ReadAllText(AppDomain.CurrentDomain.BaseDirectory & "swf\" & ToolStripDropDownButton1.Tag.ToString & ".xml", System.Text.Encoding.Default)
                strMonoslideshow = strMonoslideshow.Replace("[$Value]", strSwfXml)
                My.Computer.FileSystem.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "swf\" & mDaQiPageID & "\monoslideshow.xml", strMonoslideshow, False, System.Text.Encoding.Default)
            End If


            ' The page's copy of monoslideshow.swf is created by stratDownFile when it first makes
            ' the page folder.
            myAxShockwaveFlash1.Movie = AppDomain.CurrentDomain.BaseDirectory & "swf\" & mDaQiPageID & "\monoslideshow.swf"
        Catch ex As Exception
        End Try

        If PictureBox1.Visible = True Then PictureBox1.Visible = False
    End Sub


    ''' <summary>
    ''' mImage is the pipe-separated list of image paths, and iImage is the index of the next entry
    ''' to process.
    ''' </summary>
    Public mImage As String = ""
    Dim iImage As Integer = 0
    Public mCancel As Boolean = False
    Private strSwfXml As String = ""
    ''' <summary>
    ''' The searcher gets a reference back to this form and the page ID. What it does with them
    ''' happens in DaQiGetImage.
    ''' </summary>
    Public Sub getDaQiImages()
        Dim mDaQiGetImage As New DaQiGetImage
        mDaQiGetImage.mfrmSwf = Me
        mDaQiGetImage.mPageID = mDaQiPageID
        mDaQiGetImage.startRunBGSearch()
    End Sub

    Private _IsPaused As Boolean = True
    Private [error] As System.Windows.Forms.ErrorProvider

    Public Sub stratDownFile()
        ' The call goes ahead only while _IsPaused is True, no cancel was requested and the
        ' downloader is idle. Overlapping timer ticks therefore do nothing while a file is still
        ' being fetched.
        If Not _IsPaused Then
            Exit Sub
        End If

        If mCancel Then
            Exit Sub
        End If

        If downloader.IsRunning Then
            Exit Sub
        End If

        ' When the list is used up, polling stops and the progress bar is hidden. An empty mImage
        ' still splits into one empty entry, so this is reached after that one entry.
        If iImage >= mImage.Split("|").Length Then
            _IsPaused = True
            Timer1.Enabled = False

            If ToolStripProgressBar1.Visible = True Then
                ToolStripProgressBar1.Visible = False
            End If

            Exit Sub
        End If
        Timer1.Enabled = True

        Dim strImagePath As String = ""
        strImagePath = mImage.Split("|")(iImage)

        ' On first use the page folder gets its own copy of the shared swf and an images
        ' subfolder. If the folder already exists, neither step runs again.
        Dim Path As String = AppDomain.CurrentDomain.BaseDirectory & "swf\" & mDaQiPageID & "\"
        If Not System.IO.Directory.Exists(Path) Then
            System.IO.Directory.CreateDirectory(Path)
            System.IO.File.Copy(AppDomain.CurrentDomain.BaseDirectory & "swf\monoslideshow.swf", Path & "monoslideshow.swf")
            System.IO.Directory.CreateDirectory(Path & "images\")
        End If
        Path = Path & "images\"

        Dim mfileName As String = Strings.Right(strImagePath, strImagePath.Length - strImagePath.LastIndexOf("/") - 1)

        If mfileName.Trim <> "" And strSwfXml.IndexOf("strFile") = -1 Then
            ' For the first image this appends <img src="b.jpg" title="1" description=""/>
            ' followed by CRLF. The title is the one-based position in the list.
            strSwfXml = strSwfXml & "<img src=""" & mfileName & """ title=""" & (iImage + 1).ToString & """ description=""""/>" & Chr(13) + Chr(10)
            If System.IO.File.Exists(Path & mfileName) = False Then
                If strImagePath.ToLower.IndexOf("http://") > -1 Then
                    downloader.FileURL = strImagePath
                    downloader.DownloadPath = Path & mfileName

                    ' iImage is advanced before TryDownload, so while a file downloads it holds
                    ' that file's one-based number. Entries that are not http URLs are skipped
                    ' without a download.
                    iImage += 1
                    downloader.TryDownload()
                Else
                    iImage += 1
                End If


                ' The slideshow is rebuilt after the 3rd, 9th and 16th entries, so partial results
                ' appear while later files are still downloading.
                If iImage = 3 Or iImage = 9 Or iImage = 16 Then
                    iniSwf()
                End If
            Else
                iImage += 1
                ' A file already on disk is listed but not fetched, and the next entry is handled
                ' at once by recursion.
                stratDownFile()
            End If
        Else
            _IsPaused = True
            Timer1.Enabled = False
        End If
    End Sub

    Private Delegate Sub UpdateStatusInvoker(ByVal successfull As Boolean, ByVal aborted As Boolean)
    Private Sub UpdateProgress(ByVal bytesRead As Long, ByVal totalBytes As Long, ByVal message As String)
        If bytesRead > 0 AndAlso totalBytes > 0 Then
            ' Only the label is updated from these values. It shows iImage, which is the number of
            ' the file currently downloading.
            Dim bytesReadKB As Integer = Convert.ToInt32(bytesRead) / 1024
            Dim totalBytesKB As Integer = Convert.ToInt32(totalBytes) / 1024
            Dim fProgress As Integer = Convert.ToInt32((bytesRead * 100) / totalBytes)

            ToolStripLabel1.Text = " " & iImage.ToString & " "
            Application.DoEvents()
        Else
            ' When either count is zero or unknown, the bar is reset instead.
            ToolStripProgressBar1.Value = 0
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' mCancel stops the polling timer as well as any further stratDownFile calls.
        If mCancel Then
            Timer1.Enabled = False
            Exit Sub
        End If

        stratDownFile()
    End Sub

    Private Sub downloader_DownloadCompleted(ByVal sender As Object, ByVal e As Downloader.Core.DownloadCompleteEventArgs) Handles downloader.DownloadCompleted
        ' Each finished download chains straight to the next entry rather than waiting for the
        ' next timer tick.
        _IsPaused = True
        stratDownFile()
    End Sub

    Private Sub downloader_DownloadError(ByVal sender As Object, ByVal e As Downloader.Core.DownloadErrorEventArgs) Handles downloader.DownloadError
    End Sub


    Private Sub downloader_DownloadProgressChanged(ByVal sender As Object, ByVal e As Downloader.Core.DownloadProgressEventArgs) Handles downloader.DownloadProgressChanged
        Try
            ' Progress events are marshalled onto the UI thread. Errors from Invoke, such as when
            ' the form is already gone, are ignored.
            Invoke(New ParamMethodInvoker(AddressOf Me.UpdateProgress), New Object() {e.BytesRead, e.TotalBytes, e.Message})
        Catch ex As Exception
        End Try
    End Sub

#Region "下砸按钮"
    Private Delegate Sub ParamMethodInvoker(ByVal fileSize As Long, ByVal progressValue As Long, ByVal message As String)
    Private Delegate Sub BooleanMethodInvoker(ByVal value As Boolean)
    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click
    End Sub

    Private Sub ToolStripDropDownButton1_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStripDropDownButton1.DropDownItemClicked
        ' The clicked item's Tag picks the template file. "2" also selects the dark colour scheme.
        ' The choice is saved to settings and the slideshow is rebuilt with the new template.
        Me.ToolStripDropDownButton1.Tag = e.ClickedItem.Tag.ToString
        If Me.ToolStripDropDownButton1.Tag.ToString = "2" Then
            Panel1.BackColor = Color.Black
            Label1.ForeColor = Color.White
            Label2.ForeColor = Color.Yellow
            Label3.ForeColor = Color.White
            Me.ToolStripMenuItem2.Checked = False
            Me.ToolStripMenuItem3.Checked = True
        Else
            Panel1.BackColor = Color.White
            Label1.ForeColor = Color.Black
            Label2.ForeColor = Color.LimeGreen
            Label3.ForeColor = Color.Black
            Me.ToolStripMenuItem2.Checked = True
            Me.ToolStripMenuItem3.Checked = False
        End If

        My.Settings.ImageModel = Me.ToolStripDropDownButton1.Tag.ToString
        iniSwf()
    End Sub

#End Region

#Region "窗体"

    Private Sub frmSwf_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The accumulated entries are saved so the next Load for this page can rebuild the
            ' slideshow without fetching again.
            If strSwfXml <> "" Then
                My.Computer.FileSystem.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "swf\" & mDaQiPageID & "\value.xml", strSwfXml, False, System.Text.Encoding.Default)
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub frmSwf_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The saved template choice is restored and the matching colours are applied, including
        ' the placeholder picture's background.
        Me.ToolStripDropDownButton1.Tag = My.Settings.ImageModel
        If Me.ToolStripDropDownButton1.Tag.ToString = "2" Then
            Panel1.BackColor = Color.Black
            Label1.ForeColor = Color.White
            Label2.ForeColor = Color.Yellow
            Label3.ForeColor = Color.White
            Me.ToolStripMenuItem2.Checked = False
            Me.ToolStripMenuItem3.Checked = True
            PictureBox1.BackColor = Color.Black
        Else
            Panel1.BackColor = Color.White
            Label1.ForeColor = Color.Black
            Label2.ForeColor = Color.LimeGreen
            Label3.ForeColor = Color.Black
            Me.ToolStripMenuItem2.Checked = True
            Me.ToolStripMenuItem3.Checked = False
            PictureBox1.BackColor = Color.White
        End If

        ' If a value.xml from an earlier session exists, its entries become the starting XML and
        ' the slideshow is shown at once.
        If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "swf\" & mDaQiPageID & "\value.xml") Then
            strSwfXml = My.Computer.FileSystem.ReadAllText(AppDomain.CurrentDomain.BaseDirectory & "swf\" & mDaQiPageID & "\value.xml", System.Text.Encoding.Default)
            iniSwf()
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            Process.Start("explorer.exe", AppDomain.CurrentDomain.BaseDirectory & "swf\" & mDaQiPageID & "\images\")
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Forward is sent to the Flash control only once iniSwf has created one.
        If myAxShockwaveFlash1 IsNot Nothing Then myAxShockwaveFlash1.Forward()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        ' The slideshow files are rewritten first, so the full-window viewer opens the same page's
        ' swf with current data. The dialog is disposed after it closes.
        iniSwf()
        Dim frmSwfAll As New frmSwfAll
        frmSwfAll.mImagePath = AppDomain.CurrentDomain.BaseDirectory & "swf\" & mDaQiPageID & "\monoslideshow.swf"
        frmSwfAll.ShowDialog()
        frmSwfAll.Dispose()

    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

    End Sub

#End Region
End Class
