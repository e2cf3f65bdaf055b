' Loads seven ranking lists from a Sohu web page one after another and shows them in DVList as
' collapsible groups. A single BackgroundWorker fetches the HTML for mSearchUrl. Its completion
' handler parses the page with getList and getValue, adds a header row plus hidden book rows, then
' advances mType and starts the next fetch until all seven lists are in. Each header stores its
' book count in cell 6, which the click handlers read to show or hide the rows that follow it.
' Clicking a book row passes its cleaned title to the search on mFrmStart.
Imports System.Text.RegularExpressions

Public Class Sohu
    ''' <summary>
    ''' One worker serves every fetch, so lists load strictly one at a time, and mSearchUrl must
    ''' hold the next list's address before each start.
    ''' </summary>
    Dim m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    Private mIPage As Integer = 1
    ' Field initializers run in declaration order, so mType is declared first and the first
    ' request asks for ctp=1, the list the first header names.
    Public mType As Integer = 1
    ''' <summary>
    ''' Built once from mIPage and mType at construction; changing either field later has no effect
    ''' until the string is rebuilt, as the completion handler and the refresh menu do. Each request
    ''' asks for up to 80 entries.
    ''' </summary>
    Public mSearchUrl As String = "http://lz.book.sohu.com/lz_top.php?ptp=0&stp=0&page=" & mIPage.ToString & "&pagesize=80&px=0&ctp=" & mType.ToString
    Private mSearchLink As String = ""
    Private mIRows As Integer = 0
    Private mRow As Integer = 0
    Private mTime As Integer = 0
    Public mFrmStart As frmStartNew = Nothing

    ''' <summary>
    ''' Called once from Load. The worker has no DoWork or completion handlers until then, so
    ''' startRunBGSearch must not run earlier; running this twice would attach each handler twice.
    ''' </summary>
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True

        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and hands the raw HTML back through e.Result; parsing and all
    ''' DVList changes wait for the completion handler on the UI thread.
    ''' </summary>
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim worker As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            e.Result = modWeb.GetSourceHtml(mSearchUrl)
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub

    ''' <summary>
    ''' Starts a fetch of mSearchUrl only when the worker is idle; if it is busy the call requests
    ''' cancellation and starts nothing. Inside the completion handler IsBusy is already false,
    ''' which lets that handler chain the next list through this method.
    ''' </summary>
    Public Sub startRunBGSearch()
        Try
            If m_AsyncWorkerSearch.IsBusy Then
                '' 取消现有的异步调用
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub
    ''' <summary>
    ''' Sets column widths from DVList's current width: column 0 is fixed at 30, columns 1–3 each
    ''' get width/3.5 and columns 4–5 width/6, so a 700-pixel grid gives 200, 200, 200, 117 and 117.
    ''' </summary>
    Private Sub setDVWidth()

        With DVList

            .Columns.Item(0).Width = 30
            .Columns.Item(1).Width = CInt(.Width / 3.5)
            .Columns.Item(2).Width = CInt(.Width / 3.5)
            .Columns.Item(3).Width = CInt(.Width / 3.5)
            .Columns.Item(4).Width = CInt(.Width / 6)
            .Columns.Item(5).Width = CInt(.Width / 6)
            .Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
    End Sub
    ''' <summary>
    ''' Processes one list and then triggers the next, so each completion drives the following fetch
    ''' until mType passes 7. An error result shows its message and ends the chain; a cancelled
    ''' result also ends it because no new fetch is started.
    ''' </summary>
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If (Not (e.Error) Is Nothing) Then
                MessageBox.Show(e.Error.Message)
            Else
                ' PictureBox2 is hidden on any completion without an error, cancelled or not.
                PictureBox2.Visible = False
                If e.Cancelled Then

                Else
                    Dim strList As String = ""
                    If e.Result.ToString() <> "" Then
                        Try
                            strList = getList(e.Result.ToString)
                            ' Every record from getList ends with ▓, so the piece count minus one
                            ' is the record count: two records split into three pieces and give 2,
                            ' and an empty list splits into one piece and gives 0.
                            Dim nums As Integer = strList.Split("▓").Length - 1
                            Dim strRows As String = nums.ToString
                            ' Header rows are added only for the first page; mType picks the
                            ' label, and only the first list sets column widths. Any other mType
                            ' ends processing and the chain.
                            If mIPage = 1 Then
                                Select Case mType
                                    Case 1
                                        Call setDVWidth()
                                        DVList.Rows.Add(ImageList1.Images(0), "搜狐按点击量 ( Top80 )", "", "", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)
                                    Case 2
                                        DVList.Rows.Add(ImageList1.Images(0), "推荐数 ( Top80  )", "", "", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)
                                    Case 3
                                        DVList.Rows.Add(ImageList1.Images(0), "收藏数 ( Top80 )", "", "", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)
                                    Case 4
                                        DVList.Rows.Add(ImageList1.Images(0), "评论数 ( Top80 )", "", "", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)
                                    Case 5
                                        DVList.Rows.Add(ImageList1.Images(0), "作品字数 ( Top80 )", "", "", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)
                                    Case 6
                                        DVList.Rows.Add(ImageList1.Images(0), "综合素质 ( Top80 )", "", "", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)
                                    Case 7
                                        DVList.Rows.Add(ImageList1.Images(0), "更新时间 ( Top80 )", "", "", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)
                                    Case Else
                                        Exit Sub
                                End Select
                            End If
                            ' On page 1 the last row is the header just added, so a list with no
                            ' records keeps its header hidden.
                            If strRows = "0" Then
                                DVList.Rows(DVList.RowCount - 1).Visible = False
                            End If
                            ' Remembers the header's index before book rows are appended so that
                            ' its cell 6 can receive the final count.
                            Dim iRowNum As Integer = DVList.RowCount - 1
                            Dim iNum As Integer = 0
                            If strList <> "" Then
                                For Each str As String In strList.Split("▓")
                                    If str.Trim() <> "" Then
                                        ' getValue ends a record with a trailing |, so splitting a
                                        ' normal record gives six pieces with an empty last one;
                                        ' pieces 0 to 4 fill the title, count and detail columns.
                                        Dim temArr() As String = str.Split("|")
                                        Dim strBookTag As String = ""
                                        strBookTag = ""
                                        strBookTag &= "作者:" & temArr(1) & vbNewLine
                                        strBookTag &= "推荐数:" & temArr(2) & vbCrLf
                                        strBookTag &= "小说类别:" & temArr(3) & vbNewLine
                                        strBookTag &= "最新章节:" & temArr(4) & vbCrLf
                                        strBookTag &= "更新时间:" & temArr(5) & vbNewLine
                                        ' Column 1 gets the 1-based rank, two spaces and the
                                        ' title; the click handlers strip that prefix by cutting
                                        ' at the first space. Book rows start hidden and leave
                                        ' cell 6 empty, which is how the handlers tell them from
                                        ' headers.
                                        DVList.Rows.Add(ImageList1.Images(2), (iNum + 1).ToString & "  " & temArr(0), temArr(2), temArr(4), temArr(3), temArr(1), "")
                                        DVList.Rows(DVList.RowCount - 1).Visible = False

                                        ' Titles found in MyCollect2 turn blue and those in
                                        ' MyCollect1 turn red; the second check runs last, so a
                                        ' title in both shows red. Single quotes are doubled so
                                        ' the title stays one literal inside the DataTable filter.
                                        If Not G_Main.MyCollect2.mDS Is Nothing Then
                                            If G_Main.MyCollect2.mDS.Tables(0).Select("B_NAME='" & temArr(0).Replace("'", "''") & "'").Length > 0 Then
                                                DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.ForeColor = Color.Blue
                                            End If
                                        End If
                                        If Not G_Main.MyCollect1.mDS Is Nothing Then
                                            If G_Main.MyCollect1.mDS.Tables(0).Select("B_NAME='" & temArr(0).Replace("'", "''") & "'").Length > 0 Then
                                                DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                                            End If
                                        End If

                                        iNum = iNum + 1
                                    End If
                                Next
                            End If
                            ' Stores how many book rows follow this header; the expand and
                            ' collapse code shows or hides exactly that many rows after it.
                            DVList.Rows(iRowNum).Cells(6).Value = iNum
                        Catch ex As Exception

                        End Try
                    End If
                    ' Moves to the next ranking type and rebuilds the URL, since mSearchUrl does
                    ' not update itself; after type 7 no further fetch starts.
                    mType = mType + 1
                    If mType > 7 Then Exit Sub
                    mSearchUrl = "http://lz.book.sohu.com/lz_top.php?ptp=0&stp=0&page=" & mIPage.ToString & "&pagesize=80&px=0&ctp=" & mType.ToString
                    startRunBGSearch()


                End If
            End If
        Catch ex As Exception
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted QiDian")
        End Try
    End Sub
    ''' <summary>
    ''' Lowercases the page and removes CR and LF so the non-greedy pattern can span what were
    ''' several lines; titles therefore come out lowercase. Each match runs from a centred 75-wide
    ''' cell to a closing cell, two tabs and the row end. The first match is skipped, and each
    ''' remaining one becomes a getValue record followed by ▓, with empty records dropped.
    ''' </summary>
    Public Function getList(ByVal Content As String) As String
        Dim strList As String = ""
        Content = Content.ToLower
        Content = Content.Replace(vbCr, "")
        Content = Content.Replace(vbLf, "")
        Try
            Dim strMatchRegex As String = ""
            Dim ms As MatchCollection
            Dim iIndex As Integer = 0
            Dim iCount As Integer = 0
            Content = Content.ToLower
            If Content <> "" Then
                strMatchRegex = "<td align=""center"" width=""75"">.*?</td>" & vbTab & vbTab & "</tr>"
                strMatchRegex = strMatchRegex.ToLower
                ms = System.Text.RegularExpressions.Regex.Matches(Content, strMatchRegex, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                iIndex = 1
                iCount = ms.Count - 1
                While iIndex <= iCount
                    Dim str As String = ms(iIndex).Value
                    str = getValue(str)
                    If str.Trim <> "" Then strList &= str & "▓"
                    iIndex = iIndex + 1
                End While
            End If
        Catch ex As Exception
            MsgBox("getQiDianList" & ex.Message)
        End Try
        Return strList
    End Function
    ''' <summary>
    ''' Collects every text run between a &gt; and the next &lt;, including empty runs between
    ''' adjacent tags, so positions count every gap between tags. With at least 23 runs it joins
    ''' runs 10, 19, 22, 5 and 15, brackets removed and trimmed, each followed by |; shorter rows
    ''' give an empty string, which getList drops.
    ''' </summary>
    Private Function getValue(ByVal Content As String)
        Dim strBook As String = ""
        Try
            If Content.Trim <> "" Then
                Dim strMatchRegex As String = ""
                Dim ms As MatchCollection
                Dim iIndex As Integer = 0
                Dim iCount As Integer = 0
                strMatchRegex = ">.*?<"
                ms = System.Text.RegularExpressions.Regex.Matches(Content, strMatchRegex, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                iIndex = 0
                iCount = ms.Count - 1
                If ms.Count > 22 Then
                    strBook = ms(10).Value.Replace(">", "").Replace("<", "").Trim & "|" & _
                            ms(19).Value.Replace(">", "").Replace("<", "").Trim & "|" & _
                            ms(22).Value.Replace(">", "").Replace("<", "").Trim & "|" & _
                            ms(5).Value.Replace(">", "").Replace("<", "").Trim & "|" & _
                            ms(15).Value.Replace(">", "").Replace("<", "").Trim & "|"
                Else
                    strBook = ""
                End If

            End If
        Catch ex As Exception

        End Try
        Return strBook
    End Function
    Private Sub BookSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iniBackGroundSearch()
    End Sub

    ''' <summary>
    ''' Clicks in the icon or title column of a header (numeric cell 6) toggle its group, with cell
    ''' 0's Tag as the flag and Nothing meaning collapsed. For a header at row 0 with count 80, rows
    ''' 1 to 80 are shown or hidden.
    ''' </summary>
    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
            Select Case e.ColumnIndex
                Case 0
                    Dim strTmep As String = DVList.Rows(e.RowIndex).Cells(6).Value.ToString
                    If IsNumeric(strTmep) Then
                        If DVList.Rows(e.RowIndex).Cells(0).Tag Is Nothing Then
                            DVList.Rows(e.RowIndex).Cells(0).Tag = ""
                            DVList.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(1)
                            Dim ITab As Integer = 0
                            For ITab = (e.RowIndex + 1) To e.RowIndex + CInt(strTmep)
                                DVList.Rows(ITab).Visible = True
                            Next
                        Else
                            DVList.Rows(e.RowIndex).Cells(0).Tag = Nothing
                            DVList.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(0)
                            Dim ITab As Integer = 0
                            For ITab = (e.RowIndex + 1) To e.RowIndex + CInt(strTmep)
                                DVList.Rows(ITab).Visible = False
                            Next
                        End If

                    End If
                Case 1
                    Dim strTmep As String = DVList.Rows(e.RowIndex).Cells(6).Value.ToString
                    If IsNumeric(strTmep) Then
                        If DVList.Rows(e.RowIndex).Cells(0).Tag Is Nothing Then
                            DVList.Rows(e.RowIndex).Cells(0).Tag = ""
                            DVList.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(1)
                            Dim ITab As Integer = 0
                            For ITab = (e.RowIndex + 1) To e.RowIndex + CInt(strTmep)
                                DVList.Rows(ITab).Visible = True
                            Next
                        Else
                            DVList.Rows(e.RowIndex).Cells(0).Tag = Nothing
                            DVList.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(0)
                            Dim ITab As Integer = 0
                            For ITab = (e.RowIndex + 1) To e.RowIndex + CInt(strTmep)
                                DVList.Rows(ITab).Visible = False
                            Next
                        End If
                    Else
                        ' For a book row, full-width brackets become ( and the title is cut at the
                        ' first full-width colon and first bracket, then the rank prefix is
                        ' removed: 12  abc (x) becomes 12  abc and then abc. With no space,
                        ' IndexOf gives -1 and the whole text is kept. mFrmStart must be set
                        ' before this runs.
                        Dim strBookName As String = ""
                        strBookName = DVList.Rows(e.RowIndex).Cells(1).Value.ToString
                        If strBookName.IndexOf("：") > -1 Then strBookName = Microsoft.VisualBasic.Left(strBookName, strBookName.IndexOf("：")).Trim
                        strBookName = strBookName.Replace("（", "(")
                        If strBookName.IndexOf("(") > -1 Then strBookName = Microsoft.VisualBasic.Left(strBookName, strBookName.IndexOf("(")).Trim
                        mFrmStart.BookSearch1.TextBoxKey.Text = Microsoft.VisualBasic.Right(strBookName, strBookName.Length - strBookName.IndexOf(" ") - 1).Trim
                        mFrmStart.BookSearch1.Button1_Click(Nothing, Nothing)

                    End If

            End Select
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick QiDian")
        End Try
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PictureBox2.Visible = False
    End Sub

    ''' <summary>
    ''' Clears the grid and restarts from the first page and first type. If a fetch is still
    ''' running, startRunBGSearch only requests cancellation, so no new fetch starts from this
    ''' click.
    ''' </summary>
    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        DVList.Rows.Clear()
        mIPage = 1
        mType = 1
        mSearchUrl = "http://lz.book.sohu.com/lz_top.php?ptp=0&stp=0&page=" & mIPage.ToString & "&pagesize=80&px=0&ctp=" & mType.ToString
        startRunBGSearch()

    End Sub

    ''' <summary>
    ''' Same group toggle as a header click; for a book row only the rank prefix is removed, without
    ''' the colon and bracket trimming of the single-click path.
    ''' </summary>
    Private Sub DVList_CellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DVList.CellMouseDoubleClick
        Try
            Dim strTmep As String = DVList.Rows(e.RowIndex).Cells(6).Value.ToString
            If IsNumeric(strTmep) Then
                If DVList.Rows(e.RowIndex).Cells(0).Tag Is Nothing Then
                    DVList.Rows(e.RowIndex).Cells(0).Tag = ""
                    DVList.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(1)
                    Dim ITab As Integer = 0
                    For ITab = (e.RowIndex + 1) To e.RowIndex + CInt(strTmep)
                        DVList.Rows(ITab).Visible = True
                    Next
                Else
                    DVList.Rows(e.RowIndex).Cells(0).Tag = Nothing
                    DVList.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(0)
                    Dim ITab As Integer = 0
                    For ITab = (e.RowIndex + 1) To e.RowIndex + CInt(strTmep)
                        DVList.Rows(ITab).Visible = False
                    Next
                End If
            Else
                Dim strBookName As String = ""
                strBookName = DVList.Rows(e.RowIndex).Cells(1).Value.ToString()
                mFrmStart.BookSearch1.TextBoxKey.Text = Microsoft.VisualBasic.Right(strBookName, strBookName.Length - strBookName.IndexOf(" ") - 1).Trim
                mFrmStart.BookSearch1.Button1_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub

    ''' <summary>
    ''' Reapplies setDVWidth so the proportional widths follow DVList's current width.
    ''' </summary>
    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call setDVWidth()
    End Sub
End Class
