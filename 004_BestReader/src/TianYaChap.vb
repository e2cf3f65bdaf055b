' Downloads pages of an online forum's article list in the background, parses each page into rows
' of the DVList grid, and follows each page's next-page link until a page limit is reached. The
' timer tick attaches the worker handlers and starts the first fetch, and the Update menu item
' clears the grid and starts over from page one. DoWork fetches the HTML at mSearchUrl, and
' RunWorkerCompleted parses it, adds rows, points mSearchUrl at the next page and restarts the
' worker. iniBackGroundSearch has to run before any completed fetch can be handled. mSearchUrl and
' mIPage are the state this chain shares.
Imports System.Text.RegularExpressions
Imports BestReader.modDB
Imports BestReader.modWeb

Public Class TianYaChap
    ''' <summary>
    ''' One worker serves every fetch, so only one page download is in flight at a time.
    ''' </summary>
    Dim m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    Public mSearchUrl As String = ""
    Dim mSearchLink As String = ""
    ''' <summary>
    ''' Counts finished fetches in the current chain; the completion handler stops following links
    ''' once it passes 10.
    ''' </summary>
    Dim mIPage As Integer = 1
    ''' <summary>
    ''' Counts rows added since the last reset from the Update menu item.
    ''' </summary>
    Dim mIRows As Integer = 1

    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub

    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim workThread As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            ' The result is the page's raw HTML as a string, which RunWorkerCompleted reads
            ' through e.Result.
            e.Result = GetSourceHtml(Me.mSearchUrl)
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub

    Public Sub startRunBGSearch()
        Try
            ' A call while the worker is busy only requests cancellation and starts no new fetch.
            If m_AsyncWorkerSearch.IsBusy Then
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        TableLayoutPanel1.Visible = False
    End Sub

    Private Sub setDVWidth()
        With Me.DVList
            .Columns(0).Width = 20
            .Columns(2).Width = 70
            .Columns(3).Width = 30
            .Columns(4).Width = 30
            .Columns(5).Width = 90
        End With
    End Sub

    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If Not (e.Error Is Nothing) Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then

            Else
                Dim strContent As String = "", strNextUrl As String = ""
                If TableLayoutPanel1.Visible = True Then
                    TableLayoutPanel1.Visible = False
                End If

                If e.Result.ToString <> "" Then
                    Dim bookg As New VIPSearch.BookGet
                    strContent = bookg.getTianYaChap(e.Result.ToString)

                    If strContent <> "" Then
                        strNextUrl = getNextPage(e.Result.ToString)
                        Dim i As Integer = 1
                        ' Records are separated by ▓ and fields by |. For example,
                        ' "L|Title|url|a|b|c|d" gets image 2 and the row (image, Title, a, b, c,
                        ' d, url), so the URL ends up in cell 6. Pieces without a | are skipped.
                        For Each detail As String In strContent.Split("▓")
                            If detail.IndexOf("|") > -1 Then
                                Dim arrItem() As String = detail.Split("|")
                                Dim mimage As Image = Nothing

                                ' The type code is compared in upper case, so "l" and "L" pick the
                                ' same icon.
                                Select Case arrItem(0).ToUpper
                                    Case "L"
                                        mimage = Me.ImageList1.Images(2)
                                    Case "J"
                                        mimage = Me.ImageList1.Images(1)
                                    Case Else
                                        mimage = Me.ImageList1.Images(0)
                                End Select
                                Me.DVList.Rows.Add(mimage, arrItem(1), arrItem(3), arrItem(4), arrItem(5), arrItem(6), arrItem(2))
                                Me.mIRows += 1
                            End If
                        Next
                        ' The icon column's header shows the running total of rows across all
                        ' fetched pages.
                        Me.DVList.Columns(0).HeaderText = Me.DVList.RowCount.ToString

                    End If
                End If
                ' The page count grows even when a page produced no rows.
                Me.mIPage += 1
                If Not strNextUrl = "" Then
                    ' mIPage starts at 1 and grows once per completion, so it exceeds 10 after the
                    ' tenth page and the chain stops there.
                    If Me.mIPage > 10 Then
                        Exit Sub
                    End If
                    Me.mSearchUrl = strNextUrl
                    ' The worker has finished this run by now, so this call starts the next page's
                    ' fetch.
                    startRunBGSearch()
                    Application.DoEvents()
                End If

            End If
        Catch ex As Exception
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted")
        End Try
    End Sub

    Private Function getNextPage(ByVal strContent As String) As String
        Dim strResult As String = ""
        If Not strContent.Trim = "" Then
            ' The lazy .*? makes the match stop at the first link whose text is 下一页.
            Dim pattern As String = "<a href=.*?>下一页"
            Dim mcc As MatchCollection = New Regex(pattern, RegexOptions.IgnoreCase).Matches(strContent)
            If mcc.Count > 0 Then
                strResult = mcc.Item(0).Value.Replace(" <a href=", "|").Split("|")(1).Replace(">下一页", "")
            End If
        End If
        Return strResult
    End Function

    Private Sub BookSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
            Select Case e.ColumnIndex
                ' Only clicks in the title column open anything.
                Case 1
                    Dim frm As New frmTianYaContent
                    ' Cell 6 holds the URL taken from field 2 of the parsed record, and cell 1
                    ' holds the title.
                    frm.URL = Me.DVList.Rows(e.RowIndex).Cells(6).Value.ToString
                    frm.TabText = Me.DVList.Rows(e.RowIndex).Cells(1).Value.ToString
                    frm.Text = frm.TabText
                    frm.Tag = frm.URL
                    frm.Show(G_Main.DockPanel)
            End Select
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try

    End Sub

    Dim mIntTab As Integer = 1

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes this setup run only once, since a repeat would attach
        ' the worker handlers a second time.
        Me.Timer1.Enabled = False
        iniBackGroundSearch()
        setDVWidth()
        startRunBGSearch()
        Application.DoEvents()
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        ' Resetting the counters gives the fresh chain the full 10-page limit again.
        mIRows = 1
        DVList.Rows.Clear()
        mIPage = 1
        mSearchUrl = "http://www.tianya.cn/new/publicforum/articleslist.asp?pageNO=" + mIPage.ToString + "&strItem=culture&Part=0&NextArticle=2009%2D7%2D7+19%3A35%3A47&strSubItem=&strSubItem2="
        startRunBGSearch()
        Application.DoEvents()
    End Sub
End Class
