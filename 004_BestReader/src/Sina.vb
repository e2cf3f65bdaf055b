' Loads thirteen category ranking lists of book titles, one after another, into the DVList grid,
' and turns a clicked title into a search on another form. A BackgroundWorker downloads the page
' at mSearchUrl. Its completion handler pulls the titles out with getList, adds a shaded header
' row for the category in mType, then adds rows of four rank-numbered titles. It then advances
' mType, points mSearchUrl at the next category and starts the worker again, so the chain runs
' until mType passes 13. iniBackGroundSearch wires the worker and must run before any fetch; the
' Load handler calls it.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Public Class Sina
    ''' <summary>
    ''' One worker is reused for every category. Its options and handlers are attached once in
    ''' iniBackGroundSearch, so calling that method twice would register each handler twice.
    ''' </summary>
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Page number. It is only ever set to 1 here, and the category header row is added only while
    ''' it is 1.
    ''' </summary>
    Private mIPage As Integer = 1
    ''' <summary>
    ''' URL of the category to fetch. The completion handler replaces it with the next category's
    ''' URL before restarting the worker; this starting value is category 1's.
    ''' </summary>
    Public mSearchUrl As String = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&s=list&order=rc&dpc=1")
    Private mSearchLink As String = ""
    Private mIRows As Integer = 0
    ''' <summary>
    ''' Running rank number. Each title cell is prefixed with mRow plus its position in the row, and
    ''' mRow grows by the number of filled cells, so numbering carries on from one category into the
    ''' next.
    ''' </summary>
    Private mRow As Integer = 0
    ''' <summary>
    ''' Holds 1 to 13. It picks the header text for the page just loaded and, after it is
    ''' incremented, the next URL; any other value ends the chain.
    ''' </summary>
    Public mType As Integer = 1 '//搜索类别
    Private mTime As Integer = 0

    ''' <summary>
    ''' Form whose BookSearch1 receives the clicked title. If it is not set when a cell is clicked,
    ''' the click handlers report an error.
    ''' </summary>
    Public mFrmStart As frmStartNew = Nothing

    ''' <summary>
    ''' Must run exactly once before startRunBGSearch, so that the completion handler can chain the
    ''' categories.
    ''' </summary>
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so it touches no controls. The downloaded HTML becomes e.Result for
    ''' the completion handler.
    ''' </summary>
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim bwAsync As BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)

            e.Result = GetSourceHtml(mSearchUrl)
            ' Cancellation is checked only after the download has finished, so a cancel request
            ' never interrupts GetSourceHtml. It only makes the completion handler skip this
            ' result.
            If bwAsync.CancellationPending Then e.Cancel = True
        Catch ex As Exception
            ' If the fetch throws, the error is reported here and e.Result is left as Nothing.
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub

    ''' <summary>
    ''' Starts a fetch of mSearchUrl when the worker is idle; when busy it calls CancelAsync, and
    ''' the cancelled fetch's completion starts mSearchUrl.
    ''' </summary>
    Sub startRunBGSearch()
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
    ''' Runs on the UI thread, which is why it can fill DVList directly.
    ''' </summary>
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
            Else
                PictureBox2.Visible = False
                ' A cancelled run adds nothing and starts a fresh fetch of the current mSearchUrl.
                If e.Cancelled = True Then
                    startRunBGSearch()
                Else
                    Dim Content As String = ""
                    Dim Totalpages As Integer
                    Dim IPage As String
                    ' An empty page skips parsing but still moves on to the next category below.
                    If e.Result.ToString <> "" Then
                        Try
                            Content = getList(e.Result.ToString)
                            ' Every title ends with ▓, so the split has one more piece than there
                            ' are titles. For example, "A▓B▓C▓D▓E▓" gives six pieces, so
                            ' Totalpages is 5.
                            Totalpages = (Content.Split("▓"c)).Length - 1
                            IPage = Totalpages.ToString()

                            If mIPage = 1 Then

                                ' Header text per category. A value outside 1 to 13 leaves the
                                ' handler without advancing, which ends the chain.
                                Select Case mType
                                    Case 1
                                        DVList.Rows.Add("新浪书库大全热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)
                                    Case 2
                                        DVList.Rows.Add("都市情感热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)

                                    Case 3
                                        DVList.Rows.Add("官场商战热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)

                                    Case 4
                                        DVList.Rows.Add("军事历史热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)

                                    Case 5
                                        DVList.Rows.Add("悬疑奇幻热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)

                                    Case 6
                                        DVList.Rows.Add("纯爱言情热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)

                                    Case 7
                                        DVList.Rows.Add("菁菁校园热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)

                                    Case 8
                                        DVList.Rows.Add("人物热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)

                                    Case 9
                                        DVList.Rows.Add("历史热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)

                                    Case 10
                                        DVList.Rows.Add("金融投资热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)

                                    Case 11
                                        DVList.Rows.Add("时尚热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)

                                    Case 12
                                        DVList.Rows.Add("经济管理热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)

                                    Case 13
                                        DVList.Rows.Add("励志成功热门排行", "", "", "")
                                        DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.FromArgb(236, 246, 255)

                                    Case Else
                                        Exit Sub
                                End Select

                            End If

                            ' When the page held no titles, the header row just added is hidden.
                            If IPage = "0" Then
                                DVList.Rows(DVList.RowCount - 1).Visible = False
                            End If

                            ' Remembers the header row so that the number of title rows can be
                            ' written into its column 6 at the end.
                            Dim iRowindex As Integer = DVList.RowCount - 1
                            Dim i As Integer = 0
                            If Content <> "" Then
                                ' The padding makes the last partial group reach a fourth piece so
                                ' that it gets written. For example, "A▓B▓C▓D▓E▓▓▓" splits into A,
                                ' B, C, D, E and three empties, giving rows A–D and E,"","","".
                                ' Four titles leave only three trailing empties, so no blank row
                                ' is added.
                                Content += "▓▓"
                                Dim iImod As Integer = 1
                                Dim ShangJinXiaoshuo, Sheke, XuanhuanMoshi As String
                                Dim SSearchNames As String
                                SSearchNames = ""
                                For Each SSearchName As String In Content.Split("▓"c)
                                    ' The first three pieces of a group are collected; the fourth
                                    ' completes the group and writes one grid row.
                                    If iImod < 4 Then
                                        SSearchNames = SSearchNames + SSearchName + "▓"
                                        iImod += 1
                                    Else


                                        SSearchNames = SSearchNames + SSearchName + "▓"
                                        iImod += 1

                                        ShangJinXiaoshuo = ""
                                        Sheke = ""
                                        XuanhuanMoshi = ""


                                        Dim test7 As String = ""


                                        ' Empty pieces stay as empty cells, so a short last row
                                        ' shows only its titles.
                                        If SSearchNames.Split("▓"c)(0) <> "" Then
                                            ' With mRow at 4 the cells read "5  title", "6  title"
                                            ' and so on. The click handlers rely on the space
                                            ' after the number.
                                            ShangJinXiaoshuo = (mRow + 1).ToString & "  " & SSearchNames.Split("▓"c)(0)
                                        End If
                                        If SSearchNames.Split("▓"c)(1) <> "" Then
                                            Sheke = (mRow + 2).ToString & "  " & SSearchNames.Split("▓"c)(1)
                                        End If
                                        If SSearchNames.Split("▓"c)(2) <> "" Then
                                            XuanhuanMoshi = (mRow + 3).ToString & "  " & SSearchNames.Split("▓"c)(2)
                                        End If
                                        If SSearchNames.Split("▓"c)(3) <> "" Then
                                            test7 = (mRow + 4).ToString & "  " & SSearchNames.Split("▓"c)(3)
                                        End If

                                        DVList.Rows.Add(ShangJinXiaoshuo, Sheke, XuanhuanMoshi, test7)

                                        mIRows += 2
                                        SSearchNames = ""
                                        iImod = 1

                                        ' Counts the filled cells from the left. Empties come only
                                        ' from the padding at the end, so this equals the number
                                        ' of titles in the row; a row holding only E moves mRow
                                        ' from 4 to 5.
                                        If ShangJinXiaoshuo <> "" And Sheke <> "" And XuanhuanMoshi <> "" And test7 <> "" Then
                                            mRow += 4
                                        ElseIf ShangJinXiaoshuo <> "" And Sheke <> "" And XuanhuanMoshi <> "" Then
                                            mRow += 3
                                        ElseIf ShangJinXiaoshuo <> "" And Sheke <> "" Then
                                            mRow += 2
                                        ElseIf ShangJinXiaoshuo <> "" Then
                                            mRow += 1

                                        End If

                                        i += 1
                                    End If
                                Next
                            End If
                            ' i is the number of title rows added for this category.
                            DVList.Rows(iRowindex).Cells(6).Value = i
                        Catch ex As Exception
                        End Try

                    End If

                    ' Moves on whether or not parsing succeeded.
                    mType += 1
                    If mType > 13 Then
                        Exit Sub
                    End If

                    ' Each category has its own query. This numbering must stay in step with the
                    ' header texts above.
                    Select Case mType
                        Case 1
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&s=list&order=rc&dpc=1")
                        Case 2
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=004003&s=list&order=rc&dpc=1")
                        Case 3
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=004001&s=list&order=rc&dpc=1")
                        Case 4
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=004002&s=list&order=rc&dpc=1")
                        Case 5
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=004004&s=list&order=rc&dpc=1")
                        Case 6
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=002001&s=list&order=rc&dpc=1")
                        Case 7
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=002002&s=list&order=rc&dpc=1")

                        Case 8
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=006002&s=list&order=rc&dpc=1")
                        Case 9
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=006001&s=list&order=rc&dpc=1")
                        Case 10
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=005004&s=list&order=rc&dpc=1")
                        Case 11
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=003002&s=list&order=rc&dpc=1")
                        Case 12
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=005001&s=list&order=rc&dpc=1")
                        Case 13
                            mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=005002&s=list&order=rc&dpc=1")

                        Case Else
                            Exit Sub
                    End Select

                    ' Inside its own completion handler the worker is no longer busy, so this
                    ' starts the next fetch rather than cancelling.
                    startRunBGSearch()
                End If
            End If
        Catch ex As Exception
            ' Any error here, including e.Result being Nothing after a failed fetch, ends the
            ' chain.
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted QiDian")
        End Try
    End Sub
    ''' <summary>
    ''' Lowercases the page, then collects the alt text of each tag matching target="_blank"
    ''' alt="..."&gt;, ending each kept title with ▓. For example, &lt;a target="_blank"
    ''' alt="Book"&gt; contributes "book▓". The lazy .*? stops at the first "&gt; so that each match
    ''' covers one tag.
    ''' </summary>
    Function getList(ByVal Content As String) As String
        getList = ""
        Dim pst As String
        Dim mc As Global.System.Text.RegularExpressions.MatchCollection
        Dim str1 As String
        Dim j As Integer
        Dim i As Integer
        Content = Content.ToLower()
        Try
            pst = ""
            mc = Nothing
            j = 0
            i = 0
            Content = Content.ToLower
            If Content <> "" Then

                pst = "target=""_blank"" alt="".*?"">".ToLower()
                mc = New Regex(pst, RegexOptions.IgnoreCase).Matches(Content)
                For j = 0 To mc.Count - 1
                    str1 = mc(j).Value
                    ' Chr(34) and Chr(62) are the double quote and '>', so getMidString receives
                    ' the match together with the alt=" and "> markers that surround the title.
                    str1 = getMidString(str1, "alt=" & Chr(34), Chr(34) & Chr(62))

                    ' Blank alt texts are skipped so they do not create empty segments, which
                    ' would shift the grouping into rows.
                    If str1.Trim <> "" Then
                        getList += str1 & "▓"
                    End If
                Next

            End If
        Catch ex As Exception
            ' On an error the titles collected so far are still returned.
            MsgBox("getQiDianList" & ex.Message)
        End Try
        Return getList
    End Function

    ''' <summary>
    ''' Collects each run of text between a &gt; and the next &lt;. If there are more than 22 runs,
    ''' it joins runs 10, 19, 22, 5 and 15, in that order and with the brackets removed and trimmed,
    ''' with "|" after each, e.g. "a|b|c|d|e|". Blank input, fewer runs or an exception give "".
    ''' </summary>
    Private Function getValue(ByVal Content As String) As Object
        getValue = ""
        Dim pst As String
        Dim mc As Global.System.Text.RegularExpressions.MatchCollection
        Dim i As Integer
        Dim j As Integer
        Try
            If Content.Trim() <> "" Then

                ' . does not cross line breaks, and an empty "><" pair also counts as a match, so
                ' the indexes above depend on the exact markup.
                pst = ">.*?<"
                mc = New Regex(pst, RegexOptions.IgnoreCase).Matches(Content)
                i = 0
                j = mc.Count - 1

                If mc.Count > 22 Then


                    getValue = mc(10).Value.Replace(">", "").Replace("<", "").Trim & "|" & _
                               mc(19).Value.Replace(">", "").Replace("<", "").Trim & "|" & _
                               mc(22).Value.Replace(">", "").Replace("<", "").Trim & "|" & _
                               mc(5).Value.Replace(">", "").Replace("<", "").Trim & "|" & _
                               mc(15).Value.Replace(">", "").Replace("<", "").Trim & "|"
                Else
                    getValue = ""
                End If

            End If
        Catch ex As Exception
        End Try
        Return getValue
    End Function

    ''' <summary>
    ''' Wires the worker before any fetch can be started.
    ''' </summary>
    Private Sub BookSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iniBackGroundSearch()
    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try


            ' Only title cells carry a "number  " prefix with a space. Header rows, empty cells
            ' and the count column have none and are ignored.
            If DVList.CurrentCell.Value.ToString.IndexOf(" ") = -1 Then
                Exit Sub
            End If
            Dim content As String = ""
            content = DVList.CurrentCell.Value.ToString
            ' Keeps only the text after a full-width colon.
            If content.IndexOf("：") > -1 Then
                content = Microsoft.VisualBasic.Right(content, content.Length - content.IndexOf("：") - 1).Trim
            End If
            ' Converts the full-width parenthesis so that one check cuts at either kind.
            content = content.Replace("（", "(")
            If content.IndexOf("(") > -1 Then
                content = Microsoft.VisualBasic.Left(content, content.IndexOf("(")).Trim
            End If

            ' Drops everything up to the first space, which is the rank. For example, "3  书名(连载)"
            ' becomes "3  书名" and then "书名". If the colon step already removed the rank, IndexOf
            ' returns -1 and Right keeps the whole string.
            mFrmStart.BookSearch1.TextBoxKey.Text = Microsoft.VisualBasic.Right(content, content.Length - content.IndexOf(" ") - 1).Trim
            ' Runs the other form's search as though its button had been clicked.
            mFrmStart.BookSearch1.Button1_Click(Nothing, Nothing)

        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' PictureBox2 is also hidden on every completion that has no error.
        PictureBox2.Visible = False
    End Sub

    ''' <summary>
    ''' Restarts from category 1 by clearing the rows and resetting the page, category and URL. If a
    ''' fetch is running, startRunBGSearch cancels it, and the cancelled completion fetches this
    ''' reset URL.
    ''' </summary>
    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click

        DVList.Rows.Clear()
        mIPage = 1
        mType = 1
        mSearchUrl = ("http://vip.book.sina.com.cn/book_lib.php?pub=1&s=list&order=rc&dpc=1")
        startRunBGSearch()
    End Sub

    ''' <summary>
    ''' Unlike the single-click handler, this does no space check and no colon or parenthesis
    ''' trimming. The text after the first space, or the whole text if there is none, becomes the
    ''' search key.
    ''' </summary>
    Private Sub DVList_CellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DVList.CellMouseDoubleClick
        Try

            Dim content As String = ""
            content = DVList.CurrentCell.Value.ToString
            mFrmStart.BookSearch1.TextBoxKey.Text = Microsoft.VisualBasic.Right(content, content.Length - content.IndexOf(" ") - 1).Trim
            mFrmStart.BookSearch1.Button1_Click(Nothing, Nothing)


        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub
End Class
