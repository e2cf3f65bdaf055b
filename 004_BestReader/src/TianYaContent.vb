' Fetches one fixed forum page in the background, parses it into rows of a grid, and repeats the
' fetch until five pages have run. The timer or the Update menu sets mSearchUrl and calls
' startRunBGSearch; DoWork downloads the HTML; RunWorkerCompleted hands it to VIPSearch.BookGet,
' adds rows, bumps mIPage and starts the next run. mIPage and mIRows are shared across these calls
' and reset only by the Update menu.
Imports VIPSearch

Public Class TianYaContent
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    Private mSearchUrl As String = ""
    Private mSearchLink As String = ""
    ''' <summary>
    ''' Run counter: each completion adds one, and the chain stops once it passes 5, so one start
    ''' gives five fetches.
    ''' </summary>
    Private mIPage As Integer = 1
    ''' <summary>
    ''' Incremented once per grid row added; reset to 1 by the Update menu.
    ''' </summary>
    Private mIRows As Integer = 1

#Region "后台线程"
    ''' <summary>
    ''' Must run exactly once, before the first start, or the handlers would be attached twice and
    ''' every completion would fire twice; Timer1_Tick guarantees this by disabling itself first.
    ''' </summary>
    Private Sub iniBackGroundSearch()
        '设置BackgroundWorker，以便报告进度更新，并支持异步取消
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf Me.bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf Me.bwAsyncSearch_DoWork
    End Sub
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim backgroundWorker As System.ComponentModel.BackgroundWorker = _
             TryCast(sender, System.ComponentModel.BackgroundWorker)

            'Assign the result of the computation
            'to the Result property of the DoWorkEventArgs
            'object. This will be available to the
            'RunWorkerCompleted eventhandler.
            e.Result = GetSourceHtml(mSearchUrl)
        Catch ex As Exception
            ' A failed download becomes an empty result, so the completion handler skips parsing
            ' but still advances mIPage and continues the chain.
            e.Result = ""
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub
    Public Sub startRunBGSearch()
        Try
            'Runs the BackgroundWorker object.
            If m_AsyncWorkerSearch.IsBusy Then
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()

            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Columns 1 and 6 keep their designer widths; the grid needs at least six columns or this
    ''' throws.
    ''' </summary>
    Private Sub setDVWidth()
        With DVList
            .Columns(0).Width = 20
            .Columns(2).Width = 70
            .Columns(3).Width = 30
            .Columns(4).Width = 30
            .Columns(5).Width = 90

        End With

    End Sub
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try

            If Not e.Error Is Nothing Then
                MessageBox.Show(e.Error.Message)
                Exit Sub
            End If
            'Update the page's user interface within this
            'method. The operation is complete.
            If e.Cancelled Then
            Else
                Dim html As String = ""
                ' The parser's output is split into records on ▓ and fields on |; records without
                ' a | are skipped.
                If Not e.Result.ToString = "" Then
                    Dim result As String = ""
                    Dim m_BookGet As New VIPSearch.BookGet
                    html = m_BookGet.TianYaContent(mSearchUrl, e.Result.ToString, result)
                    If html <> "" Then
                        Dim torrentlist() As String
                        Dim i As Integer = 1
                        torrentlist = html.Split("▓"c)
                        For Each torrent As String In torrentlist

                            If torrent.IndexOf("|") > -1 Then
                                Dim tmpt() As String = torrent.Split("|"c)
                                Dim img As Image = Nothing
                                Dim tt As String = tmpt(0).ToUpper
                                ' The first field picks the icon, case-insensitively: for example
                                ' "l|a|b|c|d|e|f" gives image 2 and the row (img, a, c, d, e, f,
                                ' b), with field 2 moved to the last column.
                                Select Case tt
                                    Case "L"
                                        img = ImageList1.Images(2)
                                    Case "J"
                                        img = ImageList1.Images(1)
                                    Case Else
                                        img = ImageList1.Images(0)
                                End Select

                                ' Fewer than seven fields throws here, and the outer Catch then
                                ' drops the remaining records and ends the paging chain.
                                DVList.Rows.Add(img, tmpt(1), tmpt(3), tmpt(4), tmpt(5), tmpt(6), tmpt(2))
                                mIRows += 1
                            End If
                        Next
                    End If
                End If
                mIPage += 1

                ' When mIPage reaches 6 the chain stops without starting another run.
                If mIPage > 5 Then
                    Exit Sub

                End If
                mSearchUrl = "http://www.tianya.cn/publicforum/content/culture/1/302366.shtml"
                startRunBGSearch()
                Application.DoEvents()
            End If

        Catch ex As Exception
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted")
        End Try
    End Sub

    Private Sub BookSearch_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub DVList_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            Select Case e.ColumnIndex
                Case (1)

            End Select

        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try

    End Sub
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Disabling first makes the tick one-shot, so setup and the first fetch happen only once.
        Timer1.Enabled = False
        iniBackGroundSearch()
        setDVWidth()
        mSearchUrl = "http://www.tianya.cn/publicforum/content/culture/1/302366.shtml"
        startRunBGSearch()
        Application.DoEvents()

    End Sub


    Private Sub UpdateToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        ' Resetting both counters and clearing the grid lets a fresh five-fetch chain refill it;
        ' if a run is still active, startRunBGSearch cancels it instead of starting.
        mIRows = 1
        DVList.Rows.Clear()
        mIPage = 1

        mSearchUrl = "http://www.tianya.cn/publicforum/content/culture/1/302366.shtml"
        startRunBGSearch()
        Application.DoEvents()
    End Sub


End Class
