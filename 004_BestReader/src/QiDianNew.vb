' Fills a grouped grid with book ranking lists downloaded one page at a time, and can afterwards
' look up a cover image for each row. A single BackgroundWorker fetches mSearchUrl off the UI
' thread. Its completed handler parses the page, adds a header row plus hidden book rows, advances
' mIPage, sets the next mSearchUrl and starts the worker again, so the twenty lists load as a
' chain. Each header row's icon-cell Tag and its column 6 count drive expand and collapse in the
' click handlers. Clicking a book row hands its title to the search form held in mFrmStart.
Imports System.Web
Public Class QiDianNew
    ''' <summary>
    ''' The one worker shared by the list chain and the image chain. Because it is reused, a new
    ''' download can only start once the previous one has completed.
    ''' </summary>
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Number of the list whose page is being downloaded, starting at 1. The completed handler
    ''' reads it as mIPage - 1 to pick the header label, so 1 maps to label case 0.
    ''' </summary>
    Private mIPage As Integer = 1
    ''' <summary>
    ''' Address that DoWork reads when the download runs, so it must be set before startRunBGSearch
    ''' is called. The initial value requests the first ranking list with OrderId=1.
    ''' </summary>
    Public mSearchUrl As String = "http://www.qidian.com/Book/BookStore.aspx?ChannelId=-1&SubCategoryId=-1&PageIndex=1&OrderId=" & mIPage.ToString & "&P=All"
    Private mSearchLink As String = ""
    ''' <summary>
    ''' Index of the grid row whose image is looked up next when mType is "image". Each image result
    ''' advances it by one.
    ''' </summary>
    Private mIRows As Integer = 0
    Private mRow As Integer = 0
    ''' <summary>
    ''' Selects how the completed handler treats a page: "" for ranking lists and "image" for image
    ''' search results. Any other value matches no case, so the result is dropped and no further
    ''' download starts.
    ''' </summary>
    Public mType As String = ""
    Private mTime As Integer = 0
    ''' <summary>
    ''' Form whose BookSearch1 receives a clicked book title; it must be assigned before any book
    ''' row is clicked.
    ''' </summary>
    Public mFrmStart As frmStartNew = Nothing
    ''' <summary>
    ''' Load calls this once, so each handler is attached once. A second call would attach them
    ''' again and process every result twice.
    ''' </summary>
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork

    End Sub
    ''' <summary>
    ''' Runs on the worker thread and only downloads. All parsing and grid changes wait for
    ''' RunWorkerCompleted, which a BackgroundWorker created by a form raises on the UI thread.
    ''' </summary>
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim worker As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            ' On failure the exception is caught here and e.Result is set to "", so the
            ' completed handler skips this page and the chain goes on.
            e.Result = GetSourceHtml(mSearchUrl)
            ' Cancellation is checked only after GetSourceHtml returns, so a cancelled download
            ' still runs to the end before its result is thrown away.
            If worker.CancellationPending Then e.Cancel = True
        Catch ex As Exception
            e.Result = ""
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub
    ''' <summary>
    ''' Starts a download only when none is running. If one is running, it requests cancellation,
    ''' and that download's completion starts the current mSearchUrl.
    ''' </summary>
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
    ''' <summary>
    ''' Gives the icon column a fixed 30 pixels and splits the rest evenly over columns 1 to 5. For
    ''' example, a grid 820 wide gives each of them CInt(820 / 4.1) = 200. Column 6 is left as it
    ''' is.
    ''' </summary>
    Private Sub setDVWidth()

        With DVListTree
            .Columns(0).Width = 30
            .Columns(1).Width = CInt(.Width / 4.1)
            .Columns(2).Width = CInt(.Width / 4.1)
            .Columns(3).Width = CInt(.Width / 4.1)
            .Columns(4).Width = CInt(.Width / 4.1)
            .Columns(5).Width = CInt(.Width / 4.1)
        End With
    End Sub
    ''' <summary>
    ''' Drives both download chains. For ranking lists it adds one group of rows per page and queues
    ''' the next list. For images it stores a chosen image address and queues the next row's search.
    ''' Every path that continues a chain ends by calling startRunBGSearch.
    ''' </summary>
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
            Else

                ' Hides the busy indicator as soon as any download finishes without an error.
                PictureBox2.Visible = False
                ' A cancelled download's result is discarded and the current mSearchUrl starts.
                If e.Cancelled Then
                    startRunBGSearch()
                Else
                    Dim mList As String = ""

                    ' mType decides which parser runs. Only the "" branch resets mType before the
                    ' next download.
                    Select Case mType

                        Case ""

                            ' An empty result, as DoWork returns on failure, adds no rows for this
                            ' list but still falls through to the code that advances mIPage.
                            If e.Result.ToString <> "" Then
                                Try

                                    Dim mBookGet As New VIPSearch.BookGet
                                    mList = mBookGet.getQiDianList(e.Result.ToString)
                                    ' Counts the ▓ separators rather than the records. For
                                    ' "A|..▓B|..▓" the split gives three parts, so the label reads
                                    ' Top2. An empty mList splits into one part and gives "0".
                                    Dim mRowsTotle As String = ((mList.Split("▓"c)).Length - 1).ToString

                                    ' mIPage - 1 picks the list's label. Each case adds the header
                                    ' row with the collapsed icon (image 0) and blank data cells.
                                    ' Only case 0 sets the column widths, because it comes first
                                    ' after a rebuild.
                                    Select Case mIPage - 1
                                        Case 0
                                            setDVWidth()
                                            DVListTree.Rows.Add(ImageList1.Images(0), "起点总点击榜 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            ' Every header row gets the same light blue
                                            ' background, which sets groups apart from the book
                                            ' rows below them.
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 1
                                            DVListTree.Rows.Add(ImageList1.Images(0), "起点月点击榜 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 2
                                            DVListTree.Rows.Add(ImageList1.Images(0), "总推荐榜 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 3
                                            DVListTree.Rows.Add(ImageList1.Images(0), "月推荐榜 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 4
                                            DVListTree.Rows.Add(ImageList1.Images(0), "总字数榜 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 5
                                            DVListTree.Rows.Add(ImageList1.Images(0), "入站时间 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 6
                                            DVListTree.Rows.Add(ImageList1.Images(0), "周点击榜 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 7
                                            DVListTree.Rows.Add(ImageList1.Images(0), "周推荐榜 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 8
                                            DVListTree.Rows.Add(ImageList1.Images(0), "总收藏榜 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 9
                                            DVListTree.Rows.Add(ImageList1.Images(0), "玄幻总榜 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 10
                                            DVListTree.Rows.Add(ImageList1.Images(0), "奇幻总榜 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 11
                                            DVListTree.Rows.Add(ImageList1.Images(0), "武侠总榜 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 12
                                            DVListTree.Rows.Add(ImageList1.Images(0), "仙侠总榜 ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 13
                                            DVListTree.Rows.Add(ImageList1.Images(0), "都市总榜) ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 14
                                            DVListTree.Rows.Add(ImageList1.Images(0), "历史总榜) ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 15
                                            DVListTree.Rows.Add(ImageList1.Images(0), "军事总榜) ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 16
                                            DVListTree.Rows.Add(ImageList1.Images(0), "游戏总榜) ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 17
                                            DVListTree.Rows.Add(ImageList1.Images(0), "竞技总榜) ( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 18
                                            DVListTree.Rows.Add(ImageList1.Images(0), "科幻总榜)( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        Case 19
                                            DVListTree.Rows.Add(ImageList1.Images(0), "灵异总榜)( Top" + mRowsTotle & " )", "", "", "", "", "")
                                            DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
                                        ' Past the twentieth list no label exists, so the handler
                                        ' leaves without starting another download and the chain
                                        ' ends. Because an empty result skips this switch, the
                                        ' chain only stops when a non-empty result reaches this
                                        ' point.
                                        Case Else
                                            Exit Sub
                                    End Select

                                    ' A list that parsed to no records keeps its header row but
                                    ' hides it.
                                    If mRowsTotle = "0" Then
                                        DVListTree.Rows(DVListTree.RowCount - 1).Visible = False
                                    End If
                                    ' The header's index is kept so its child count can be written
                                    ' back once the loop has added every book row after it.
                                    Dim row As Integer = DVListTree.RowCount - 1
                                    Dim i As Integer = 0
                                    If mList <> "" Then
                                        ' Each ▓-separated record holds |-separated fields: 0 is
                                        ' the name, 1 the author, 2 the recommend count, 3 the
                                        ' latest chapter, 5 the category and 6 the update time.
                                        ' Blank pieces, such as the one after a trailing ▓, are
                                        ' skipped and not counted.
                                        For Each mCount As String In mList.Split("▓"c)
                                            If mCount.Trim <> "" Then
                                                Dim mCount2() As String = mCount.Split("|"c)
                                                Dim mText As String = ""
                                                mText = mText & "作者:" & mCount2(1) & vbCrLf
                                                mText = mText & "推荐数:" & mCount2(2) & vbCrLf
                                                mText = mText & "小说类别:" & mCount2(5) & vbCrLf
                                                mText = mText & "最新章节:" & mCount2(3) & vbCrLf
                                                mText = mText & "更新时间:" & mCount2(6) & vbCrLf
                                                ' The title cell is "N  name", with a 1-based rank
                                                ' and two spaces. The click handlers later strip the
                                                ' text up to the first space to get the name back.
                                                ' Column 6 stays "", which marks this as a book row
                                                ' and not a header.
                                                DVListTree.Rows.Add(ImageList1.Images(2), (i + 1).ToString & "  " & mCount2(0), mCount2(2), mCount2(3), mCount2(6), mCount2(1), "")
                                                ' Book rows start hidden and only show when their
                                                ' header is expanded.
                                                DVListTree.Rows(DVListTree.RowCount - 1).Visible = False

                                                If modBas.G_Main.MyCollect2.mDS Is Nothing = False Then

                                                    ' Single quotes are doubled for the DataTable.Select
                                                    ' filter. A name like O'Neil becomes
                                                    ' B_NAME='O''Neil', so a quote inside a name does
                                                    ' not end the string early.
                                                    If modBas.G_Main.MyCollect2.mDS.Tables(0).Select("B_NAME='" & mCount2(0).Replace("'", "''") & "'").Length > 0 Then
                                                        DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.ForeColor = Color.Blue
                                                    End If

                                                End If
                                                ' This check runs after the blue one, so a name
                                                ' found in both MyCollect1 and MyCollect2 ends up
                                                ' red.
                                                If modBas.G_Main.MyCollect1.mDS Is Nothing = False Then

                                                    If modBas.G_Main.MyCollect1.mDS.Tables(0).Select("B_NAME='" & mCount2(0).Replace("'", "''") & "'").Length > 0 Then
                                                        DVListTree.Rows(DVListTree.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                                                    End If

                                                End If
                                                i = i + 1
                                            End If
                                        Next
                                    End If


                                    ' Stores the number of book rows actually added. The click
                                    ' handlers treat a numeric column 6 as a header and show or
                                    ' hide exactly that many rows below it. Any exception above is
                                    ' caught by the inner Try, so a bad page still lets the chain
                                    ' move on.
                                    DVListTree.Rows(row).Cells(6).Value = i

                                Catch ex As Exception

                                End Try
                            End If

                            ' The page counter moves on even when this page was empty or failed to
                            ' parse, so one bad list does not stall the chain.
                            mIPage = mIPage + 1

                            ' Picks the address for the list just counted in. For lists 2 to 9 the
                            ' OrderId equals mIPage: after the first list mIPage becomes 2, case 1
                            ' matches, and OrderId=2 is requested. Cases 9 to 19 switch to one
                            ' channel per list. For case 20 nothing matches, so the last address
                            ' is fetched again and that result reaches Case Else above.
                            Select Case mIPage - 1
                                Case 0, 1, 2, 3, 4, 5, 6, 7, 8
                                    mSearchUrl = "http://www.qidian.com/Book/BookStore.aspx?ChannelId=-1&SubCategoryId=-1&PageIndex=1&OrderId=" & mIPage.ToString & "&P=All"
                                Case 9
                                    mSearchUrl = "http://all.qidian.com/book/bookStore.aspx?ChannelId=21&SubCategoryId=-1&Tag=all&Size=-1&Action=-1&OrderId=6&P=all&PageIndex=1&update=-1"
                                Case 10 '奇幻
                                    mSearchUrl = "http://all.qidian.com/book/bookStore.aspx?ChannelId=1&SubCategoryId=-1&Tag=all&Size=-1&Action=-1&OrderId=6&P=all&PageIndex=1&update=-1"
                                Case 11 '武侠
                                    mSearchUrl = "http://all.qidian.com/book/bookStore.aspx?ChannelId=2&SubCategoryId=-1&Tag=all&Size=-1&Action=-1&OrderId=6&P=all&PageIndex=1&update=-1"
                                Case 12 '仙侠
                                    mSearchUrl = "http://all.qidian.com/book/bookStore.aspx?ChannelId=22&SubCategoryId=-1&Tag=all&Size=-1&Action=-1&OrderId=6&P=all&PageIndex=1&update=-1"
                                Case 13 '都市
                                    mSearchUrl = "http://all.qidian.com/book/bookStore.aspx?ChannelId=4&SubCategoryId=-1&Tag=all&Size=-1&Action=-1&OrderId=6&P=all&PageIndex=1&update=-1"
                                Case 14 '历史
                                    mSearchUrl = "http://all.qidian.com/book/bookStore.aspx?ChannelId=5&SubCategoryId=-1&Tag=all&Size=-1&Action=-1&OrderId=6&P=all&PageIndex=1&update=-1"
                                Case 15 '军事
                                    mSearchUrl = "http://all.qidian.com/book/bookStore.aspx?ChannelId=6&SubCategoryId=-1&Tag=all&Size=-1&Action=-1&OrderId=6&P=all&PageIndex=1&update=-1"
                                Case 16 '游戏
                                    mSearchUrl = "http://all.qidian.com/book/bookStore.aspx?ChannelId=7&SubCategoryId=-1&Tag=all&Size=-1&Action=-1&OrderId=6&P=all&PageIndex=1&update=-1"
                                Case 17
                                    mSearchUrl = "http://all.qidian.com/book/bookStore.aspx?ChannelId=8&SubCategoryId=-1&Tag=&Size=&Action=&OrderId=&P=&PageIndex=1&update="
                                Case 18 '科幻
                                    mSearchUrl = "http://all.qidian.com/book/bookStore.aspx?ChannelId=9&SubCategoryId=-1&Tag=all&Size=-1&Action=-1&OrderId=6&P=all&PageIndex=1&update=-1"
                                Case 19 '灵异
                                    mSearchUrl = "http://all.qidian.com/book/bookStore.aspx?ChannelId=10&SubCategoryId=-1&Tag=all&Size=-1&Action=-1&OrderId=6&P=all&PageIndex=1&update=-1"

                            End Select

                            ' Keeps the next completion in the ranking-list branch.
                            mType = ""
                            ' The worker is still marked busy inside its own completed event, so
                            ' this call may only request cancellation. In that case the cancelled
                            ' completion that follows calls startRunBGSearch again to begin the
                            ' new download.
                            startRunBGSearch()


                        ' getBookImage returns candidate image addresses joined by ▓. The first
                        ' one that UrlCheckTrue reports as "1" is stored for the current row.
                        Case "image"
                            If e.Result.ToString <> "" Then
                                Dim mBookGet As New VIPSearch.BookGet
                                mList = mBookGet.getBookImage(e.Result.ToString)
                                If mList <> "" Then
                                    Dim mList2() As String = mList.Split("▓"c)
                                    Dim mOK As String = ""
                                    Dim i As Integer = 0
                                    ' Tries at most seven candidates, indexes 0 to 6, or fewer if
                                    ' the list is shorter. It stops at the first one that answers
                                    ' "1".
                                    While (mOK <> "1")
                                        Dim Mcheck As New UrlCheckTrue
                                        Mcheck.mOK = ""
                                        Mcheck.mUrl = mList2(i)
                                        Mcheck.startRunBGSearch()
                                        Dim k As Integer = 0
                                        ' Polls every 10 ms for up to 61 rounds, roughly 0.6
                                        ' seconds plus the time spent in DoEvents, then moves on
                                        ' with whatever mOK holds. DoEvents lets pending window
                                        ' messages run while this handler waits on the UI thread.
                                        While (Mcheck.mOK = "")
                                            Application.DoEvents()
                                            Threading.Thread.Sleep(10)
                                            k = k + 1
                                            If k > 60 Then
                                                Exit While
                                            End If
                                        End While

                                        mOK = Mcheck.mOK
                                        i = i + 1
                                        ' i has already been advanced, so a success at candidate 0
                                        ' leaves i = 1. That is why the chosen address is read
                                        ' back as mList2(i - 1).
                                        If i > mList2.Length - 1 Or i > 6 Then
                                            Exit While
                                        End If
                                    End While
                                    ' If no candidate answered "1", the row's image cell is
                                    ' cleared.
                                    If mOK <> "1" Then
                                        mList = ""
                                    Else
                                        mList = mList2(i - 1)
                                    End If
                                End If

                                ' The chosen address goes into column 4 of the current row,
                                ' replacing what the list parser put there.
                                DVListTree.Rows(mIRows).Cells(4).Value = mList

                                mIRows = mIRows + 1
                                If mIRows = 18 Then
                                End If
                                ' The image chain goes on while rows remain. An empty page returns
                                ' before this point without advancing mIRows, which ends the
                                ' chain.
                                If mIRows <= DVListTree.RowCount - 1 Then
                                    Dim mStr As String = DVListTree.Rows(mIRows).Cells(1).Value.ToString
                                    ' Drops the "N  " rank prefix so that only the book name is
                                    ' searched. Header rows contain no leading rank, so their text
                                    ' after the first space is used as it stands.
                                    If mStr.IndexOf(" ") > 0 Then
                                        mStr = Microsoft.VisualBasic.Right(mStr, mStr.Length - mStr.IndexOf(" ") - 1)
                                    End If
                                    ' The name plus " 小说" is URL-encoded into the image search
                                    ' query, and this download's result comes back to the "image"
                                    ' branch.
                                    mSearchUrl = ("http://images.google.cn/images?gbv=2&hl=zh-CN&newwindow=1&sa=1&q=" & modFunction.getURLEncode(mStr & " 小说")) & "&aq=f&oq="
                                    startRunBGSearch()

                                End If

                            End If
                    End Select
                End If

            End If
        Catch ex As Exception
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted QiDian")
        End Try

    End Sub
    ''' <summary>
    ''' Attaches the worker handlers before any download can be started from this form.
    ''' </summary>
    Private Sub BookSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        iniBackGroundSearch()
    End Sub

    ''' <summary>
    ''' Column 0 (the icon) only toggles groups. Column 1 (the title) toggles a header, and on a
    ''' book row it starts a search for the book's name.
    ''' </summary>
    Private Sub DVList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVListTree.CellContentClick
        Try
            Select Case e.ColumnIndex
                Case 0
                    ' Headers hold their child count here and book rows hold "", so IsNumeric
                    ' tells the two kinds of row apart.
                    Dim mstr As String = DVListTree.Rows(e.RowIndex).Cells(6).Value.ToString

                    If IsNumeric(mstr) Then
                        ' A Tag of Nothing means the group is collapsed. Setting it to "" marks it
                        ' as expanded, and the icon switches to image 1.
                        If DVListTree.Rows(e.RowIndex).Cells(0).Tag Is Nothing Then
                            DVListTree.Rows(e.RowIndex).Cells(0).Tag = ""
                            DVListTree.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(1)
                            ' Shows the count rows right after the header. This relies on the list
                            ' parser having added them directly below it. A count of 0 runs no
                            ' steps.
                            For i As Integer = e.RowIndex + 1 To e.RowIndex + CInt(mstr)
                                DVListTree.Rows(i).Visible = True
                            Next

                        Else
                            DVListTree.Rows(e.RowIndex).Cells(0).Tag = Nothing
                            DVListTree.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(0)
                            For i As Integer = e.RowIndex + 1 To e.RowIndex + CInt(mstr)
                                DVListTree.Rows(i).Visible = False
                            Next
                        End If
                    End If
                Case 1
                    Dim mstr2 As String = DVListTree.Rows(e.RowIndex).Cells(6).Value.ToString
                    If IsNumeric(mstr2) Then
                        If DVListTree.Rows(e.RowIndex).Cells(0).Tag Is Nothing Then
                            DVListTree.Rows(e.RowIndex).Cells(0).Tag = ""
                            DVListTree.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(1)
                            For i As Integer = e.RowIndex + 1 To e.RowIndex + CInt(mstr2)
                                DVListTree.Rows(i).Visible = True
                            Next

                        Else
                            DVListTree.Rows(e.RowIndex).Cells(0).Tag = Nothing
                            DVListTree.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(0)
                            For i As Integer = e.RowIndex + 1 To e.RowIndex + CInt(mstr2)
                                DVListTree.Rows(i).Visible = False
                            Next
                        End If
                    Else
                        ' Takes the book name from the "N  name" title. For "3  Book" IndexOf(" ")
                        ' is 1, Right keeps 7 - 1 - 1 = 5 characters, " Book", and Trim gives
                        ' "Book". The search form's button handler is then called as if the button
                        ' had been clicked.
                        Dim mstr As String = ""
                        mstr = DVListTree.Rows(e.RowIndex).Cells(1).Value.ToString
                        mFrmStart.BookSearch1.TextBoxKey.Text = Microsoft.VisualBasic.Right(mstr, mstr.Length - (mstr.IndexOf(" ")) - 1).Trim
                        mFrmStart.BookSearch1.Button1_Click(Nothing, Nothing)
                    End If

            End Select
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick QiDian")
        End Try
    End Sub
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PictureBox2.Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds every list from the first. If a download is still running, startRunBGSearch only
    ''' cancels it, and that download's completion discards its result and restarts from the reset mIPage.
    ''' </summary>
    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        ' Clearing first keeps the rebuilt lists from being added after the old ones. The header
        ' flow then starts again from label case 0.
        DVListTree.Rows.Clear()
        mIPage = 1
        mSearchUrl = "http://www.qidian.com/Book/BookStore.aspx?ChannelId=-1&SubCategoryId=-1&PageIndex=1&OrderId=" & mIPage.ToString & "&P=All"
        startRunBGSearch()
    End Sub


    ''' <summary>
    ''' Does the same toggle or search as a click on the title, but for a double click on any cell
    ''' other than the icon and title, whose clicks are already handled by CellContentClick.
    ''' </summary>
    Private Sub DVList_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DVListTree.CellMouseDoubleClick

        Try
            ' Icon and title cells are skipped because CellContentClick already toggles on each of
            ' their clicks. Toggling here as well would flip the group a third time on a double
            ' click.
            If e.ColumnIndex = 0 Or e.ColumnIndex = 1 Then Exit Sub
            Dim mstr2 As String = DVListTree.Rows(e.RowIndex).Cells(6).Value.ToString
            If IsNumeric(mstr2) Then
                If DVListTree.Rows(e.RowIndex).Cells(0).Tag Is Nothing Then
                    DVListTree.Rows(e.RowIndex).Cells(0).Tag = ""
                    DVListTree.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(1)
                    For i As Integer = e.RowIndex + 1 To e.RowIndex + CInt(mstr2)
                        DVListTree.Rows(i).Visible = True
                    Next

                Else
                    DVListTree.Rows(e.RowIndex).Cells(0).Tag = Nothing
                    DVListTree.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(0)
                    For i As Integer = e.RowIndex + 1 To e.RowIndex + CInt(mstr2)
                        DVListTree.Rows(i).Visible = False
                    Next
                End If
            Else
                ' Same name extraction as a title click, so a double click on any data cell of a
                ' book row starts the same search.
                Dim mstr As String = ""
                mstr = DVListTree.Rows(e.RowIndex).Cells(1).Value.ToString
                mFrmStart.BookSearch1.TextBoxKey.Text = Microsoft.VisualBasic.Right(mstr, mstr.Length - (mstr.IndexOf(" ")) - 1).Trim
                mFrmStart.BookSearch1.Button1_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub
End Class
