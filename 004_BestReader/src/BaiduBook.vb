' Fetches a run of listing pages one after another on a background worker, parses each page into
' names, and fills DVList with four numbered names per row. Each finished fetch moves the state to
' the next page and starts the worker again, so the fetches form a chain that stops after the
' tenth page. mSearchUrl, mIPage and mRow carry this state from one fetch to the next. Clicking a
' cell sends its name to the search box on mFrmStart and runs that search.
Imports System.ComponentModel

Public Class BaiduBook
    Private m_AsyncWorkerSearch As BackgroundWorker = New BackgroundWorker
    Dim mSearchUrl As String = "http://tieba.baidu.com/f?ct=536870912&sn=%CE%C4%D1%A7%D2%D5%CA%F5&bs=%CD%F8%C2%E7%D0%A1%CB%B5&rn=200&cm=1101&tn=simpleCategory&pn=0"
    Dim mSearchLink As String = ""
    ''' <summary>
    ''' mIPage counts pages and ends the chain once it passes 10. mRow is the running number of the
    ''' last name shown.
    ''' </summary>
    Dim mIPage As Integer = 1, mIRows As Integer = 1, mRow As Integer = 0

    ''' <summary>
    ''' Must be set before a cell is clicked; the click handler reaches through it to the search
    ''' form.
    ''' </summary>
    Public mFrmStart As frmStartNew = Nothing

    ''' <summary>
    ''' Runs from Load. The worker's handlers are attached only here, so a fetch started before Load
    ''' would run with no work handler.
    ''' </summary>
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True '是否报告进度更新
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        '指定处理程序
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub

    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)

            ' Errors are logged here and read as an empty page, so the completed handler goes on
            ' to the next page.
            e.Result = modWeb.GetSourceHtml(mSearchUrl)
            If worker.CancellationPending Then e.Cancel = True

        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork BaiduBook")
            e.Result = ""
        End Try
    End Sub

    Public Sub startRunBGSearch()
        Try
            ' A call while a fetch is running cancels it; the fetch starts again once the cancelled one ends.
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
    ''' Runs on the UI thread, so it is the one place the grid is changed.
    ''' </summary>
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If Not (e.Error Is Nothing) Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then
                ' A cancelled fetch is started again with the same mSearchUrl, because mIPage did
                ' not advance.
                startRunBGSearch()
            Else
                Dim mSearchString As String = ""
                If PictureBox2.Visible Then PictureBox2.Visible = False

                If e.Result.ToString <> "" Then
                    Dim mBaiduList As VIPSearch.BookGet = New VIPSearch.BookGet
                    ' The parser returns one string with "▓" between names; an empty page adds no
                    ' rows but the chain still moves on.
                    mSearchString = mBaiduList.getBaiduList(e.Result.ToString())

                    If mSearchString <> "" Then
                        Dim iC As Integer = 1
                        Dim mTitle As String = ""
                        ' Names are taken in groups of four. A last group of fewer than four is
                        ' dropped, because mTitle is reset without being added.
                        For Each sItem As String In mSearchString.Split("▓")
                            If iC < 4 Then
                                mTitle = mTitle & sItem & "▓"
                                iC = iC + 1
                            Else
                                mTitle = mTitle & sItem & "▓"
                                iC = iC + 1
                                ' The row numbers go on from mRow. For example, with mRow = 4 the
                                ' cells read "5  …" to "8  …", and mRow then becomes 8.
                                DVList.Rows.Add(New Object() {(mRow + 1).ToString & "  " & mTitle.Split("▓")(0), _
                                                (mRow + 2).ToString & "  " & mTitle.Split("▓")(1), _
                                                (mRow + 3).ToString & "  " & mTitle.Split("▓")(2), _
                                                (mRow + 4).ToString & "  " & mTitle.Split("▓")(3)} _
                                                )
                                mIRows = mIRows + 2
                                mTitle = ""
                                iC = 1
                                mRow = mRow + 4
                            End If
                        Next
                    End If
                End If

                DVList.Columns(0).HeaderText = "百度贴吧排名 ( " & DVList.RowCount.ToString & " )"
                mIPage = mIPage + 1
                ' After a fetch, mIPage goes from 10 to 11 and no further fetch starts. From Load
                ' the URL holds pn=0, then pn=2 to 10, which is ten fetches in all.
                If mIPage > 10 Then
                Else
                    mSearchUrl = "http://tieba.baidu.com/f?ct=536870912&sn=%CE%C4%D1%A7%D2%D5%CA%F5&bs=%CD%F8%C2%E7%D0%A1%CB%B5&rn=200&cm=1101&tn=simpleCategory&pn=" & mIPage.ToString
                    startRunBGSearch()

                    Application.DoEvents()
                End If
            End If
        Catch ex As Exception
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted BaiduBook")
        End Try
    End Sub

    Private Sub BookSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        iniBackGroundSearch()
    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
            Dim sLine As String = ""
            sLine = DVList.CurrentCell.Value.ToString
            ' Keeps the text after the first space and trims it. For "5  Title", IndexOf gives 1,
            ' Right takes 8-1-1 = 6 characters, " Title", and Trim leaves "Title".
            mFrmStart.BookSearch1.TextBoxKey.Text = Microsoft.VisualBasic.Right(sLine, sLine.Length - sLine.IndexOf(" ") - 1).Trim
            mFrmStart.BookSearch1.Button1_Click(Nothing, Nothing)
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turns itself off, so the tick runs only once each time the timer is enabled.
        Timer1.Enabled = False

        setDVWidth()

    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click

        ' Sets rows, numbering and paging back to the start. Unlike the first load, this chain
        ' starts at pn=1.
        DVList.Rows.Clear()
        mRow = 0
        mIRows = 1
        mIPage = 1
        mSearchUrl = "http://tieba.baidu.com/f?ct=536870912&sn=%CE%C4%D1%A7%D2%D5%CA%F5&bs=%CD%F8%C2%E7%D0%A1%CB%B5&rn=200&cm=1101&tn=simpleCategory&pn=" & mIPage.ToString
        startRunBGSearch()

        Application.DoEvents()

    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        PictureBox2.Visible = False
    End Sub
End Class
