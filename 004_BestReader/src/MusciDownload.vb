' Shows the TMUSIC table in the DVList grid and downloads each listed track that has no local
' file, one at a time, into a Download\Music folder under the application directory. A
' BackgroundWorker reads the table off the UI thread, and its completion handler fills the grid
' and enables Timer2. Each tick of Timer2 calls stratDownFile, which picks the next row and hands
' its URL to downloader. Progress and completion events from downloader update that same row,
' store the local path in TMUSIC on success, and call stratDownFile again. mRow and mActiveID
' carry the state between these steps, and grid columns are addressed by index in the order
' RunWorkerCompleted adds them.
Imports System.Data
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports DBBase

Public Class MusciDownload

    ''' <summary>
    ''' stratDownFile goes ahead only while this is True; the completion handler and the end-of-list
    ''' branch both set it back to True.
    ''' </summary>
    Private _IsPaused As Boolean = True
    Private [error] As ErrorProvider '用于判断出错情况
    Dim mImage As String = ""
    ''' <summary>
    ''' Index of the next grid row stratDownFile examines; it is advanced before a download starts,
    ''' so the active row sits at mRow - 1 until the completion handler resolves it again.
    ''' </summary>
    Public mRow As Integer = 0
    Private m_AsyncWorkerSearch As BackgroundWorker = New BackgroundWorker()
    Dim mSearchUrl As String = ""
    Dim mSearchLink As String = ""
    Dim mIPage As Integer = 1
    Dim mIRows As Integer = 1
    Dim mIntTab As Integer = 0 '翻页时是否剧中
    ''' <summary>
    ''' When True, stratDownFile returns at once and the next Timer2 tick switches the timer off.
    ''' </summary>
    Dim mCancel As Boolean = False
    ''' <summary>
    ''' M_ID (grid column 2) of the row whose download was last started; the completion handler
    ''' finds the row by this value rather than trusting mRow.
    ''' </summary>
    Dim mActiveID As String = ""
    Private _MP As MusicPlay

    Public Property MP() As MusicPlay
        Get
            Return _MP
        End Get
        Set(ByVal value As MusicPlay)
            _MP = value
        End Set
    End Property

    ''' <summary>
    ''' Called once from Load; calling it again would attach a second pair of handlers, so each load
    ''' would run getBookList and fill the grid twice.
    ''' </summary>
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub

    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Try
            Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)

            ' The result is Nothing when getBookList caught an error, and the completion handler
            ' then leaves the grid as it is.
            e.Result = getBookList()
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub

    Private Function getBookList() As DataSet
        Dim dstSearch As DataSet = Nothing
        Try
            Dim strSQL As String = "SELECT M_ID, M_Name, M_Singer, M_Format, M_Lrc, M_Url, M_Album, M_Size,M_Category, M_Local, M_Remote, M_Status, M_Flag FROM TMUSIC"
            dstSearch = AppDB.getDataSet(modBas.sysParams, strSQL)
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
        Return dstSearch
    End Function

    Public Sub startRunBGSearch()
        Try
            ' Acts as a toggle: a call while a load is running only requests cancellation instead
            ' of starting a second load.
            If m_AsyncWorkerSearch.IsBusy = True Then
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If

        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try

    End Sub

    Private Sub setDVWidth()
        With DVList
            .Columns(2).DefaultCellStyle.ForeColor = Color.Green
            ' For example, a grid 840 pixels wide gives column 0 a width of 420 and column 1 a
            ' width of 200.
            .Columns(0).Width = CInt(.Width / 2)
            .Columns(1).Width = CInt(.Width / 4.2)
        End With
    End Sub

    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        Try
            ' This branch exits before Timer2 is enabled, so a failed load does not start the
            ' download polling.
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
                Exit Sub
            ElseIf e.Cancelled Then
            Else
                Dim aList As DataSet = DirectCast(e.Result, DataSet)
                Dim intRows As Integer = 1

                If Not aList Is Nothing Then
                    ' An empty table leaves the existing grid rows in place rather than clearing
                    ' them.
                    If aList.Tables(0).Rows.Count > 0 Then
                        DVList.Rows.Clear()
                        Dim aRow As DataRow
                        For Each aRow In aList.Tables(0).Rows
                            ' Column order is 0 display text, 1 size (later overwritten with the
                            ' progress percentage), 2 M_ID, 3 M_Lrc, 4 M_Url, 5 M_Local, 6
                            ' M_Remote, 7 M_Format, 8 trimmed name; the first row reads like
                            ' "1.Song - Singer".
                            DVList.Rows.Add(intRows.ToString & "." & aRow.Item("M_Name").ToString.Trim & " - " & aRow.Item("M_Singer").ToString, _
                                              aRow.Item("M_Size").ToString, aRow.Item("M_ID").ToString, aRow.Item("M_Lrc").ToString, aRow.Item("M_Url").ToString, _
                                              aRow.Item("M_Local").ToString, aRow.Item("M_Remote").ToString, aRow.Item("M_Format").ToString, aRow.Item("M_Name").ToString.Trim)
                            intRows += 1
                        Next
                    End If
                End If
            End If
            PictureBox2.Visible = False

        Catch ex As Exception

        End Try

        ' This sits outside the Try, so the polling starts even if filling the grid threw, and
        ' also after a cancelled load.
        Timer2.Enabled = True
    End Sub

    Private Sub BookSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iniBackGroundSearch()
        setDVWidth()
    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        startRunBGSearch()
        PictureBox2.Visible = False
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        startRunBGSearch()

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            Dim strSQL As String = ""
            Dim intCurRow As Integer = 0
            intCurRow = DVList.CurrentCell.RowIndex

            ' Single quotes in the ID are doubled so the value stays inside the SQL string
            ' literal.
            strSQL = "delete from TMUSIC where M_ID='" & DVList.Rows(DVList.CurrentCell.RowIndex).Cells(2).Value.ToString.Replace("'", "''") & "'"
            AppDB.ExecuteSql(sysParams, strSQL)
            DVList.Rows.RemoveAt(intCurRow)
            ' Keeps mRow on the same logical row after the rows below shift up: with mRow 5 and
            ' row 2 deleted, mRow becomes 4.
            If intCurRow < mRow Then mRow -= 1
            ' Selects the row above the deleted one; deleting row 0 leaves the grid's own
            ' selection.
            If intCurRow > 0 Then
                DVList.CurrentCell = DVList.Rows(intCurRow - 1).Cells(1)
            ElseIf intCurRow = 0 Then '判断当前行是否为第一行,如果是，则不作处理

            Else
                DVList.CurrentCell = DVList.Rows(0).Cells(1)
            End If

        Catch ex As Exception
            ShowStandardError(ex, "DeleteToolStripMenuItem_Click")
        End Try

    End Sub

    '添加文件到下载列表
    Public Sub stratDownFile()
        Dim strFile As String = ""
        Dim strPath As String = ""
        Dim srouceURL As String = ""

        If Not _IsPaused Then
            Exit Sub
        End If
        If mCancel Then '停止所有下载
            Exit Sub
        End If
        ' Only one download runs at a time; while one is active the call does nothing and a later
        ' timer tick tries again.
        If Not downloader.IsRunning Then

            ' Once mRow is past the last row, the Else branch resets it to 0 and sets the pause
            ' flag.
            If mRow <= DVList.RowCount - 1 Then
                srouceURL = ""
                If mRow < 0 Then mRow = 0
                ' Skips rows that already have a local path; if the last row is reached this way,
                ' the call returns without starting anything, and the next call scans from the top.
                While DVList.Rows(mRow).Cells(5).Value.ToString <> ""
                    ' Wrapping to 0 here means a full pass found nothing left to download.
                    If mRow >= DVList.RowCount - 1 Then
                        mRow = 0
                        Exit Sub
                    End If
                    mRow += 1
                End While
                '过滤掉排队和下载过程中的文件
                srouceURL = DVList.Rows(mRow).Cells(6).Value.ToString
                DVList.Rows(mRow).Cells(1).Style.ForeColor = Color.Red
                '设置下载地址
                strPath = AppDomain.CurrentDomain.BaseDirectory & "Download\Music\"
                If Not System.IO.Directory.Exists(strPath) Then
                    System.IO.Directory.CreateDirectory(strPath)
                End If
                '其实就是截取文件后缀名了
                strFile = Microsoft.VisualBasic.Right(srouceURL, srouceURL.Length - srouceURL.LastIndexOf(".") - 1)
                If strFile.IndexOf("&") > -1 Or strFile.IndexOf("?") > -1 Or strFile.Length > 3 Or strFile.Trim = "" Then '设置文件名称
                    strFile = strPath & ToFileName(DVList.Rows(mRow).Cells(8).Value.ToString.Trim & "." & DVList.Rows(mRow).Cells(7).Value.ToString)
                Else
                    strFile = strPath & ToFileName(DVList.Rows(mRow).Cells(8).Value.ToString.Trim & "." & strFile)                                                   '后缀名
                End If
                ' The local path is written before the download starts, so later scans skip this
                ' row while it is in progress.
                DVList.Rows(mRow).Cells(5).Value = strFile
                If srouceURL.ToLower.IndexOf("http://") > -1 Then
                    downloader.FileURL = srouceURL   '设置下载文件的地址（URL）
                    downloader.DownloadPath = strFile     '设置保存文件的目录和默认名称
                    mActiveID = DVList.Rows(mRow).Cells(2).Value.ToString
                    ' Advanced before TryDownload, which is why UpdateProgress writes to row mRow
                    ' - 1.
                    mRow += 1
                    downloader.TryDownload() '下载文件
                Else
                    DVList.Rows(mRow).Cells(5).Value = ""
                    mRow += 1
                End If
            Else
                _IsPaused = True
                mRow = 0
            End If
        End If
    End Sub

    Private Shared Function ToFileName(ByVal name As String) As String
        ' Each character that Windows forbids in file names becomes an underscore, so "A/B.mp3"
        ' becomes "A_B.mp3".
        For Each c As Char In System.IO.Path.GetInvalidFileNameChars()
            name = name.Replace(c, "_"c)
        Next
        Return name
    End Function

    Private Delegate Sub BooleanMethodInvoker(ByVal value As Boolean)
    ''' <summary>
    ''' Matches the signature of UpdateProgress for the Invoke call in the progress handler.
    ''' </summary>
    Private Delegate Sub ParamMethodInvoker(ByVal fileSize As Long, ByVal progressValue As Long, ByVal message As String)
    Private Delegate Sub UpdateStatusInvoker(ByVal successfull As Boolean, ByVal aborted As Boolean)

    Private Sub UpdateProgress(ByVal bytesRead As Long, ByVal totalBytes As Long, ByVal message As String)
        ' Both counts must be positive, which avoids dividing by zero when the total size is
        ' unknown.
        Dim ableToProgress As Boolean = (bytesRead > 0 AndAlso totalBytes > 0)
        If ableToProgress Then
            Dim currentDownloadKB As Integer = Convert.ToInt32(bytesRead) / 1024
            Dim totalDownloadKB As Integer = Convert.ToInt32(totalBytes) / 1024
            ' For example, 512000 bytes read of 2048000 gives 25, which is shown as "25%".
            Dim percentDone As Integer = Convert.ToInt32(CDbl(bytesRead * 100L) / CDbl(totalBytes))
            If percentDone > 100 Then percentDone -= 100
            DVList.Rows(mRow - 1).Cells(1).Value = percentDone.ToString() + "%"
            ' DoEvents lets the grid repaint the new percentage while the download keeps raising
            ' events.
            Application.DoEvents()
        End If
    End Sub

    Private Sub downloader_DownloadCompleted(ByVal sender As Object, ByVal e As Downloader.Core.DownloadCompleteEventArgs) Handles downloader.DownloadCompleted
        Dim strFile As String
        Try
            _IsPaused = True
            Dim intFound As Integer = -1
            For i As Integer = 0 To DVList.RowCount - 1
                ' Convert.ToString turns an empty cell into an empty string instead of throwing.
                If Convert.ToString(DVList.Rows(i).Cells(2).Value) = mActiveID Then
                    intFound = i
                    Exit For
                End If
            Next
            ' If the active row is gone (for example, it was deleted during the download), the
            ' queue simply moves on.
            If intFound < 0 Then
                stratDownFile()
                Exit Sub
            End If
            ' Resumes the scan just after the finished row, even if rows above it were removed.
            mRow = intFound + 1
            ' Success is judged only by whether the file exists at the path stored in column 5.
            If System.IO.File.Exists(DVList.Rows(mRow - 1).Cells(5).Value.ToString()) Then
                DVList.Rows(mRow - 1).DefaultCellStyle.ForeColor = Color.FromArgb(76, 97, 143)
                Database.update_Table("TMUSIC", "M_ID", DVList.Rows(mRow - 1).Cells(2).Value.ToString(), "M_Local", DVList.Rows(mRow - 1).Cells(5).Value.ToString())
            Else
                DVList.Rows(mRow - 1).DefaultCellStyle.ForeColor = Color.Gray
                ' On failure, the text "<local path>▓" is removed from column 4, the first
                ' ▓-separated part of what remains becomes the new remote URL in column 6, and
                ' column 5 is cleared so the row can be picked again.
                strFile = DVList.Rows(mRow - 1).Cells(4).Value.ToString()
                strFile = strFile.Replace(DVList.Rows(mRow - 1).Cells(5).Value.ToString() & "▓", "")
                DVList.Rows(mRow - 1).Cells(4).Value = strFile
                Try
                    strFile = strFile.Split("▓"c)(0)
                    DVList.Rows(mRow - 1).Cells(5).Value = ""
                    DVList.Rows(mRow - 1).Cells(6).Value = strFile
                Catch ex As Exception
                End Try
            End If
            ' Chains straight to the next row instead of waiting for the next timer tick.
            stratDownFile()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub downloader_DownloadError(ByVal sender As Object, ByVal e As Downloader.Core.DownloadErrorEventArgs) Handles downloader.DownloadError
    End Sub

    Private Sub downloader_DownloadProgressChanged(ByVal sender As Object, ByVal e As Downloader.Core.DownloadProgressEventArgs) Handles downloader.DownloadProgressChanged
        Try
            ' Control.Invoke runs UpdateProgress on the form's thread, where grid cells may be
            ' changed; any exception from the call is ignored.
            Me.Invoke(New ParamMethodInvoker(AddressOf UpdateProgress), New Object() {e.BytesRead, e.TotalBytes, e.Message})
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' The timer drives the queue by calling stratDownFile on every tick until mCancel is set.
        If mCancel Then
            Timer2.Enabled = False
            Exit Sub
        End If
        stratDownFile()

    End Sub

    Private Sub DVList_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DVList.CellMouseClick

    End Sub

    Private Sub DVList_CellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DVList.CellMouseDoubleClick
        Try
            ' If MP has not been assigned, the resulting exception is reported through
            ' ShowStandardError.
            _MP.startPlay(DVList.CurrentCell.RowIndex)
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try

    End Sub

    Private Sub PathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PathToolStripMenuItem.Click
        Try
            ' This is the same folder stratDownFile writes into; it exists only after the first
            ' download attempt has created it.
            System.Diagnostics.Process.Start("explorer.exe", AppDomain.CurrentDomain.BaseDirectory & "Download\Music\")
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Try
            ' Copies column 4 (M_Url); Clipboard.SetText rejects an empty string, so a row with no
            ' URL ends in ShowStandardError.
            Clipboard.SetText(DVList.Rows(DVList.CurrentCell.RowIndex).Cells(4).Value.ToString)
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
    End Sub

    Private Sub DeleteAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllToolStripMenuItem.Click

        Try
            Dim strSQL As String = ""

            ' Removes every row of the table; mRow is not reset here, and stratDownFile resets it
            ' once it is past the end.
            strSQL = "delete from TMUSIC "
            AppDB.ExecuteSql(sysParams, strSQL)
            DVList.Rows.Clear()
        Catch ex As Exception
            ShowStandardError(ex, "DeleteToolStripMenuItem_Click")
        End Try
    End Sub

    Private Sub ResearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResearchToolStripMenuItem.Click
        Try
            Dim frm As Form = Nothing
            ' Reuses an open search form tagged "music" if one exists, otherwise creates and docks
            ' a new one.
            If Not G_Main.boo_ShowFormTure("music", frm) Then
                Dim aFile As New frmMusicList
                aFile.TabText = "音乐搜索"
                aFile.Text = aFile.TabText
                aFile.Tag = "music"
                aFile.Show(G_Main.DockPanel)
                aFile.ToolStripComboBox1.Text = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(8).Value.ToString
                ' The name is added each time, so repeated searches for the same track add
                ' duplicate entries to the list.
                aFile.ToolStripComboBox1.Items.Add(DVList.Rows(DVList.CurrentCell.RowIndex).Cells(8).Value.ToString)
                ' Calls the search button's handler directly to run the search for the selected
                ' track's name.
                aFile.ToolStripButton1_Click(Nothing, Nothing)
            Else
                Dim aDocument As frmMusicList = CType(frm, frmMusicList)
                aDocument.ToolStripComboBox1.Text = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(8).Value.ToString
                aDocument.ToolStripComboBox1.Items.Add(DVList.Rows(DVList.CurrentCell.RowIndex).Cells(8).Value.ToString)
                aDocument.ToolStripButton1_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "    Private Sub ResearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResearchToolStripMenuItem.Click")
        End Try

    End Sub
End Class
