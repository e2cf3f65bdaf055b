''' <summary>
''' Shows a thread's posts in a grid and a text editor, loading them page by page. On load, if URL
''' was set, the background worker is wired and started. DoWork fetches the HTML of _URL off the UI
''' thread. The completion handler parses that HTML with VIPSearch.BookGet, adds one bold grid row
''' per post and appends flagged posts to texteditorDetail. It then stores next_page in _URL and
''' starts the worker again, so pages chain until a parse yields no next_page and the progress bar
''' is hidden.
''' </summary>
Public Class frmTianYaContent

    Private _URL As String = ""
    Public Property URL() As String
        Get
            Return _URL
        End Get

        Set(ByVal value As String)
            _URL = value
        End Set
    End Property
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    Private mSearchUrl As String = ""
    Private mSearchLink As String = ""
    Private Sub CloseallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        G_Main.CloseAllForm()
    End Sub

    Private Sub CloseallotherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Passes this form's Tag as the key of the form to keep open, so Tag must be set before
        ' this runs or ToString fails on Nothing.
        G_Main.CloseOtherForm(Me.Tag.ToString)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub frmTianYaContent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Text size and font come from user settings each time the form opens; with an empty URL
        ' the form only applies them and fetches nothing.
        Me.texteditorDetail.ZoomFactor = My.Settings.TextSize
        Me.texteditorDetail.Font = My.Settings.DefaultFont
        If _URL <> "" Then
            iniBackGroundSearch()
            startRunBGSearch()
            ProgressBar1.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Handlers are attached here, so this must run once before the first RunWorkerAsync; a second
    ''' call would attach them again and each event would run its handler twice.
    ''' </summary>
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf Me.bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf Me.bwAsyncSearch_DoWork
    End Sub
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
        ' Exceptions are passed on, so the completion handler receives them in Error.
        e.Result = GetSourceHtml(_URL)
    End Sub
    Public Sub startRunBGSearch()
        Try
            ' While a fetch is running, a call cancels it rather than starting another, so nothing
            ' is queued; the completion handler then sees e.Cancelled and skips parsing.
            If m_AsyncWorkerSearch.IsBusy Then
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            Dim boldFont As New Font(Me.DVList.DefaultCellStyle.Font, FontStyle.Bold)
            ' On a failed fetch only the message is shown; PictureBox2 and the progress bar stay
            ' visible and no further page is requested.
            If Not (e.Error Is Nothing) Then
                MessageBox.Show(e.Error.Message)
                Return
            End If
            If PictureBox2.Visible Then PictureBox2.Visible = False
            If e.Cancelled Then
                '自动取消和手动取消
            Else
                If Not e.Result.ToString = "" Then
                    Dim m_DataGetImg As String = ""
                    Dim m_DataNextPage As String = ""
                    Dim m_WebContentGetLink As New VIPSearch.BookGet
                    ' TianYaContent gets the page URL and its HTML and returns the record string;
                    ' m_DataGetImg is checked after the call, and when non-empty a frmSwf is
                    ' docked and told to download it.
                    m_DataNextPage = m_WebContentGetLink.TianYaContent(_URL, e.Result.ToString, m_DataGetImg)
                    If Not m_DataGetImg = "" Then
                        Dim frmswfctl As New frmSwf
                        frmswfctl.mImage = m_DataGetImg
                        frmswfctl.Show(G_Main.DockPanel)
                        frmswfctl.stratDownFile()
                    End If
                    ' The parsed result is a list of "◆"-separated records. Only posts, whose
                    ' header and body make seven "▓" fields, become rows; the six-field record of
                    ' the page-link bar (no post time) is passed over.
                    Dim MsSearchArray() As String = m_DataNextPage.Split("◆")
                    Dim ListCount As Integer = 0
                    Dim next_page As String = ""
                    Try
                        For Each data As String In MsSearchArray
                            ' A record "f0▓f1▓f2▓nx▓head▓body▓1" splits into seven fields: nx is
                            ' field 3, head is field 4, body is field 5, and the flag is field 6.
                            If data.Split("▓").Length > 6 Then
                                Dim readarray() As String = data.Split("▓")
                                If next_page = "" Then
                                    ' Only the first qualifying record sets next_page; field 3 of
                                    ' later records is stored in their rows but not followed.
                                    next_page = readarray(3)
                                End If
                                ' Flag "1" records get 1 in column 8 and red text in column 1, and
                                ' their header and body are appended to the editor; other records
                                ' go only into the grid.
                                If readarray(6) = "1" Then
                                    Me.DVList.Rows.Add(ImageListFlag.Images(2), readarray(5), readarray(5).Length, "0", readarray(4), "1", "", readarray(3), "1", readarray(5), "0", "")
                                    DVList.Rows(DVList.RowCount - 1).Cells(1).Style.ForeColor = Color.Red
                                    texteditorDetail.AppendText(readarray(4) + ControlChars.NewLine + readarray(5) + ControlChars.NewLine)

                                Else
                                    Me.DVList.Rows.Add(ImageListFlag.Images(2), readarray(5), readarray(5).Length, "0", readarray(4), "1", "", readarray(3), "0", readarray(5), "0", "")
                                End If
                                ' The row just added is always the last one, so RowCount - 1
                                ' addresses it.
                                DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.Font = boldFont
                                ListCount += 1
                            End If
                        Next
                    Catch ex As Exception
                        ShowStandardError(ex, "tianya dowith")
                    End Try

                    ' next_page becomes _URL before the restart because DoWork reads _URL; the
                    ' progress bar stays up until a page yields no next_page.
                    If Not next_page = "" Then
                        _URL = next_page
                        startRunBGSearch()
                    Else
                        ProgressBar1.Visible = False
                    End If
                End If
            End If
        Catch ex As Exception
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted")
        End Try
    End Sub
   
End Class
