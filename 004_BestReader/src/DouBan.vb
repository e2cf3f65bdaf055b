''' <summary>
''' A search-results form: a BackgroundWorker downloads the page at mSearchUrl as UTF-8, and when
''' the download ends the completed handler parses the HTML into rows of DVList. getList and
''' getResult pass records as plain text, with ▓ between records and ◆ between fields, and the
''' completed handler splits that text back apart. The Load handler runs iniBackGroundSearch, and
''' startRunBGSearch does nothing useful before then, because the worker's DoWork and
''' RunWorkerCompleted handlers are attached there. Clicking a name cell or double-clicking the grid
''' opens a reviews form for the selected row inside G_Main.DockPanel.
''' </summary>
Public Class DouBan
    Dim m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    Public mSearchUrl As String = ""
    Dim mSearchLink As String = ""
    Dim mIPage As Integer = 1
    Dim mIRows As Integer = 1
    Dim mRow As Integer = 0
    '初始化后台进程
    Private Sub iniBackGroundSearch()
        ' Cancellation support is required by startRunBGSearch, because CancelAsync throws when
        ' WorkerSupportsCancellation is False.
        Me.m_AsyncWorkerSearch.WorkerReportsProgress = True
        Me.m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler Me.m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf Me.bwAsyncSearch_RunWorkerCompleted
        AddHandler Me.m_AsyncWorkerSearch.DoWork, AddressOf Me.bwAsyncSearch_DoWork
    End Sub
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim BGWorker As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            ' Errors are caught here, so the completed handler gets no e.Error and e.Result is set
            ' to "".
            e.Result = modWeb.GetSourceUtf8(mSearchUrl)
            ' Cancellation is checked only after the download returns, so a pending cancel never
            ' interrupts the fetch. It only marks the run as cancelled, which makes the completed
            ' handler drop this page and start a fresh run.
            If BGWorker.CancellationPending Then e.Cancel = True
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork BaiduBook")
            e.Result = ""
        End Try
    End Sub
    Public Sub startRunBGSearch()
        Try
            ' While a fetch is running, a call requests cancellation and the fetch restarts when it ends. Set
            ' mSearchUrl before calling, because DoWork reads it on the worker thread.
            If Me.m_AsyncWorkerSearch.IsBusy Then
                Me.m_AsyncWorkerSearch.CancelAsync()
            Else
                Me.m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub

    Private Sub setDVWidth()
        ' Only the header of column 1, the rating column filled by the completed handler, is
        ' centred.
        With Me.DVList
            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
    End Sub
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If Not e.Error Is Nothing Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then
                ' A new run reads mSearchUrl again, so a cancel-and-restart from startRunBGSearch
                ' fetches the newest URL rather than the old one.
                Me.m_AsyncWorkerSearch.RunWorkerAsync()

            Else
                Dim strNovels As String = ""
                ' PictureBox2 is hidden whenever a run ends without error or cancellation, even
                ' when nothing was found.
                If Me.PictureBox2.Visible Then Me.PictureBox2.Visible = False
                ' An empty result means DoWork failed, so parsing is skipped but the header count
                ' below is still refreshed.
                If e.Result.ToString <> "" Then '正式取得到结果后，开始查找
                    strNovels = getList(e.Result.ToString)
                    If strNovels <> "" Then
                        Dim intNum As Integer = 1
                        Dim strOneLine As String = ""
                        Try
                            For Each strOneLine In strNovels.Split("▓"c)
                                ' Each record splits into field 0 the title, fields 1 and 3 the
                                ' tooltip text, field 2 the score and field 4 the link. A record
                                ' with fewer than five fields throws on indexing and is skipped by
                                ' the empty Catch, including the empty piece after the trailing ▓.
                                Try
                                    Dim strList() As String = strOneLine.Split("◆"c)
                                    Dim intRating As Integer = 0
                                    If IsNumeric(strList(2)) Then
                                        ' For example, "7.3" rounds to 7 and halves to 3.5, and
                                        ' CInt's banker's rounding gives 4. "9.0" gives 4.5, which
                                        ' CInt rounds to 4.
                                        intRating = CInt(Math.Round(CSng(strList(2)), 0) / 2)
                                    Else
                                        intRating = 0
                                    End If
                                    ' Rows are appended to whatever DVList already holds. Column 2
                                    ' is filled with an empty string, and column 3 holds the link
                                    ' that DVList_DoubleClick reads.
                                    DVList.Rows.Add(strList(0).Trim, intRating, "", strList(4)) '添加内容
                                    DVList.Rows(DVList.RowCount - 1).Cells(3).Tag = strList(3)
                                    DVList.Rows(DVList.RowCount - 1).Cells(1).ToolTipText = strList(3) & vbCrLf & "          " & strList(1)
                                Catch ex As Exception
                                End Try
                            Next
                        Catch ex As Exception

                        End Try
                    End If
                End If
                ' The count is the grid's total row count, not the number of rows added by this
                ' run.
                Me.DVList.Columns(0).HeaderText = "资源名 ( " + Me.DVList.RowCount.ToString + " )"

            End If
        Catch ex As Exception
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted BaiduBook")
        End Try
    End Sub
    Public Function getList(ByVal Content As String) As String
        Dim strResut As String = ""
        ' Line breaks are removed because the lazy ".*?" patterns here and in getResult do not
        ' cross them without Singleline, so a cell spread over several lines would not match.
        Content = Content.Replace(vbCr, "")
        Content = Content.Replace(vbLf, "")
        Try
            Dim pat As String = ""
            Dim rgType As System.Text.RegularExpressions.MatchCollection = Nothing
            Dim count As Integer = 0
            Dim num As Integer = 0
            Dim strOneLine As String
            Dim strResult As String
            If Content <> "" Then
                pat = "<td valign=""top"">.*?</td>"
                rgType = New System.Text.RegularExpressions.Regex(pat, System.Text.RegularExpressions.RegexOptions.IgnoreCase).Matches(Content)
                For count = 0 To rgType.Count - 1
                    strOneLine = rgType(count).Value
                    strResult = getResult(strOneLine)
                    If strResult.Trim <> "" Then
                        ' The text between href=" and " onclick= in the same cell becomes the
                        ' fifth field of the record. Cells whose getResult is blank add nothing.
                        strResut &= strResult & getMidString(strOneLine, "href=""", """ onclick=") & "▓"
                    End If
                Next
            End If
        Catch ex As Exception
            ' When an exception occurs, the records gathered before it are still returned.
            MsgBox("getBaiduList" & ex.Message)
        End Try
        Return strResut
    End Function
    Public Function getResult(ByVal Content As String) As String
        Dim strResut As String = ""
        Try
            Dim pat As String = ""
            Dim rgType As System.Text.RegularExpressions.MatchCollection = Nothing
            Dim count As Integer = 0
            Dim num As Integer = 0
            If Content <> "" Then
                ' Each match runs from a ">" to the next "</", so it catches element text and also
                ' the gaps between elements. This is why the field indices below skip numbers.
                pat = ">.*?</".ToLower
                rgType = New System.Text.RegularExpressions.Regex(pat, System.Text.RegularExpressions.RegexOptions.IgnoreCase).Matches(Content)
                ' A cell with 10 matches takes pieces 0, 1, 4, 6 and 7, and any other count takes
                ' 0, 1, 3, 5 and 6. Pieces 0 and 1 are joined with no separator to form the title.
                ' With fewer than 7 matches the indexing throws, and the method returns "", so
                ' getList drops that cell.
                If rgType.Count = 10 Then
                    strResut = getNoHtmlText(rgType(0).Value).Replace("</", "").Replace(">", "") & getNoHtmlText(rgType(1).Value).Replace("</", "").Replace(">", "") & "◆" & getNoHtmlText(rgType(4).Value).Replace("</", "").Replace(">", "") & "◆" & getNoHtmlText(rgType(6).Value).Replace("</", "").Replace(">", "") & "◆" & getNoHtmlText(rgType(7).Value).Replace("</", "").Replace(">", "") & "◆"
                ElseIf rgType.Count = 9 Then
                    strResut = getNoHtmlText(rgType(0).Value).Replace("</", "").Replace(">", "") & getNoHtmlText(rgType(1).Value).Replace("</", "").Replace(">", "") & "◆" & getNoHtmlText(rgType(3).Value).Replace("</", "").Replace(">", "") & "◆" & getNoHtmlText(rgType(5).Value).Replace("</", "").Replace(">", "") & "◆" & getNoHtmlText(rgType(6).Value).Replace("</", "").Replace(">", "") & "◆"
                Else
                    strResut = getNoHtmlText(rgType(0).Value).Replace("</", "").Replace(">", "") & getNoHtmlText(rgType(1).Value).Replace("</", "").Replace(">", "") & "◆" & getNoHtmlText(rgType(3).Value).Replace("</", "").Replace(">", "") & "◆" & getNoHtmlText(rgType(5).Value).Replace("</", "").Replace(">", "") & "◆" & getNoHtmlText(rgType(6).Value).Replace("</", "").Replace(">", "") & "◆"
                End If
            End If
        Catch ex As Exception
            ShowStandardError(ex, "getSOSOResult" & ex.Message)
        End Try
        Return strResut
    End Function
    Private Sub BookSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The handlers must be attached before any search starts.
        iniBackGroundSearch()
        setDVWidth()
    End Sub

    Private Sub DVList_CellContentClick1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
            If e.ColumnIndex = 0 Then
                ' Nothing is passed because the double-click handler uses only DVList.CurrentCell.
                DVList_DoubleClick(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub DVList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DVList.DoubleClick '双击事件
        Try
            ' When no cell is current, this line throws, and the error is reported by the Catch
            ' below.
            Dim strName As String = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(0).Value.ToString
            ' A new form is built and shown only when G_Main.boo_ShowFormTure returns False for
            ' this title.
            If Not G_Main.boo_ShowFormTure(strName & " 书评", Nothing) Then
                Dim NovelConetnt As New frmNovelConetnt
                ' "reviews" is appended directly to the stored link, with no separator.
                NovelConetnt.URL = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(3).Value.ToString & "reviews"
                NovelConetnt.BOOKID = ""
                NovelConetnt.Title = strName & " 书评"
                NovelConetnt.TabText = strName & " 书评"
                NovelConetnt.Text = strName & " 书评"
                NovelConetnt.Tag = NovelConetnt.URL
                ' Column 2 was filled with an empty string when the row was added, so NewChap
                ' receives that value.
                NovelConetnt.NewChap = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(2).Value.ToString
                NovelConetnt.NewTime = ""
                NovelConetnt.Author = ""
                NovelConetnt.Type = "书评"
                NovelConetnt.BigType = "书评"
                NovelConetnt.Show(G_Main.DockPanel)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick frmNovelSearch")
        End Try
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' PictureBox2 can also be hidden by clicking it, before any search completes.
        Me.PictureBox2.Visible = False
    End Sub
End Class
