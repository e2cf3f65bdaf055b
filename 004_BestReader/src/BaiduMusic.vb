' Downloads web pages on background workers and turns the parsed text into UI entries. The form
' class loads a fixed song-chart page the first time its timer fires. It splits the parsed result
' into two-column grid rows and sends a clicked cell to the linked music-list form as a new query.
' The second class fetches one page per run from a URL its caller sets, extracts book details, and
' adds them to a novel-search form while keeping a running count. In both classes the download
' runs in DoWork, while parsing and UI updates run in the completion handler.
Imports System.Web
Imports VIPSearch

Public Class BaiduMusic
    ''' <summary>
    ''' A single worker is reused for every refresh, so its handlers must be attached exactly once
    ''' before the first run.
    ''' </summary>
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    Dim mSearchUrl As String = ""
    Dim mSearchLink As String = ""

    Dim mIPage As Integer = 1
    Dim mIRows As Integer = 1
    Private _MList As frmMusicList
    Public Property MusicList() As frmMusicList
        Get
            Return _MList
        End Get
        Set(ByVal value As frmMusicList)
            _MList = value
        End Set
    End Property
    ''' <summary>
    ''' Called only from the timer tick; calling it again would attach a second copy of each
    ''' handler, and each completion would then be processed twice.
    ''' </summary>
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub

    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Try

            Dim worker As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)

            ' Only the raw page text is returned here; parsing waits for the completion handler.
            e.Result = GetSourceHtml(mSearchUrl)

        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try

    End Sub
    ''' <summary>
    ''' A call made while a fetch is in progress only requests cancellation and does not queue a new
    ''' fetch, so the caller must start again afterwards.
    ''' </summary>
    Public Sub startRunBGSearch()
        Try

            If m_AsyncWorkerSearch.IsBusy = True Then
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If

        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub
    ''' <summary>
    ''' Gives the first column half the grid's width, e.g. a 600-pixel grid gets a 300-pixel first
    ''' column.
    ''' </summary>
    Private Sub setDVWidth()
        With DVList
            .Columns(0).Width = CInt(.Width / 2)
        End With
    End Sub
    
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try

            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
                Exit Sub
            ElseIf e.Cancelled = True Then
            Else
                Dim strTmp As String = ""


                PictureBox2.Visible = False

                If e.Result.ToString.ToString = "" Then Exit Sub


                Dim _BookGet As New VIPSearch.BookGet

                strTmp = _BookGet.getBaiduMusic(e.Result.ToString)
                If strTmp = "" Then Exit Sub
                Dim iCols As Integer = 1
                Dim strline As String = ""

                ' The parser returns fields separated by "▓", which are grouped in pairs:
                ' "A▓B▓C▓D" yields rows (A,B) and (C,D), and an unpaired last field is dropped.
                For Each strItem As String In strTmp.Split("▓"c)
                    If iCols < 2 Then
                        strline = strline & strItem & "▓"
                        iCols = iCols + 1
                    Else
                        strline = strline & strItem & "▓"
                        iCols = iCols + 1
                        ' strline holds exactly two fields at this point, so splitting it again
                        ' gives the two cell values for the new row.
                        DVList.Rows.Add(New Object() {strline.Split("▓"c)(0), strline.Split("▓"c)(1)})

                        mIRows = mIRows + 2
                        strline = ""
                        iCols = 1
                    End If
                    mIRows = mIRows + 1
                Next

            End If

        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_RunWorkerCompleted")
        End Try
    End Sub

    Private Sub BookSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try

            ' MusicList must be assigned before a click; otherwise the access fails and the error
            ' goes to the catch below.
            _MList.ToolStripComboBox1.Text = DVList.CurrentCell.Value.ToString().Trim
            _MList.ToolStripComboBox1.Items.Add(DVList.CurrentCell.Value.ToString().Trim)
            ' Runs the music-list form's button handler directly, as if its search button had been
            ' pressed with the new text.
            _MList.ToolStripButton1_Click(Nothing, Nothing)
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub

    
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Turning the timer off first makes this setup run only once, which keeps the handlers
        ' from being attached twice.
        Timer1.Enabled = False
        iniBackGroundSearch()

        setDVWidth()


        mSearchUrl = "http://list.mp3.baidu.com/topso/mp3topsong.html?top2"
        startRunBGSearch()
        Application.DoEvents()
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        ' Existing rows are cleared, so a refresh replaces the earlier ones.
        DVList.Rows.Clear()
        ' The counters are reset along with the cleared rows, so a refresh starts from the same
        ' state as the first load.
        mIRows = 1
        mIPage = 1
        mSearchUrl = "http://list.mp3.baidu.com/topso/mp3topsong.html?top2"
        startRunBGSearch()
        Application.DoEvents()
    End Sub
End Class


Public Class BookGet

    Public mUrl As String = ""
    ''' <summary>
    ''' Its handlers are attached in the constructor, so every instance is ready to start right
    ''' away.
    ''' </summary>
    Dim m_Search As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Must be set before startAWSearch, because the completion handler writes its results into
    ''' this form.
    ''' </summary>
    Public mfrmNovelSearch As frmNovelSearch = Nothing
    Public Sub New()
        iniSearch()
    End Sub
    Private Sub iniSearch()
        m_Search.WorkerReportsProgress = True
        m_Search.WorkerSupportsCancellation = True
        AddHandler m_Search.RunWorkerCompleted, AddressOf bwAWSearch_RunWorkerCompleted
        AddHandler m_Search.DoWork, AddressOf AWSearch_DoWork
    End Sub

    Private Sub AWSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Try

            Dim worker As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)

            ' mUrl has to be set before startAWSearch is called; it is read here on the worker
            ' thread.
            e.Result = GetSourceHtml(mUrl)

        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try

    End Sub
    Public Sub startAWSearch()
        Try

            If m_Search.IsBusy = True Then
                m_Search.CancelAsync()
            Else
                m_Search.RunWorkerAsync()
            End If

        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub

    Private Sub bwAWSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
                Exit Sub
            ElseIf e.Cancelled = True Then
            Else
                Dim strTmp As String = ""
                Dim strCount As String = "0"


                If e.Result.ToString.ToString <> "" Then

                    Dim _BookGet As New VIPSearch.BookGet

                    ' The parser gets both the page URL and its HTML.
                    strTmp = _BookGet.getBookInfo(mUrl, e.Result.ToString)
                    If strTmp <> "" Then
                        ' addNew returns a number that is added to the form's running mCount.
                        mfrmNovelSearch.mCount = mfrmNovelSearch.mCount + mfrmNovelSearch.addNew(strTmp, "啃书网", "http://www.bookge.com")
                    End If
                End If

                ' The URL is cleared after every completed run, so each new search needs its URL
                ' set again.
                mUrl = ""

            End If

        Catch ex As Exception
            ShowStandardError(ex, "BookGet bwAsync1_RunWorkerCompleted")
        End Try
    End Sub

End Class
