' Shows the TDOWNLOAD table in the DVList grid and downloads queued entries one at a time into a
' Download folder under the application directory. Timer1 fires once to wire and start a
' background worker that reads the table; the worker's completion handler fills the grid and
' enables Timer2, whose ticks call stratDownFile. stratDownFile finds the next row with status "0"
' from mRow on, names the local file, records it and hands http links to fileDownloader. Once a
' fetch starts, mRow points one past the active row, so the progress and completion handlers
' address row mRow - 1. The completion handler marks the row and calls stratDownFile again,
' chaining the queue.
Imports System.IO
Imports DBBase

Public Class Download

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "参数"

    ''' <summary>
    ''' stratDownFile returns at once while this is False; the completion handler and the
    ''' end-of-list path set it back to True.
    ''' </summary>
    Private _IsPaused As Boolean = True
    Private [error] As ErrorProvider
    Private mImage$ = ""
    ''' <summary>
    ''' Index of the next grid row to scan. While a fetch runs it is one past the active row, and
    ''' deleting rows above it shifts it down so it keeps pointing at the same row.
    ''' </summary>
    Public mRow As Integer = 0
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    Private mSearchUrl$ = ""
    Private mSearchLink$ = ""
    Private mIPage As Integer = 1
    Private mIRows As Integer = 1
    Private mIntTab As Integer = 0
    ''' <summary>
    ''' When True, stratDownFile does nothing and the next Timer2 tick turns Timer2 off.
    ''' </summary>
    Private mCancel As Boolean = False

#End Region

#Region "后台查询"
    ''' <summary>
    ''' Runs from Timer1_Tick, which turns Timer1 off first, so the handlers are attached a single
    ''' time.
    ''' </summary>
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf Me.bwAsyncSearch_RunWorkerCompleted)
        AddHandler m_AsyncWorkerSearch.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf Me.bwAsyncSearch_DoWork)
    End Sub
    ''' <summary>
    ''' Runs on the worker thread; the DataSet goes back through e.Result. Exceptions are caught
    ''' here, so the completion handler then sees e.Error as Nothing and a Nothing result.
    ''' </summary>
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim worker As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            e.Result = getBookList()
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing when the query throws, and the completion handler then leaves the grid
    ''' untouched.
    ''' </summary>
    Private Function getBookList() As DataSet
        Dim ds As DataSet = Nothing
        Try

            Dim mSql As String
            mSql = "SELECT D_ID, D_NAME, D_TYPE, D_FORMAT, D_LINK, D_SIZE, D_FILE, D_USER, D_DATE,D_STATUS FROM TDOWNLOAD"
            ds = AppDB.getDataSet(sysParams, mSql)

        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Works as a toggle: a call while the worker is busy requests cancellation instead of starting
    ''' a second query.
    ''' </summary>
    Public Sub startRunBGSearch()
        Try
            If (m_AsyncWorkerSearch.IsBusy = True) Then
                m_AsyncWorkerSearch.CancelAsync()
            ElseIf (m_AsyncWorkerSearch.IsBusy <> True) Then
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub

    ''' <summary>
    ''' Column 0 holds the icon and column 2 the size text, which UpdateProgress later overwrites
    ''' with a percentage.
    ''' </summary>
    Private Sub setDVWidth()
        With DVList
            .Columns(2).DefaultCellStyle.ForeColor = Color.Green
            .Columns(0).Width = 25
            .Columns(2).Width = 46
        End With
    End Sub
    ''' <summary>
    ''' Grid cells per row: 0 icon, 1 name, 2 size, 3 D_ID, 4 link, 5 local file path, 6 status. On
    ''' e.Error the handler returns before Timer2 is enabled, so no downloading starts.
    ''' </summary>
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If (Not (e.Error) Is Nothing) Then
                MessageBox.Show(e.Error.Message)
                Exit Sub
            ElseIf e.Cancelled Then

            Else
                Dim mResult As DataSet = CType(e.Result, DataSet)
                If (Not (mResult) Is Nothing) Then
                    ' The grid is cleared only when rows came back, so an empty table leaves the
                    ' previous rows showing.
                    If (mResult.Tables(0).Rows.Count() > 0) Then
                        DVList.Rows.Clear()
                        Dim dr As DataRow
                        For Each dr In mResult.Tables(0).Rows
                            ' Rows whose file exists get the icon for that file's type from the
                            ' IconListManager; the rest get ImageListFlag image 3, the same image
                            ' set for failed downloads.
                            If System.IO.File.Exists(dr("D_FILE").ToString()) = True Then
                                DVList.Rows.Add(_smallImageList.Images(_iconListManager.AddFileIcon(dr("D_FILE").ToString())), dr("D_NAME").ToString, dr("D_SIZE").ToString, dr("D_ID").ToString, dr("D_LINK").ToString, dr("D_FILE").ToString, dr("D_STATUS").ToString)
                            Else
                                DVList.Rows.Add(ImageListFlag.Images(3), dr("D_NAME").ToString, dr("D_SIZE").ToString, dr("D_ID").ToString, dr("D_LINK").ToString, dr("D_FILE").ToString, dr("D_STATUS").ToString)
                            End If
                        Next dr
                    End If
                End If
            End If
            PictureBox2.Visible = False
        Catch ex As Exception
        End Try
        Timer2.Enabled = True
    End Sub
#End Region
#Region "窗体定义"

    Private _smallImageList As New ImageList()
    Private _largeImageList As New ImageList()
    Private _iconListManager As IconListManager

    ''' <summary>
    ''' The image lists feed IconListManager at 16 and 32 pixels; the first query starts from
    ''' Timer1's tick rather than here.
    ''' </summary>
    Private Sub BookSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        _smallImageList.ColorDepth = ColorDepth.Depth32Bit
        _largeImageList.ColorDepth = ColorDepth.Depth32Bit
        _smallImageList.ImageSize = New Size(16, 16)
        _largeImageList.ImageSize = New Size(32, 32)
        _iconListManager = New IconListManager(_smallImageList, _largeImageList)
        Timer1.Enabled = True

        setDVWidth()

    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
            If e.ColumnIndex = 1 Then
                Dim mFile As String = DVList.Rows(e.RowIndex).Cells(5).Value.ToString
                If mFile = "0" Then
                End If
            End If

        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        startRunBGSearch()
        PictureBox2.Visible = False
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        startRunBGSearch()
    End Sub

    ''' <summary>
    ''' Deletes by the D_ID in cell 3 with single quotes doubled, then drops the grid row. Example:
    ''' with mRow 5, deleting row 2 makes mRow 4. The selection moves to the row above, or stays put
    ''' when the first row was deleted.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            Dim mSql As String
            Dim i As Integer
            mSql = ""
            i = DVList.CurrentCell.RowIndex
            mSql = "delete from TDOWNLOAD where D_ID='" & DVList.Rows(DVList.CurrentCell.RowIndex).Cells(3).Value.ToString.Replace("'", "''") & "'"
            AppDB.ExecuteSql(sysParams, mSql)
            DVList.Rows.RemoveAt(i)
            If i < mRow Then mRow = mRow - 1
            If i > 0 Then
                DVList.CurrentCell = DVList.Rows(i - 1).Cells(1)
            ElseIf i = 0 Then
            Else : DVList.CurrentCell = DVList.Rows(0).Cells(1)

            End If
        Catch ex As Exception
            ShowStandardError(ex, "DeleteToolStripMenuItem_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Starts at most one fetch per call and does nothing while fileDownloader is running, so
    ''' Timer2 can call it on every tick.
    ''' </summary>
    Public Sub stratDownFile()
        If _IsPaused = False Then Exit Sub
        If mCancel = True Then Exit Sub
        If fileDownloader.IsRunning = False Then
            ' Past the last row, the queue is treated as done: mRow goes back to 0 and _IsPaused
            ' to True.
            If mRow <= DVList.RowCount - 1 Then
                Dim mLink As String = ""
                Dim mFile As String
                Dim mExt As String
                If mRow < 0 Then mRow = 0
                ' Status in cell 6: "0" queued, "1" in progress, "2" finished. Only "0" rows are
                ' fetched. If the last row is reached without finding one, the method leaves
                ' without starting anything, and the next call scans from the top.
                While Not DVList.Rows(mRow).Cells(6).Value.ToString = "0"
                    If mRow >= DVList.RowCount - 1 Then
                        mRow = 0
                        Exit Sub
                    Else
                        mRow = mRow + 1
                    End If
                End While
                mLink = DVList.Rows(mRow).Cells(4).Value.ToString
                DVList.Rows(mRow).DefaultCellStyle.ForeColor = Color.Red
                ' Marking the row "1" before fetching keeps later scans from picking it again.
                DVList.Rows(mRow).Cells(6).Value = "1"
                DVList.Rows(mRow).Cells(0).Value = ImageListFlag.Images(1)

                mFile = AppDomain.CurrentDomain.BaseDirectory & "Download\"
                If Not Directory.Exists(mFile) Then
                    Directory.CreateDirectory(mFile)
                End If

                mExt = Strings.Right(mLink, mLink.Length - mLink.LastIndexOf(".") - 1)

                ' Extensions holding "&" or "?", longer than three characters, blank or with
                ' invalid file-name characters fall back to ".txt". Example: "read.php?id=7" gives
                ' "php?id=7", which becomes ".txt"; "a.html" gives "html", also ".txt".
                If mExt.IndexOf("&") > -1 Or mExt.IndexOf("?") > -1 Or mExt.Length > 3 Or mExt.Trim = "" Or mExt.IndexOfAny(Path.GetInvalidFileNameChars()) > -1 Then
                    mFile = mFile & ToFileName(DVList.Rows(mRow).Cells(1).Value.ToString) & ".txt"
                Else
                    mFile = mFile & ToFileName(DVList.Rows(mRow).Cells(1).Value.ToString) & "." & mExt
                End If
                ' The target path is written to the grid and to D_FILE before the fetch, so the
                ' completion handler and double-click can find it.
                DVList.Rows(mRow).Cells(5).Value = mFile
                update_DownloadTable("TDOWNLOAD", "D_ID", DVList.Rows(mRow).Cells(3).Value.ToString, "D_FILE", mFile)
                If mLink.ToLower.IndexOf("http://") > -1 Then
                    fileDownloader.FileURL = mLink
                    fileDownloader.DownloadPath = mFile
                    ' mRow moves past the active row before TryDownload, which is why the progress
                    ' and completion handlers use mRow - 1.
                    mRow = mRow + 1
                    fileDownloader.TryDownload()
                Else
                    DVList.Rows(mRow).DefaultCellStyle.ForeColor = Color.Gray
                    DVList.Rows(mRow).Cells(0).Value = ImageListFlag.Images(3)
                    DVList.Rows(mRow).Cells(6).Value = "2"
                    update_DownloadTable("TDOWNLOAD", "D_ID", DVList.Rows(mRow).Cells(3).Value.ToString, "D_STATUS", "3")
                    mRow = mRow + 1
                End If
            Else
                _IsPaused = True
                mRow = 0
            End If
        End If


    End Sub


    ''' <summary>
    ''' Replaces each character that Path.GetInvalidFileNameChars lists with "_", keeping the
    ''' length. Example: "a:b" becomes "a_b".
    ''' </summary>
    Private Shared Function ToFileName(ByVal value As String) As String
        Dim invalid() As Char = Path.GetInvalidFileNameChars()
        Dim sb As New System.Text.StringBuilder(value.Length)
        For Each c As Char In value
            If Array.IndexOf(invalid, c) >= 0 Then
                sb.Append("_"c)
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

    Private Delegate Sub UpdateStatusInvoker(ByVal successfull As Boolean, ByVal aborted As Boolean)
    ''' <summary>
    ''' Runs on the UI thread through Invoke from downloader_DownloadProgressChanged; calls without
    ''' both counts above zero change nothing.
    ''' </summary>
    Private Sub UpdateProgress(ByVal bytesRead As Long, ByVal totalBytes As Long, ByVal message As String)

        If (bytesRead > 0 AndAlso totalBytes > 0) Then
            Dim fileSize As Integer = CInt(Convert.ToInt32(bytesRead) / 1024)
            Dim progressMax As Integer = CInt(Convert.ToInt32(totalBytes) / 1024)
            ' Percentage rounded to whole numbers. Example: 512 of 2048 bytes gives 25.
            Dim progressValue As Integer = Convert.ToInt32(bytesRead * 100 / totalBytes)

            ' Values above 100 are reduced by 100, so 130 shows as 30.
            If (progressValue > 100) Then
                progressValue = progressValue - 100
            End If

            DVList.Rows(mRow - 1).Cells(2).Value = progressValue.ToString & "%"
            Application.DoEvents()
        End If
    End Sub

    Private Delegate Sub ParamMethodInvoker(ByVal fileSize As Long, ByVal progressValue As Long, ByVal message As String)
    Private Delegate Sub BooleanMethodInvoker(ByVal value As Boolean)
    ''' <summary>
    ''' Success is judged by whether the file in cell 5 exists, not by the event arguments. Either
    ''' way the row gets status "2" in the grid, with D_STATUS "2" or "3", and stratDownFile is
    ''' called to start the next queued row. Any exception is swallowed.
    ''' </summary>
    Private Sub downloader_DownloadCompleted(ByVal sender As Object, ByVal e As Global.Downloader.Core.DownloadCompleteEventArgs) Handles fileDownloader.DownloadCompleted

        Try
            _IsPaused = True
            If IO.File.Exists(DVList.Rows(mRow - 1).Cells(5).Value.ToString) = True Then
                DVList.Rows(mRow - 1).DefaultCellStyle.ForeColor = Color.Blue
                DVList.Rows(mRow - 1).Cells(0).Value = ImageListFlag.Images(2)
                DVList.Rows(mRow - 1).Cells(6).Value = "2"
                update_DownloadTable("TDOWNLOAD", "D_ID", DVList.Rows(mRow - 1).Cells(3).Value.ToString, "D_STATUS", "2")
            Else
                DVList.Rows(mRow - 1).DefaultCellStyle.ForeColor = Color.Gray
                DVList.Rows(mRow - 1).Cells(0).Value = ImageListFlag.Images(3)
                DVList.Rows(mRow - 1).Cells(6).Value = "2"
                update_DownloadTable("TDOWNLOAD", "D_ID", DVList.Rows(mRow - 1).Cells(3).Value.ToString, "D_STATUS", "3")
            End If
            stratDownFile()
        Catch ex As Exception

        End Try
    End Sub



    Private Sub downloader_DownloadError(ByVal sender As Object, ByVal e As Global.Downloader.Core.DownloadErrorEventArgs) Handles fileDownloader.DownloadError

    End Sub

    ''' <summary>
    ''' Marshals progress onto the UI thread; any exception from Invoke is ignored.
    ''' </summary>
    Private Sub downloader_DownloadProgressChanged(ByVal sender As Object, ByVal e As Global.Downloader.Core.DownloadProgressEventArgs) Handles fileDownloader.DownloadProgressChanged
        Try
            Me.Invoke(New ParamMethodInvoker(AddressOf UpdateProgress), e.BytesRead, e.TotalBytes, e.Message)
        Catch
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' One-shot: turns itself off, wires the worker, starts the first query and shows PictureBox2
    ''' until the result arrives.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        iniBackGroundSearch()
        startRunBGSearch()
        PictureBox2.Visible = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Polling loop for the queue; calls while a fetch runs return at once inside stratDownFile.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If mCancel = True Then
            Timer2.Enabled = False
        Else
            stratDownFile()
        End If
    End Sub

    Private Sub DVList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DVList.DoubleClick
        Try
            Dim mFile As String = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(5).Value.ToString

            If System.IO.File.Exists(mFile) = True Then
                ' Text files can be split into chapters or read whole; any other file is opened
                ' through the shell.
                If Strings.Right(mFile, 4).ToLower = ".txt" Then
                    Dim BookName As String = mFile
                    If MsgBox("是否需要对文件内容进行章节拆分？如果不拆分将按 体验阅读 方式打开！", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "系统提示") = MsgBoxResult.Yes Then
                        Dim objchildBookSplit As frmBookSplit
                        objchildBookSplit = New frmBookSplit
                        objchildBookSplit.mFile = BookName
                        ' Takes the text between the last backslash and the last dot. Example:
                        ' "C:\D\book.txt" has them at 4 and 9, so Mid starts at 6 for 4 characters
                        ' and gives "book".
                        objchildBookSplit.mTitle = Mid(BookName, BookName.LastIndexOf("\") + 2, BookName.LastIndexOf(".") - BookName.LastIndexOf("\") - 1)
                        objchildBookSplit.ShowDialog()
                        objchildBookSplit.Dispose()
                    Else

                        ' Encoding.Default is the system's ANSI code page on the .NET Framework,
                        ' not UTF-8.
                        Dim strall As String = My.Computer.FileSystem.ReadAllText(BookName, System.Text.Encoding.Default)
                        Dim frmAll As frmAllRead
                        frmAll = New frmAllRead
                        frmAll.mNovelContent = strall
                        frmAll.mNovelTitle = Strings.Mid(BookName, BookName.LastIndexOf("\") + 2, BookName.LastIndexOf(".") - BookName.LastIndexOf("\") - 1)
                        frmAll.ShowDialog()
                        '添加书架
                        Dim mID As String = DataDowith_TBOOK(modBas.sysParams, "", frmAll.mNovelTitle, "", "", "电子书", Now.ToString, "", "", "txt", "", BookName, "0", "0", "1", modBas.sysParams(1), Now.ToString, "").Tables(0).Rows(0)("B_ID").ToString
                        If mID <> "" Then
                            update_Table("TBOOK", "B_ID", mID, "B_DOWITH", CStr(frmAll.mSavePage))
                            G_Main.MyCollect1.startRunBGSearch()
                        End If
                        frmAll.Dispose()

                    End If
                Else
                    Dim start_info As New System.Diagnostics.ProcessStartInfo()
                    start_info.FileName = mFile
                    start_info.UseShellExecute = True
                    Dim p As Process = Process.Start(start_info)
                End If
            Else
                ' Resetting status to "0" in the grid and the table puts the row back in the queue
                ' for stratDownFile to pick up on a later scan.
                If MsgBox("下载的文件不存在，需要重新下载吗？需要 请按 Y 不需要 请按 N", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "系统提示") = MsgBoxResult.Yes Then
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells(0).Value = ImageListFlag.Images(1)
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells(6).Value = "0"
                    update_DownloadTable("TDOWNLOAD", "D_ID", DVList.Rows(DVList.CurrentCell.RowIndex).Cells(3).Value.ToString, "D_STATUS", "0")
                End If
            End If
        Catch ex As Exception
            ShowStandardError(ex, "DVList_DoubleClick")
        End Try
    End Sub

    Private Sub PathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PathToolStripMenuItem.Click
        Try
            ' Opens the same Download folder that stratDownFile creates and writes into.
            System.Diagnostics.Process.Start("explorer.exe", AppDomain.CurrentDomain.BaseDirectory & "Download\")
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
    End Sub
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Try
            Clipboard.SetText(DVList.Rows(DVList.CurrentCell.RowIndex).Cells(4).Value.ToString)
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Empties the whole table and the grid; mRow goes back to 0 so the next scan starts from the
    ''' top.
    ''' </summary>
    Private Sub DeleteAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllToolStripMenuItem.Click
        Try
            Dim mSql As String = ""

            mSql = "delete from TDOWNLOAD "
            AppDB.ExecuteSql(sysParams, mSql)

            DVList.Rows.Clear()
            mRow = 0
        Catch ex As Exception
            ShowStandardError(ex, "DeleteToolStripMenuItem_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Reuses the single-row delete, which ignores its sender and event arguments.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        DeleteToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub FoldersToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FoldersToolStripButton.Click
        PathToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        startRunBGSearch()
    End Sub
End Class
