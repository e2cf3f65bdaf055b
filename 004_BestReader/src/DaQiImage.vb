''' <summary>
''' Loads a series of picture listing pages one at a time on a background worker, parses each page
''' into rows of the DVList grid, and then chains straight to the next page. mSearchUrl, mIPage and
''' mType together pick the page to fetch, and the completion handler moves them forward after each
''' page. The worker's handlers are attached in Load, so startRunBGSearch depends on Load having run
''' first. Clicking the first column of a row opens a frmSwf viewer for that row's link.
''' </summary>
Public Class DaQiImage
    Private m_AsyncWorkerSearch As New ComponentModel.BackgroundWorker
    Private mSearchUrl As String = "http://pic.daqi.com/editor/piclist/pic_pic/6837/1.html"
    Private mSearchLink As String = ""
    Private mIPage As Integer = 1
    Private mIRows As Integer = 1
    Private mType As String = "图说世界"
    Public mFrmStart As frmStartNew = Nothing
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, New ComponentModel.RunWorkerCompletedEventHandler(AddressOf bwAsyncSearch_RunWorkerCompleted)
        AddHandler m_AsyncWorkerSearch.DoWork, New ComponentModel.DoWorkEventHandler(AddressOf bwAsyncSearch_DoWork)
    End Sub
    ''' <summary>
    ''' Runs off the UI thread and hands the raw HTML back through e.Result. On an exception it
    ''' reports the error and returns "", so the completion handler adds no rows but still moves on
    ''' to the next page.
    ''' </summary>
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim worker As ComponentModel.BackgroundWorker = TryCast(sender, ComponentModel.BackgroundWorker)
            e.Result = modWeb.GetSourceHtml(mSearchUrl)
            ' Cancellation is checked only after the download returns, so CancelAsync cannot cut a
            ' fetch short; it only marks the finished result as cancelled.
            If worker.CancellationPending Then e.Cancel = True
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork BaiduBook")
            e.Result = ""
        End Try
    End Sub
    Public Sub startRunBGSearch()
        Try
            ' If a load is already running, this call requests cancellation; the cancelled run's
            ' completion starts mSearchUrl.
            If m_AsyncWorkerSearch.IsBusy Then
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
    ''' <summary>
    ''' Runs on the UI thread. An error shows a message and ends the chain, and a cancelled run
    ''' restarts with the current mSearchUrl. Otherwise the page is parsed, its rows are appended
    ''' and the next page is queued.
    ''' </summary>
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then
                startRunBGSearch()
            Else
                Dim StrSearchResult As String = ""

                If PictureBox2.Visible = True Then
                    PictureBox2.Visible = False
                End If
                If e.Result.ToString <> "" Then

                    Dim aa As New VIPSearch.BookGet
                    ' The parsed result holds records separated by ▓ and fields separated by ◆. A
                    ' record that lacks the ◆ marker is skipped.
                    StrSearchResult = aa.getDaiQiImages(e.Result.ToString, mType)
                    If StrSearchResult <> "" Then
                        Dim iCt As Integer = 1
                        For Each r As String In StrSearchResult.Split("▓"c)
                            If r.IndexOf("◆") > -1 Then
                                Dim s() As String = r.Split("◆"c)
                                ' Field order depends on mType. When it is "", s(1) is the title
                                ' and s(0) the link; otherwise s(2) is the title and column 2
                                ' holds a fixed label. A record with fewer than three fields
                                ' throws, and the outer Catch then ends the whole chain.
                                Select Case mType
                                    Case ""
                                        Me.DVList.Rows.Add(s(1), s(0), s(2))
                                    Case Else
                                        Me.DVList.Rows.Add(s(2), s(0), "图说世界")
                                End Select


                                mIRows += 1
                            End If
                        Next

                    End If

                End If


                ' The count covers every row loaded so far across all pages, not just this page.
                DVList.Columns(0).HeaderText = "图说世界  (New) ( " & DVList.RowCount.ToString & " )"

                mIPage += 1
                ' After page 30 is processed mIPage becomes 31 and no further fetch starts, so at
                ' most pages 1 through 30 are loaded.
                If mIPage > 30 Then Exit Sub
                Select Case mType
                    Case ""
                        mSearchUrl = "http://ent.daqi.com/focus/" & mIPage.ToString & ".html"
                    Case Else
                        mSearchUrl = "http://pic.daqi.com/editor/piclist/pic_pic/6837/" & mIPage.ToString & ".html"
                End Select

                ' IsBusy is already False when RunWorkerCompleted fires, so this call starts the
                ' next fetch instead of cancelling.
                startRunBGSearch()

                Application.DoEvents()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted BaiduBook")
        End Try
    End Sub

    ''' <summary>
    ''' Attaches the worker's handlers once. Attaching them again would run each handler twice per
    ''' page.
    ''' </summary>
    Private Sub BookSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iniBackGroundSearch()
    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
            If e.RowIndex = -1 Then Exit Sub
            Dim oFrmSwf As frmSwf
            Select Case e.ColumnIndex
                Case 0
                    Dim mUrl As String = DVList.Rows(e.RowIndex).Cells(1).Value.ToString
                    ' Mid is 1-based, so LastIndexOf("/") + 2 is the first character after the
                    ' last slash. For "a/123.html", the slash is at 1 and the dot at 5, giving
                    ' start 3 and length 3, which yields "123".
                    Dim mDaQiPageID As String = Mid(mUrl, mUrl.LastIndexOf("/") + 2, mUrl.LastIndexOf(".") - mUrl.LastIndexOf("/") - 1)
                    If mDaQiPageID <> "" Then
                        ' A new viewer is created only when G_Main.boo_ShowFormTure returns False
                        ' for this URL.
                        If G_Main.boo_ShowFormTure(mUrl, Nothing) = False Then

                            oFrmSwf = New frmSwf
                            oFrmSwf.mDaQiPageID = mDaQiPageID

                            oFrmSwf.TabText = DVList.Rows(e.RowIndex).Cells(0).Value.ToString
                            oFrmSwf.Text = oFrmSwf.TabText
                            oFrmSwf.Label1.Text = DVList.Rows(e.RowIndex).Cells(0).Value.ToString
                            oFrmSwf.Label2.Text = DVList.Rows(e.RowIndex).Cells(2).Value.ToString
                            oFrmSwf.Tag = mUrl
                            oFrmSwf.Show(G_Main.DockPanel)
                            oFrmSwf.getDaQiImages()

                        End If

                    End If
            End Select

        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer on its first tick makes it fire once, so setDVWidth runs once each
        ' time the timer is enabled.
        Timer1.Enabled = False
        setDVWidth()
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        ' Clearing the rows and resetting both counters makes the reload begin from an empty grid
        ' at page 1.
        DVList.Rows.Clear()
        mIRows = 1
        mIPage = 1
        ' Refresh starts from the first page for mType. Later pages follow the mType pattern in the
        ' completion handler.
        mSearchUrl = If(mType = "", "http://ent.daqi.com/focus/index.html", "http://pic.daqi.com/editor/piclist/pic_pic/6837/" & mIPage.ToString & ".html")
        startRunBGSearch()
        Application.DoEvents()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The completion handler also hides this picture after the first page that finishes
        ' without error.
        PictureBox2.Visible = False
    End Sub
End Class
