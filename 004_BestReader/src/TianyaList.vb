' Builds a numbered list of ranked forum threads by fetching rank pages 1 through 10 one after
' another on a BackgroundWorker and parsing each page into rows of DVList. The update menu resets
' the counters and starts page 1. Each completion parses its page, advances mIPage, rebuilds
' mSearchUrl and starts the next fetch, so only one request is in flight at a time. mIRows numbers
' rows continuously across pages. Clicking a title cell opens that thread's link in a new docked
' frmTianYa tab.
Imports System.Data.OleDb
Public Class TianyaList
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Page the worker fetches next; it is rebuilt from mIPage before each chained fetch.
    ''' </summary>
    Private mSearchUrl As String = "http://main.tianya.cn/bbs/rank/1.shtml"
    Private mSearchLink As String = ""
    ''' <summary>
    ''' Rank page number, running from 1 to 10; the chain stops once it passes 10.
    ''' </summary>
    Private mIPage As Integer = 1
    ''' <summary>
    ''' Running row number shown in column 0; it continues across pages rather than restarting on
    ''' each page.
    ''' </summary>
    Private mIRows As Integer = 1
    Private mIntTab As Integer = 1
    ''' <summary>
    ''' Called from Load; it must run before any fetch starts, because the worker does nothing
    ''' useful without these handlers.
    ''' </summary>
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim workerSearch As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            ' Runs off the UI thread and touches no controls; the page text goes back through
            ' e.Result for the completion handler to parse.
            e.Result = GetSourceUtf8(mSearchUrl)
            If workerSearch.CancellationPending Then e.Cancel = True
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub
    Sub startRunBGSearch()
        Try
            ' While a fetch is running, this asks it to cancel; its completion then starts mSearchUrl.
            If (m_AsyncWorkerSearch.IsBusy = True) Then
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub
    Private Sub setDVWidth()
        With DVList
            .Columns(0).Width = 36
        End With
    End Sub
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)

            ElseIf e.Cancelled Then
                ' This is the restart half of the cancel-then-restart handshake; the cancelled
                ' run's page is dropped without being parsed.
                startRunBGSearch()
            Else
                Dim result As String = ""
                If TableLayoutPanel1.Visible Then TableLayoutPanel1.Visible = False

                If e.Result.ToString <> "" Then
                    Dim myRead As New VIPSearch.BookGet
                    result = myRead.getTianYaList(e.Result.ToString)
                    If result <> "" Then
                        Dim i As Integer = 1
                        ' Records are separated by ▓ and fields by |, and pieces without a | are
                        ' skipped. Each record needs at least three fields; otherwise mResult(2)
                        ' throws, the Catch below reports it, and the chain ends.
                        For Each one As String In result.Split("▓"c)
                            If one.IndexOf("|") > -1 Then
                                Dim mResult() As String = one.Split("|"c)
                                ' Columns are the number, then field 0, field 2 and field 1;
                                ' DVList_CellContentClick reads column 1 as the tab name and
                                ' column 3 as the thread link.
                                DVList.Rows.Add(mIRows.ToString, mResult(0).Trim, mResult(2).Trim, mResult(1).Trim)
                                mIRows = mIRows + 1
                            End If
                        Next
                    End If
                End If
                ' Advanced even when the page yielded nothing, so a blank page does not stall the
                ' chain. For example, after page 10 completes mIPage becomes 11, and the method
                ' exits before another fetch.
                mIPage = mIPage + 1
                If mIPage > 10 Then
                    Exit Sub
                End If
                mSearchUrl = "http://main.tianya.cn/bbs/rank/" & mIPage.ToString & ".shtml"
                startRunBGSearch()
                Application.DoEvents()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted")
        End Try


    End Sub

    Private Sub BookSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        iniBackGroundSearch()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        TableLayoutPanel1.Visible = False
    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
            ' Only clicks in column 1 open a thread; clicks in other columns are ignored.
            Select Case e.ColumnIndex
                Case 1
                    newChap(DVList.Rows(e.RowIndex).Cells(1).Value.ToString, DVList.Rows(e.RowIndex).Cells(3).Value.ToString)
            End Select
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
     
    End Sub

    Private Sub newChap(ByVal name As String, ByVal url As String)
        Try
            ' Each click opens a new tab, even for a thread that is already open; the URL also
            ' serves as the window text and the Tag.
            Dim searchTab = New frmTianYa
            searchTab.TianYaChap1.mSearchUrl = url
            searchTab.TabText = name
            searchTab.Text = url
            searchTab.Tag = url
            searchTab.Show(G_Main.DockPanel)
        Catch ex As Exception
            ShowStandardError(ex, "newChap")
        End Try
    
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the column width is applied only once.
        Timer1.Enabled = False
        setDVWidth()
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        ' Resets rows, numbering and page so a refresh starts again from page 1. If a fetch is
        ' still running, startRunBGSearch cancels it, and the cancelled completion restarts with
        ' this page-1 URL.
        DVList.Rows.Clear()
        mIRows = 1
        mIPage = 1
        mSearchUrl = "http://main.tianya.cn/bbs/rank/" & mIPage.ToString & ".shtml"
        startRunBGSearch()
        Application.DoEvents()
    End Sub
End Class
