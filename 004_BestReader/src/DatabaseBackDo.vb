' Runs one database, web, file or grid-reading job on a background worker and then hands the
' result to a form or to G_Main. Callers fill the public fields, with mType choosing the job and
' the others supplying table, key, values, SQL, URL, file name, grid, row and target form, and
' then call startRunBGSearch. DoWork picks the operation from mType and stores its return value in
' e.Result. RunWorkerCompleted switches on the same mType to decide where that result goes. Both
' handlers read the shared fields, so they must stay unchanged until the run completes.
Imports System.ComponentModel
Public Class DatabaseBackDo
    ''' <summary>
    ''' Created once per instance and wired in the constructor, so one instance runs at most one job
    ''' at a time.
    ''' </summary>
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Selects the job in both handlers; a value matched by neither Select leaves e.Result unset
    ''' and triggers no completion action.
    ''' </summary>
    Public mType As String = ""
    Public mName As String = ""
    Public mTable As String = ""
    Public mKey As String = ""
    Public mKeyValue As String = ""
    Public mUpdatefield As String = ""
    Public mUpdateValue As String = ""
    Public mValue(,) As String = Nothing
    Public mSql As String = ""
    Public mForm As System.Windows.Forms.Form = Nothing
    Public mUrl As String = ""
    Public mDVlist As System.Windows.Forms.DataGridView = Nothing
    ''' <summary>
    ''' Index of the mDVlist row whose "id" cell receives the new key after an "add" job.
    ''' </summary>
    Public mRow As Integer = 0
    ''' <summary>
    ''' Connection parameters used by "Re_Tuser_add" and the remote-user jobs, while the other
    ''' database jobs pass sysParams.
    ''' </summary>
    Public sysParamsRe() As String
    ''' <summary>
    ''' Must be set before a "ChapUpdate_select" run, because completion calls into it.
    ''' </summary>
    Public myChapUpdate As ChapUpdate = Nothing
    Sub New()
        iniBackGroundSearch()
    End Sub
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True

        ' Handlers are attached only here, and the constructor calls this once, so each event
        ' fires a single handler.
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork

    End Sub
    ''' <summary>
    ''' Runs on a pool thread. Exceptions are caught and reported here, so they reach the completed
    ''' handler as an unset Result rather than through e.Error.
    ''' </summary>
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
            Select Case mType
                Case "add", "ChapUpdate_add"
                    ' Completion reads the returned value as a DataSet, taking BC_ID from its
                    ' first table for "add" and the added rows for "ChapUpdate_add".
                    e.Result = DBBase.AppDB.AddNew(sysParams, mTable, mKey, mValue, True)
                Case "Re_Tuser_add"
                    e.Result = DBBase.AppDB.AddNew(sysParamsRe, mTable, mKey, mValue, True)
                Case "ChapUpdate_select", "frmNovelConetnt_select", "getQuipDS"
                    e.Result = DBBase.AppDB.getDataSet(sysParams, mSql)
                Case "getRemoteUser", "getRemoteUserInfo", "addFenShu", "getRemoteXiaoshuo", "ShouGong_addFenShu"
                    e.Result = DBBase.AppDB.getDataSet(sysParamsRe, mSql)
                Case "frmNovelConetnt_getChap"
                    e.Result = GetSourceHtml(mUrl)
                Case "ChapDownload_update"
                    e.Result = Database.update_Table(mTable, mKey, mKeyValue, mUpdatefield, mUpdateValue)
                Case "saveChapContent"
                    ' Grid cells belong to the UI thread, so Invoke runs getChapContent there
                    ' while this worker thread waits for the returned string.
                    e.Result = mDVlist.Invoke(New Func(Of String)(AddressOf getChapContent))
                Case "getFileContent"
                    ' Encoding.Default reads the file with the system's default code page.
                    e.Result = My.Computer.FileSystem.ReadAllText(mName, System.Text.Encoding.Default)
            End Select
        Catch ex As Exception
            modfunction.ShowStandardError(ex, "bwAsyncSearch_DoWork AutoUpdate")
        End Try
    End Sub

    ''' <summary>
    ''' While a job is still running, a call only requests cancellation and does not start the new
    ''' job, so the caller has to call again after completion.
    ''' </summary>
    Public Sub startRunBGSearch()
        Try
            If m_AsyncWorkerSearch.IsBusy Then
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
            modfunction.ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub

    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Runs on the thread that called RunWorkerAsync, so form updates here are valid only when
        ' started from the UI thread. Exceptions go to the error log.
        Try
            ' Checks the error first, then cancellation, which deliberately does nothing, and only
            ' dispatches on mType for a normal finish.
            If Not e.Error Is Nothing Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then
            Else
                Select Case mType
                    Case "add"
                        ' Writes the new key back into row mRow of the grid, taking BC_ID from the
                        ' first row of the first table.
                        mDVlist.Rows(mRow).Cells("id").Value = CType(e.Result, DataSet).Tables(0).Rows(0).Item("BC_ID").ToString
                    Case "ChapUpdate_select"
                        ' mUpdate is reset to 0 before the list is handed over.
                        myChapUpdate.mUpdate = 0
                        myChapUpdate.getList(CType(e.Result, DataSet))
                    Case "frmNovelConetnt_select"
                        Dim aaa As frmNovelConetnt = CType(mForm, frmNovelConetnt)
                        aaa.getDVlistData(CType(e.Result, DataSet))
                    Case "frmNovelConetnt_getChap"
                        Dim aaa As frmNovelConetnt = CType(mForm, frmNovelConetnt)
                        aaa.getNewChap(e.Result.ToString)
                    Case "getQuipDS"
                        G_Main.getQuip(CType(e.Result, DataSet))
                    Case "getRemoteUser"
                        Dim aaa As frmReg = CType(mForm, frmReg)
                        aaa.check_UserReg(CType(e.Result, DataSet))
                    Case "getRemoteUserInfo"
                        G_Main.getUserInfo(CType(e.Result, DataSet))
                    Case "Re_Tuser_add"
                        Dim aaa As frmReg = CType(mForm, frmReg)
                        aaa.RegFinish()
                    Case "getRemoteXiaoshuo"
                        ' The DataSet is kept in G_Main.mZuiAi before being passed on, so it stays
                        ' available after this call.
                        G_Main.mZuiAi = CType(e.Result, DataSet)
                        G_Main.getUserInfo(G_Main.mZuiAi)
                    Case "ChapUpdate_add"
                        ' Inner Try reports failures under the label "ChapUpdate_add" instead of
                        ' the outer handler's label.
                        Try
                            Dim aaa As frmNovelConetnt = CType(mForm, frmNovelConetnt)
                            Dim myDS As DataSet = CType(e.Result, DataSet)
                            If Not myDS Is Nothing Then
                                ' Rows are appended and a download started only when the query
                                ' returned at least one row.
                                If myDS.Tables(0).Rows.Count > 0 Then

                                    ' Moves the current cell to column 1 of the last row already
                                    ' in the grid, before any new rows are appended.
                                    aaa.DVList.CurrentCell = aaa.DVList.Rows(aaa.DVList.RowCount - 1).Cells(1)
                                    ' One bold font object is built from the grid's default font
                                    ' and shared by every bold row.
                                    Dim f As Font = New Font(aaa.DVList.DefaultCellStyle.Font, FontStyle.Bold)
                                    For Each mR As DataRow In myDS.Tables(0).Rows
                                        ' An empty BC_CONTENT always gets icon 2; otherwise
                                        ' BC_FLAG picks the icon, so a flag of "1" shows
                                        ' Images(1).
                                        If mR.Item("BC_CONTENT").ToString = "" Then
                                            aaa.DVList.Rows.Add(aaa.ImageListFlag.Images(2), mR.Item("BC_TITLE").ToString, mR.Item("BC_SIZE").ToString, CInt(mR.Item("BC_SCROE").ToString), mR.Item("BC_DATE").ToString, mR.Item("BC_BOLD").ToString, mR.Item("BC_SORT").ToString, mR.Item("BC_LINK").ToString, mR.Item("BC_STATUS").ToString, mR.Item("BC_CONTENT").ToString, mR.Item("BC_FLAG").ToString, mR.Item("BC_ID").ToString)
                                        Else
                                            aaa.DVList.Rows.Add(aaa.ImageListFlag.Images(CInt(mR.Item("BC_FLAG").ToString)), mR.Item("BC_TITLE").ToString, mR.Item("BC_SIZE").ToString, CInt(mR.Item("BC_SCROE").ToString), mR.Item("BC_DATE").ToString, mR.Item("BC_BOLD").ToString, mR.Item("BC_SORT").ToString, mR.Item("BC_LINK").ToString, mR.Item("BC_STATUS").ToString, mR.Item("BC_CONTENT").ToString, mR.Item("BC_FLAG").ToString, mR.Item("BC_ID").ToString)
                                        End If
                                        ' Any BC_BOLD other than "0" makes the new last row bold,
                                        ' and any BC_FLAG other than "0" turns it red.
                                        If mR.Item("BC_BOLD").ToString <> "0" Then
                                            aaa.DVList.Rows(aaa.DVList.RowCount - 1).DefaultCellStyle.Font = f
                                        End If
                                        If mR.Item("BC_FLAG").ToString <> "0" Then
                                            aaa.DVList.Rows(aaa.DVList.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                                        End If
                                    Next
                                    ' The count covers every row in the grid, including rows
                                    ' present before this append.
                                    aaa.DVList.Columns(1).HeaderText = "章节列表 共 " & aaa.DVList.RowCount.ToString & " 章"
                                    ' Hands the form's book id, grid, progress bar and URL to a
                                    ' ChapDownload and starts it, so the download follows the list
                                    ' refresh.
                                    Dim myChapDownload As ChapDownload = New ChapDownload
                                    myChapDownload.BOOKID = aaa.BOOKID
                                    myChapDownload.DVList = aaa.DVList
                                    myChapDownload.UpForm = aaa
                                    myChapDownload.PBar = aaa.ProgressBar1
                                    myChapDownload.URL = aaa.URL
                                    myChapDownload.startRunBGSearch()
                                End If
                            End If


                        Catch ex As Exception
                            modfunction.ShowStandardError(ex, "ChapUpdate_add")
                        End Try

                    Case "saveChapContent"
                        Dim mystr As String = e.Result.ToString
                        Dim aaa As frmNovelConetnt = CType(mForm, frmNovelConetnt)

                        aaa.saveBook(mystr)
                    Case "addFenShu"
                        ' Finishing an "addFenShu" job ends the application.
                        Application.Exit()
                    Case "ShouGong_addFenShu"
                        G_Main.FenShu.Visible = False
                        MsgBox("积分更新成功，每天只允许更新一次!", MsgBoxStyle.Information, "系统提示")
                    Case "getFileContent"
                        Dim aaa As frmBookSplit = CType(mForm, frmBookSplit)
                        aaa.RichTextBox1.Text = e.Result.ToString
                        aaa.PictureBox2.Visible = False
                        ' After the text is loaded, the button handler runs with Nothing for both
                        ' sender and arguments.
                        aaa.Button1_Click(Nothing, Nothing)
                End Select
            End If

        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_RunWorkerCompleted")
        End Try
    End Sub

    ''' <summary>
    ''' Called through Invoke on the grid's thread. For each row it appends the 标题 value with the 字数
    ''' value in parentheses, then the content, a blank line and a dashed separator. For two rows it
    ''' returns two such blocks. An empty grid returns "", and an exception returns the text built
    ''' so far.
    ''' </summary>
    Private Function getChapContent() As String
        Dim mystr As String = ""
        Try
            If mDVlist.RowCount > 0 Then
                For i As Integer = 0 To mDVlist.RowCount - 1
                    mystr = mystr & mDVlist.Rows(i).Cells("标题").Value.ToString & " ( " & mDVlist.Rows(i).Cells("字数").Value.ToString & " )" + vbCrLf
                    mystr = mystr & mDVlist.Rows(i).Cells("content").Value.ToString + vbCrLf + vbCrLf
                    mystr = mystr & "----------------------------------------------------------------------------------------------------------------" + vbCrLf
                Next
            End If
        Catch ex As Exception
            ShowStandardError(ex, "TxtBookToolStripMenuItem_Click")
        End Try
        Return mystr
    End Function
End Class
