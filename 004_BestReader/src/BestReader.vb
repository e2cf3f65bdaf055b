''' <summary>
''' Downloads chapter text and checks novels for new chapters, working one DataGridView row at a
''' time on a BackgroundWorker. In ChapDownload, DoWork fetches the page for the next row whose
''' content cell is empty. The completion handler then parses that page with VIPSearch.BookGet,
''' writes the result into the row, saves it through DatabaseBackDo, advances mRows and restarts the
''' worker, so the rows are processed as a chain. ChapUpdate fetches a chapter list, keeps the
''' parsed list in the grid's Tag and queries the newest stored chapter; getList then counts the
''' list entries after that chapter. mRows is the shared row cursor, and DVList (plus UpForm and
''' PBar for ChapDownload) must be set before startRunBGSearch is called.
''' </summary>
Public Class ChapDownload
    ''' <summary>
    ''' One worker is reused for every row, and each completion starts it again for the next row.
    ''' </summary>
    Dim m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    Dim mSearchUrl As String = ""
    ''' <summary>
    ''' Zero-based index of the row being processed; it is moved past filled rows in DoWork and
    ''' advanced after each completed row.
    ''' </summary>
    Public mRows As Integer = 0
    ''' <summary>
    ''' Only ever incremented in getList and never reset here, so counts add up across rows.
    ''' </summary>
    Public mUpdate As Integer = 0
    ''' <summary>
    ''' Cast from UpForm on the first DoWork and used afterwards for row icons and the tab caption.
    ''' </summary>
    Dim frmNC As frmNovelConetnt = Nothing
    Dim _DVList As DataGridView
    Dim _BOOK_ID As String = ""
    Dim _URL As String = ""
    Dim _UpForm As Form
    Dim _PBar As BSE.Windows.Forms.ToolStripProgressBar

    Public Property DVList() As DataGridView
        Get
            Return _DVList
        End Get
        Set(ByVal vData As DataGridView)
            _DVList = vData
        End Set
    End Property


    Public Property BOOKID() As String
        Get
            Return _BOOK_ID
        End Get
        Set(ByVal vData As String)
            _BOOK_ID = vData
        End Set
    End Property

    Public Property URL() As String
        Get
            Return _URL
        End Get
        Set(ByVal vData As String)
            _URL = vData
        End Set
    End Property

    Public Property UpForm() As Form
        Get
            Return _UpForm
        End Get
        Set(ByVal vData As Form)
            _UpForm = vData
        End Set
    End Property

    Public Property PBar() As BSE.Windows.Forms.ToolStripProgressBar
        Get
            Return _PBar
        End Get
        Set(ByVal vData As BSE.Windows.Forms.ToolStripProgressBar)
            _PBar = vData
        End Set
    End Property

    Sub New()
        ' Handlers are attached once, at construction, so repeated startRunBGSearch calls never
        ' stack duplicate handlers.
        iniBackGroundSearch()
    End Sub

    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        ' CancelAsync throws unless cancellation is enabled, and startRunBGSearch calls it
        ' whenever the worker is busy.
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim worker As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            ' With an empty grid, e.Result stays Nothing, so the completion handler only hides the
            ' progress bar.
            If _DVList.RowCount = 0 Then Exit Sub
            If frmNC Is Nothing Then frmNC = CType(_UpForm, frmNovelConetnt)
            ' Skips rows that already hold content. For example, with mRows = 0 and rows 0 and 1
            ' filled, the loop stops at row 2. If every remaining row is filled, the Exit Sub
            ' below leaves no result and the chain stops.
            Do While _DVList.Rows(mRows).Cells("content").Value.ToString().Trim() <> ""
                mRows += 1
                If mRows > DVList.RowCount - 1 Then Exit Sub
            Loop

            mSearchUrl = _DVList.Rows(mRows).Cells("link").Value.ToString()
            ' DoWork runs off the UI thread, so the grid is changed through Invoke. Image 6 marks
            ' the row while it downloads and is replaced by image 0 once its content is stored.
            _DVList.Invoke(New MethodInvoker(Sub() _DVList.Rows(mRows).Cells(0).Value = frmNC.ImageListFlag.Images(6)))
            ' The fetch routine is chosen by a substring of the chapter URL. The raw page text
            ' becomes e.Result for the completion handler.
            If mSearchUrl.IndexOf("douban") > -1 Then
                e.Result = GetSourceUtf8(mSearchUrl)
            ElseIf mSearchUrl.IndexOf("shulou") > -1 Then
                e.Result = GetHtml(mSearchUrl)
            Else
                e.Result = GetSourceHtml(mSearchUrl)
            End If
        Catch ex As Exception
            ' Errors are caught here, so the completion handler sees no error and a Nothing
            ' result, and it hides the bar.
            ShowStandardError(ex, "bwAsyncSearch_DoWork ChapDownload")
        End Try
    End Sub

    ''' <summary>
    ''' When idle, this starts the next fetch; when busy, it only requests cancellation and queues
    ''' nothing.
    ''' </summary>
    Public Sub startRunBGSearch()
        Try
            If m_AsyncWorkerSearch.IsBusy Then
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch ChapDownload")
        End Try
    End Sub

    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            ' An error shows a message box and a cancelled run does nothing. None of these
            ' branches calls startRunBGSearch again, so the chain ends there.
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled = True Then
            ElseIf e.Result Is Nothing Then
                _PBar.Visible = False
            Else
                Dim mBookContent As String = ""
                Dim Book As New VIPSearch.BookGet
                ' Parses the page in "content" mode against the site address in _URL to get the
                ' chapter text.
                mBookContent = Book.getBookChap(_URL, e.Result.ToString(), "content")
                _DVList.Rows(mRows).Cells("content").Value = mBookContent
                ' This column gets the character count of the extracted text.
                _DVList.Rows(mRows).Cells("字数").Value = mBookContent.Length.ToString()
                _DVList.Rows(mRows).Cells(0).Value = frmNC.ImageListFlag.Images(0)
                _DVList.Rows(mRows).Cells("download").Value = "1"
                _DVList.Rows(mRows).DefaultCellStyle.ForeColor = Color.Black
                If _PBar.Visible = False Then _PBar.Visible = True
                ' mRows is zero-based, so while the third of ten rows finishes, the bar shows 2\10
                ' with Value 2.
                _PBar.Text = "下载中..." + mRows.ToString() + "\" + _DVList.RowCount.ToString()
                ' Maximum is set before Value; since mRows never exceeds RowCount - 1 here, Value
                ' always stays within range.
                _PBar.Maximum = _DVList.RowCount
                _PBar.Value = mRows
                frmNC.TabText = frmNC.Title + " " + mRows.ToString() + "\" + _DVList.RowCount.ToString()
                ' An empty id cell means the row has no stored record yet, so a new record is
                ' inserted. Otherwise only BC_CONTENT of the record with that id is updated.
                If _DVList.Rows(mRows).Cells("id").Value.ToString() = "" Then
                    Dim maValue As String(,) = Nothing
                    Dim icolCount As Integer = 0
                    Dim temp As Integer = 0
                    ' A 16-by-1 array holds one record as "FIELD〓value" strings, one per row of
                    ' the first dimension. The second dimension indexes records, so there is a
                    ' single one here.
                    ReDim Preserve maValue(15, icolCount)
                    maValue(0, icolCount) = "BC_BOOK〓" + _BOOK_ID
                    ' The grid columns are read by position (1, 2, 4, 7), so reordering grid
                    ' columns changes which values are saved.
                    maValue(1, icolCount) = "BC_TITLE〓" + _DVList.Rows(mRows).Cells(1).Value.ToString()
                    maValue(2, icolCount) = "BC_TYPE〓"
                    maValue(3, icolCount) = "BC_SIZE〓" + _DVList.Rows(mRows).Cells(2).Value.ToString()
                    maValue(4, icolCount) = "BC_CONTENT〓" + mBookContent
                    maValue(5, icolCount) = "BC_LINK〓" + _DVList.Rows(mRows).Cells(7).Value.ToString()
                    maValue(6, icolCount) = "BC_WEB〓" + _URL
                    maValue(7, icolCount) = "BC_SCROE〓0"
                    maValue(8, icolCount) = "BC_DATE〓" + _DVList.Rows(mRows).Cells(4).Value.ToString()
                    maValue(9, icolCount) = "BC_BOLD〓1"
                    maValue(10, icolCount) = "BC_FLAG〓0"
                    maValue(11, icolCount) = "BC_STATUS〓0"
                    ' The sort key is a timestamp followed by G_SORT_COUNT padded to six digits;
                    ' for example, a count of 42 ends in "000042". ChapUpdate treats the record
                    ' with the highest key as the newest chapter. Incrementing the counter keeps
                    ' records saved within the same second distinct and in order.
                    maValue(12, icolCount) = "BC_SORT〓" + Format(Now, "yyyyMMddHHmmss") + Format(G_SORT_COUNT, "000000")
                    maValue(13, icolCount) = "BC_CREATE_DATE〓" + Format(Now, "yyyy-MM-dd HH:mm:ss")
                    maValue(14, icolCount) = "BC_UPDATE_DATE〓" + Format(Now, "yyyy-MM-dd HH:mm:ss")
                    maValue(15, icolCount) = "BC_USER〓" + sysParams(1)
                    G_SORT_COUNT += 1
                    Dim myDatabaseBackDo As New DatabaseBackDo
                    myDatabaseBackDo.mType = "add"
                    myDatabaseBackDo.mDVlist = _DVList
                    myDatabaseBackDo.mRow = mRows
                    myDatabaseBackDo.mTable = "TBOOK_CONTENT"
                    myDatabaseBackDo.mKey = "BC_ID"
                    myDatabaseBackDo.mValue = maValue
                    ' The save runs on DatabaseBackDo's own worker and is not awaited, so the next
                    ' download can start before it finishes.
                    myDatabaseBackDo.startRunBGSearch()
                Else
                    Dim myDatabaseBackDo As New DatabaseBackDo
                    myDatabaseBackDo.mType = "ChapDownload_update"
                    myDatabaseBackDo.mTable = "TBOOK_CONTENT"
                    myDatabaseBackDo.mKey = "BC_ID"
                    myDatabaseBackDo.mKeyValue = _DVList.Rows(mRows).Cells("id").Value.ToString()
                    myDatabaseBackDo.mUpdatefield = "BC_CONTENT"
                    myDatabaseBackDo.mUpdateValue = mBookContent
                    myDatabaseBackDo.startRunBGSearch()
                End If
                ' IsBusy is already false inside the completed handler, so the startRunBGSearch
                ' below starts a new run instead of cancelling. Going past the last row hides the
                ' bar and marks the tab as finished.
                mRows += 1
                If mRows > DVList.RowCount - 1 Then
                    _PBar.Visible = False
                    frmNC.TabText = frmNC.Title + " 完成"
                    Exit Sub
                End If
                startRunBGSearch()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_RunWorkerCompleted ChapDownload")
            ' Any failure in this handler also ends the chain, because the worker is not
            ' restarted.
            _PBar.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Returns the BC_TITLE of the first row of the first table, or "" when there are no rows or
    ''' the lookup throws.
    ''' </summary>
    Private Function getNewChap(ByVal ds As DataSet) As String
        Dim NewChap As String = ""
        Try
            If ds.Tables(0).Rows.Count > 0 Then
                NewChap = ds.Tables(0).Rows(0)("BC_TITLE").ToString()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "getNewChap")
        End Try
        Return NewChap
    End Function

    ''' <summary>
    ''' The grid Tag holds entries separated by ▓ with fields separated by ◆, and the title comes
    ''' first. Every non-empty entry after the one matching the newest stored title counts as an
    ''' update. For example, with Tag "A◆…▓B◆…▓C◆…" and newest title A, mUpdate grows by 2. With no
    ''' match, nothing is counted.
    ''' </summary>
    Public Sub getList(ByVal ds As DataSet)
        Dim j As Integer = 0
        Dim Updated As Boolean = False
        Dim DBNewChap As String = ""
        Try
            Dim BookChap() As String = _DVList.Tag.ToString.Split("▓"c)
            For i As Integer = 0 To BookChap.Length - 1
                Dim BC As String = BookChap(i)
                If BC.Trim() <> "" Then
                    Dim str() As String = BC.Split("◆"c)
                    If str(0).Trim() <> "" Then
                        If Updated = True Then
                            mUpdate += 1
                        End If
                        If Updated = False Then
                            ' The stored title is fetched lazily; when the query found nothing it
                            ' stays "", so it is fetched again for each entry and never matches.
                            If DBNewChap = "" Then DBNewChap = getNewChap(ds)
                            If DBNewChap = str(0) Then Updated = True
                        End If
                        j += 1
                    End If
                End If
            Next
            If mUpdate > 0 Then
                ' The result goes into column 2 of the current row, and then the cursor moves on
                ' and the worker restarts for the next row.
                _DVList.Rows(mRows).Cells(2).Value = "有" + mUpdate.ToString() + "章更新"
                _DVList.Rows(mRows).Cells(2).Style.ForeColor = Color.Red
            Else
                _DVList.Rows(mRows).Cells(2).Value = "无更新"
            End If
            j = 0
            mRows += 1
            If mRows <= _DVList.RowCount - 1 Then
                startRunBGSearch()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "getList")
        End Try
    End Sub
End Class

Public Class ChapUpdate
    Dim m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Public because DoWork only derives the URL when BOOKID is empty; in single-book mode the
    ''' caller must set it.
    ''' </summary>
    Public mSearchUrl As String = ""
    Public mRows As Integer = 0
    Public mUpdate As Integer = 0
    ''' <summary>
    ''' Holds "title▓type▓web" of the newest stored chapter, filled by getNewChap;
    ''' mulAdd_TBOOK_CONTENT reads the type and web parts from it.
    ''' </summary>
    Dim mBookContent As String = ""
    ''' <summary>
    ''' Used only in single-book mode, for the tab caption and as the form passed to DatabaseBackDo.
    ''' </summary>
    Public mfrmNovelConetnt As frmNovelConetnt = Nothing
    Dim _DVList As DataGridView
    Dim _BOOK_ID As String = ""

    Public Property DVList() As DataGridView
        Get
            Return _DVList
        End Get
        Set(ByVal vData As DataGridView)
            _DVList = vData
        End Set
    End Property

    Public Property BOOKID() As String
        Get
            Return _BOOK_ID
        End Get
        Set(ByVal vData As String)
            _BOOK_ID = vData
        End Set
    End Property

    Sub New()
        iniBackGroundSearch()
    End Sub

    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim worker As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            ' With no BOOKID, the grid lists books. Rows whose column 7 Tag is not "0" are
            ' skipped, the URL comes from column 4, and column 2 shows a checking status.
            If _BOOK_ID = "" Then
                Do While DVList.Rows(mRows).Cells(7).Tag.ToString() <> "0"
                    mRows += 1
                    ' Running out of rows leaves no result, so the completion handler does nothing
                    ' and the chain stops.
                    If mRows = DVList.RowCount Then
                        Exit Sub
                    End If
                Loop
                mSearchUrl = _DVList.Rows(mRows).Cells(4).Value.ToString()
                _DVList.Invoke(New MethodInvoker(Sub() _DVList.Rows(mRows).Cells(2).Value = "检查更新..."))
            End If
            e.Result = GetSourceHtml(mSearchUrl)
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork ChapUpdate")
        End Try
    End Sub

    Public Sub startRunBGSearch()
        Try
            If m_AsyncWorkerSearch.IsBusy Then
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub

    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled = True OrElse e.Result Is Nothing Then
            Else
                Dim Book As New VIPSearch.BookGet
                ' The parsed chapter list is stored in the grid's Tag, which is how getList
                ' receives it.
                _DVList.Tag = (Book.getBookChap(mSearchUrl, e.Result.ToString(), "list"))
                Dim myDatabaseBackDo As New DatabaseBackDo
                ' Passes this object along with the query so the DatabaseBackDo instance has a
                ' reference back to it.
                myDatabaseBackDo.myChapUpdate = Me
                myDatabaseBackDo.mType = "ChapUpdate_select"
                If _BOOK_ID = "" Then
                    ' The book key comes from column 3, and single quotes are doubled for the SQL
                    ' literal. TOP 1 with BC_SORT DESC picks the record with the highest sort key.
                    myDatabaseBackDo.mSql = "SELECT TOP 1 BC_TITLE,BC_TYPE,BC_WEB FROM TBOOK_CONTENT WHERE (BC_BOOK = '" + _DVList.Rows(mRows).Cells(3).Value.ToString().Replace("'", "''") + "') ORDER BY BC_SORT DESC"
                Else
                    myDatabaseBackDo.mSql = "SELECT TOP 1 BC_TITLE,BC_TYPE,BC_WEB FROM TBOOK_CONTENT WHERE (BC_BOOK = '" + _BOOK_ID.Replace("'", "''") + "') ORDER BY BC_SORT DESC"
                End If
                myDatabaseBackDo.startRunBGSearch()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted ChapUpdate")
        End Try
    End Sub
    Private Function getNewChap(ByVal ds As DataSet) As String
        Dim NewChap As String = ""
        Try
            If ds.Tables(0).Rows.Count > 0 Then
                ' Joins title, type and web with ▓. With no rows it returns "" and leaves
                ' mBookContent unchanged.
                NewChap = ds.Tables(0).Rows(0)("BC_TITLE").ToString() + "▓" + ds.Tables(0).Rows(0)("BC_TYPE").ToString() + "▓" + ds.Tables(0).Rows(0)("BC_WEB").ToString()
                mBookContent = NewChap
            End If
        Catch ex As Exception
            ShowStandardError(ex, "getNewChap")
        End Try
        Return NewChap
    End Function

    ''' <summary>
    ''' Counts new chapters the same way as ChapDownload.getList. In single-book mode it also
    ''' collects each entry after the match, each followed by ▓, for insertion.
    ''' </summary>
    Public Sub getList(ByVal ds As DataSet)
        Dim j As Integer = 0
        Dim Updated As Boolean = False
        Dim DBNewChap As String = ""
        Dim AddStr As String = ""
        Try
            Dim BookChap() As String = _DVList.Tag.ToString.Split("▓"c)
            For i As Integer = 0 To BookChap.Length - 1
                Dim BC As String = BookChap(i)
                If BC.Trim() <> "" Then
                    Dim str() As String = BC.Split("◆"c)
                    If str(0).Trim() <> "" Then
                        If Updated = True Then
                            mUpdate += 1
                            If _BOOK_ID <> "" Then
                                AddStr += BC + "▓"
                            End If
                        End If
                        If Updated = False Then
                            If DBNewChap = "" Then DBNewChap = getNewChap(ds).Split("▓"c)(0)
                            If DBNewChap = str(0) Then Updated = True
                        End If
                        j += 1
                    End If
                End If
            Next
            If mUpdate > 0 Then
                If _BOOK_ID <> "" Then
                    mfrmNovelConetnt.TabText = mfrmNovelConetnt.Title + " 有" + mUpdate.ToString() + "章更新"
                    mulAdd_TBOOK_CONTENT(sysParams, AddStr)
                    ' Single-book mode checks one page only: it returns here without advancing
                    ' mRows or restarting the worker.
                    Exit Sub
                Else
                    _DVList.Rows(mRows).Cells(2).Value = "有" + mUpdate.ToString() + "章更新"
                    _DVList.Rows(mRows).Cells(2).Style.ForeColor = Color.Red
                End If
            Else
                If _BOOK_ID <> "" Then
                    mfrmNovelConetnt.TabText = mfrmNovelConetnt.Title + " 无更新"
                    Exit Sub
                Else
                    _DVList.Rows(mRows).Cells(2).Value = "无更新"
                End If
            End If
            j = 0
            mRows += 1
            If mRows <= _DVList.RowCount - 1 Then
                startRunBGSearch()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "ChapUpdate")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a 16-by-N array with one column per listed chapter whose title is not already in the
    ''' grid. The entry fields are used as 0 title, 1 link, 2 date and 3 size, and BC_CONTENT is
    ''' left empty. Using icolCount in the sort suffix keeps a batch in list order; for example,
    ''' three chapters saved in the same second end in 000000, 000001 and 000002.
    ''' </summary>
    Private Function mulAdd_TBOOK_CONTENT(ByVal sysParams() As String, ByVal Content As String, Optional ByVal BC_TITLE As String = "", Optional ByVal BC_SIZE As String = "", Optional ByVal BC_LINK As String = "", Optional ByVal BC_DATE As String = "") As DataSet
        Dim ds As DataSet = Nothing
        Try
            Dim mValue As String(,) = Nothing
            Dim icolCount As Integer = 0
            For Each Book As String In Content.Split("▓"c)
                If Book.Trim() <> "" Then
                    Dim BookC As String() = Book.Split("◆"c)
                    If BookC(0).Trim() <> "" Then
                        If booCheckNewChap(BookC(0).Trim()) = False Then
                            ReDim Preserve mValue(15, icolCount)
                            mValue(0, icolCount) = "BC_BOOK〓" + _BOOK_ID
                            mValue(1, icolCount) = "BC_TITLE〓" + BookC(0).Trim()
                            ' Splitting mBookContent needs a stored chapter from getNewChap; if
                            ' there is none, indexing the split throws and the error is logged
                            ' below.
                            mValue(2, icolCount) = "BC_TYPE〓" + mBookContent.Split("▓"c)(1)
                            mValue(3, icolCount) = "BC_SIZE〓" + BookC(3).Trim()
                            mValue(4, icolCount) = "BC_CONTENT〓"
                            mValue(5, icolCount) = "BC_LINK〓" + BookC(1).Trim()
                            mValue(6, icolCount) = "BC_WEB〓" + mBookContent.Split("▓"c)(2)
                            mValue(7, icolCount) = "BC_SCROE〓0"
                            mValue(8, icolCount) = "BC_DATE〓" + BookC(2).Trim()
                            mValue(9, icolCount) = "BC_BOLD〓1"
                            mValue(10, icolCount) = "BC_FLAG〓0"
                            mValue(11, icolCount) = "BC_STATUS〓0"
                            mValue(12, icolCount) = "BC_SORT〓" + Format(Now, "yyyyMMddHHmmss") + Format(icolCount, "000000")
                            mValue(13, icolCount) = "BC_CREATE_DATE〓" + Format(Now, "yyyy-MM-dd HH:mm:ss")
                            mValue(14, icolCount) = "BC_UPDATE_DATE〓" + Format(Now, "yyyy-MM-dd HH:mm:ss")
                            mValue(15, icolCount) = "BC_USER〓" + sysParams(1)
                            icolCount += 1
                        End If
                    End If
                End If
            Next

            Dim myDatabaseBackDo As New DatabaseBackDo
            myDatabaseBackDo.mType = "ChapUpdate_add"
            myDatabaseBackDo.mForm = mfrmNovelConetnt
            myDatabaseBackDo.mTable = "TBOOK_CONTENT"
            myDatabaseBackDo.mKey = "BC_ID"
            myDatabaseBackDo.mValue = mValue
            myDatabaseBackDo.startRunBGSearch()
        Catch ex As Exception
            Dim ctx As String = " mulAdd_TBOOK_CONTENT"
            ' Failures here are written to the application log rather than shown.
            DBBase.ApplicationLog.WriteToFile(sysParams, ex, ctx, Nothing)
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Compares Title with column 1 of each grid row in turn and returns True at the first exact
    ''' match.
    ''' </summary>
    Private Function booCheckNewChap(ByVal Title As String) As Boolean
        Dim CheckNewChap As Boolean = False
        For i As Integer = 0 To _DVList.Rows.Count - 1
            If Title = _DVList.Rows(i).Cells(1).Value.ToString() Then
                CheckNewChap = True
                Exit For
            End If
        Next
        Return CheckNewChap
    End Function
End Class
