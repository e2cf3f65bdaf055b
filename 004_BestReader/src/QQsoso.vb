' Searches a remote service for downloadable resources, fills a grid with the results and queues a
' chosen result in the download window. A radio button click resets the page counter and sets a
' query URL ending in "PG=", then startRunBGSearch runs the background worker, whose DoWork
' fetches that URL with the current page number appended. The completed handler parses the page
' into grid rows, advances the page and starts the next fetch, stopping after page 4. A row
' double-click or a click on the fourth column decodes the row's stored link and hands it to the
' download list. iniBackGroundSearch, called from Load, must run before any search so the worker
' has its handlers.
Imports Downloader
Imports System.ComponentModel
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Public Class QQsoso
    ''' <summary>
    ''' One worker serves every search; a new search reuses it, so busy state decides between
    ''' starting and cancelling.
    ''' </summary>
    Private m_AsyncWorkerSearch As BackgroundWorker = New BackgroundWorker() '异步  
    ''' <summary>
    ''' Left ending in "PG=" so DoWork can complete it with the page number.
    ''' </summary>
    Public mSearchUrl As String = ""
    Private mSearchLink As String = ""
    ''' <summary>
    ''' Reset to 1 by each new search and raised after each completed page, so pages 1 to 4 are
    ''' fetched in turn.
    ''' </summary>
    Private mIPage As Integer = 1
    Private mIRows As Integer = 1
    Private mRow As Integer = 0

    ''' <summary>
    ''' Should run once only, since each call attaches the handlers again and each event would then
    ''' fire once per attachment.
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
            ' With mIPage at 2 the request ends in "...PG=2"; the page text is decoded with the
            ' system default encoding.
            e.Result = modWeb.GetPage(mSearchUrl & mIPage.ToString, System.Text.Encoding.Default)
            ' Cancellation is checked only after the fetch has returned, so a cancelled run still
            ' downloads its page before it is dropped.
            If worker.CancellationPending Then e.Cancel = True
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork BaiduBook")
        End Try
    End Sub
    Sub startRunBGSearch()

        Try

            ' A start while busy only requests cancellation; the cancelled run then starts the new search.
            If (m_AsyncWorkerSearch.IsBusy) Then  '如果线程正在运行
                m_AsyncWorkerSearch.CancelAsync()
            Else

                m_AsyncWorkerSearch.RunWorkerAsync()

            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try

    End Sub
    Private Sub setDVWidth()

     
    End Sub
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)

        Try
            If (e.Error IsNot Nothing) Then
                MessageBox.Show(e.Error.Message) '运行报错
                Return
            ElseIf (e.Cancelled) Then
                ' The restart uses whatever mSearchUrl and mIPage the newer click has set, so the
                ' newer search replaces the old one.
                startRunBGSearch()
            Else

                Dim links As String = ""
                If PictureBox2.Visible Then PictureBox2.Visible = False
                If e.Result.ToString <> "" Then
                    Dim mp3 As New VIPSearch.BookGet
                    links = mp3.getQQsosoList(e.Result.ToString)

                    If links <> "" Then
                        Dim i As Integer = 1
                        Dim linkstr As String = ""
                        Try
                            ' Records are split on "▓" and fields on "◆"; a record "A◆b◆c◆X" adds
                            ' the row ("A", "B", "C", "下载") with "X" kept in the fourth cell's
                            ' Tag, and records with fewer than four fields are skipped.
                            For Each link As String In links.Split("▓"c)
                                Try
                                    Dim s As String() = link.Split("◆"c)
                                    If s.Length < 4 Then Continue For
                                    DVList.Rows.Add(s(0).Trim, s(1).ToUpper.Trim, s(2).ToUpper.Trim, "下载")
                                    DVList.Rows(DVList.RowCount - 1).Cells(3).Tag = s(3)
                                Catch ex As Exception
                                End Try

                            Next
                        Catch ex As Exception
                        End Try

                    End If
                End If
                ' The count covers every row added so far, across all pages of this search.
                DVList.Columns(0).HeaderText = "资源名 ( " & DVList.RowCount.ToString & " )"
                mIPage += 1
                ' After page 4 completes mIPage becomes 5 and no further fetch starts.
                If mIPage < 5 Then startRunBGSearch()
            End If

        Catch ex As Exception
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted BaiduBook")
        End Try

    End Sub

    Private Sub BookSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iniBackGroundSearch()
        '创建异步BW
        CheckBox1.Checked = G_AutoTXT

    End Sub
    
    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try


        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try

    End Sub
    Private Sub DVList_CellContentClick1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try

            ' Column 3 holds the download cell; its text is cleared and the download path is
            ' called with a Nothing sender so the cursor hit test is skipped.
            If e.ColumnIndex = 3 Then
                DVList.CurrentCell.Value = ""
                DVList_DoubleClick(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub DVList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DVList.DoubleClick
        Try
            If DVList.CurrentCell.RowIndex = -1 Then Exit Sub
            Dim mPoint As Point = DVList.PointToClient(Cursor.Position)
            ' A real double-click on the header or empty area has no row under the cursor and is
            ' ignored.
            If sender IsNot Nothing AndAlso DVList.HitTest(mPoint.X, mPoint.Y).RowIndex = -1 Then Exit Sub
            If Not G_Main.PropertiesWindow.Visible Then G_Main.PropertiesWindow.Show(G_Main.DockPanel, WeifenLuo.WinFormsUI.DockState.DockRight)
            Dim m3u As String = ""
            ' The Tag holds the link as Base64 text, decoded with the system default encoding.
            Dim tmp_bt() As Byte = Convert.FromBase64String(DVList.Rows(DVList.CurrentCell.RowIndex).Cells(3).Tag.ToString)
            m3u = System.Text.Encoding.Default.GetString(tmp_bt)
            ' Only a decoded link containing "//", such as a URL with a scheme, is queued.
            If m3u.ToLower.IndexOf("//") > -1 Then
                ' The download record is stored first and its D_ID, read from the first row of the
                ' first returned table, becomes the ID of the download entry.
                Dim ID As String = DataDowith_TDOWNLOAD(sysParams, "", DVList.Rows(DVList.CurrentCell.RowIndex).Cells(0).Value.ToString, "", DVList.Rows(DVList.CurrentCell.RowIndex).Cells(2).Value.ToString, m3u, DVList.Rows(DVList.CurrentCell.RowIndex).Cells(1).Value.ToString, "0", "", sysParams(1), Now.ToString).Tables(0).Rows(0)("D_ID").ToString


                ' The new entry takes the first image, the name, the third column's value, the ID
                ' and the link, then the download list is started.
                G_Main.PropertiesWindow.Download1.DVList.Rows.Add(G_Main.PropertiesWindow.Download1.ImageListFlag.Images(0), DVList.Rows(DVList.CurrentCell.RowIndex).Cells(0).Value.ToString, DVList.Rows(DVList.CurrentCell.RowIndex).Cells(2).Value.ToString, ID, m3u, "", "0")
                G_Main.PropertiesWindow.Download1.stratDownFile()

            End If
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try

    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PictureBox2.Visible = False

    End Sub

    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        DVList.Rows.Clear()
        mIPage = 1
        PictureBox2.Visible = True
        ' This search adds "+txt" to the query; the other radio button sends the query alone.
        mSearchUrl = "http://minix.soso.com/cgi-bin/rssearch?q=" & getURLEncode(TextBox1.Text.Trim) & "+txt&sort=&PX=&ContentClass=0&PG="

        startRunBGSearch()
    End Sub
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        DVList.Rows.Clear()
        mIPage = 1
        PictureBox2.Visible = True
        mSearchUrl = "http://minix.soso.com/cgi-bin/rssearch?q=" & getURLEncode(TextBox1.Text.Trim) & "&sort=&PX=&ContentClass=0&PG="

        startRunBGSearch()
    End Sub
    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        ' Keeps the shared G_AutoTXT setting in step with the box, which Load copies back on open.
        G_AutoTXT = CheckBox1.Checked
    End Sub
End Class
