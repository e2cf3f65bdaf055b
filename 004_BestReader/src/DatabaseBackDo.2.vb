Imports System.ComponentModel
''' <summary>
''' Runs one database query, web download or file read per request on a BackgroundWorker, then hands
''' the result back to the form or object that asked for it. The caller fills mType and the fields
''' that type reads, then calls startRunBGSearch. DoWork picks the work by mType, and
''' RunWorkerCompleted picks by the same mType where the result goes.
''' </summary>
Public Class DatabaseBackDo
    ''' <summary>
    ''' The handlers are attached once in the constructor, so starting the same instance again does
    ''' not attach them a second time.
    ''' </summary>
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker '后台线程 异步 搜索
    ''' <summary>
    ''' The same value chooses a branch in both DoWork and RunWorkerCompleted. A type missing from
    ''' DoWork leaves the result Nothing, and a type missing from RunWorkerCompleted is simply not
    ''' handed on.
    ''' </summary>
    Public mType As String = ""
    Public mName As String = ""
    Public mTable As String = ""
    Public mKey As String = ""
    Public mKeyValue As String = ""
    Public mUpdatefield As String = "" 'update 字段
    Public mUpdateValue As String = "" 'update Value
    ''' <summary>
    ''' Passed unchanged, with mTable and mKey, to AddNew for the insert cases.
    ''' </summary>
    Public mValue(,) As String = Nothing
    Public mSql As String = ""
    Public mForm As Form = Nothing
    Public mUrl As String = ""
    ''' <summary>
    ''' Two cases use this grid: "add" writes the new id into it, and "saveChapContent" reads every
    ''' row from it.
    ''' </summary>
    Public mDVlist As DataGridView = Nothing
    Public mRow As Integer = 0
    ''' <summary>
    ''' Connection parameters for the remote-user, score, desk and ranking cases; the local cases
    ''' pass sysParams instead.
    ''' </summary>
    Public sysParamsRe As String()
    Public mObject As Object = Nothing
    ''' <summary>
    ''' Used only by "ChapUpdate_select", whose list is refreshed from the returned data.
    ''' </summary>
    Public myChapUpdate As ChapUpdate = Nothing
    Public Sub New()
        iniBackGroundSearch()
    End Sub
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub
    ''' <summary>
    ''' Runs on a thread-pool thread and reads only the fields set before the start. Every exception
    ''' is caught here, so RunWorkerCompleted sees no Error and gets whatever e.Result held at the
    ''' time, which for most cases is Nothing.
    ''' </summary>
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim worker As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            Select Case mType
                Case "add", "ChapUpdate_add" '更新数据库
                    ' The completion handler treats this result as a DataSet whose first table
                    ' holds the inserted row with its BC_ID.
                    e.Result = DBBase.AppDB.AddNew(sysParams, mTable, mKey, mValue, True)

                Case "Re_Tuser_add", "T_OnLine_Desk"
                    e.Result = DBBase.AppDB.AddNew(sysParamsRe, mTable, mKey, mValue, True)
                Case "ChapUpdate_select", "frmNovelConetnt_select"
                    e.Result = DBBase.AppDB.getDataSet(sysParams, mSql)
                Case "getQuipDS"
                    e.Result = DBBase.AppDB.getDataSet(sysParams, mSql)
                Case "getRemoteUser", "getRemoteUserInfo", "addFenShu", "getRemoteXiaoshuo", "ShouGong_addFenShu", "OnlineDesk", "updateOnLineDesk", "ShouGong_KouFenShu", "getZuiBang"
                    e.Result = DBBase.AppDB.getDataSet(sysParamsRe, mSql)
                Case "frmNovelConetnt_getChap", "frmNovelConetnt_getChapText", "frmNovelConetnt_getChapTextValue", "Niubb", "SinaSearch", "shulou" '从网上 抓取字数 建立章节列表
                    ' A page that can't be fetched is logged below and reads as empty, which the callers answer.
                    e.Result = ""
                    ' The checks run in order, so a URL that contains both "douban" and "shulou"
                    ' is read as UTF-8, not through GetHtml.
                    If mUrl.IndexOf("douban") > -1 Then
                        e.Result = GetSourceUtf8(mUrl)
                    ElseIf mUrl.IndexOf("shulou") > -1 Then
                        e.Result = GetHtml(mUrl)
                    Else
                        e.Result = GetSourceHtml(mUrl)
                    End If
                ' Unlike "shulou", this case always uses GetSourceHtml, whatever the URL holds.
                Case "shulou1"
                    e.Result = ""
                    e.Result = GetSourceHtml(mUrl)
                Case "getADText", "getADPicture", "getADFlash"
                    e.Result = GetSourceUtf8(mUrl)
                Case "ChapDownload_update"
                    ' There is no completion branch for this type, so the update result is not
                    ' passed to anyone.
                    e.Result = Database.update_Table(mTable, mKey, mKeyValue, mUpdatefield, mUpdateValue)
                Case "saveChapContent"
                    ' The grid cells have to be read on the UI thread, so getChapContent is
                    ' marshalled there. The worker waits until the whole text has been built.
                    e.Result = mDVlist.Invoke(New Func(Of String)(AddressOf getChapContent))
                Case "getFileContent"
                    ' mName is the file path here, and the text is decoded with the system's
                    ' default ANSI code page.
                    e.Result = My.Computer.FileSystem.ReadAllText(mName, System.Text.Encoding.Default)
                Case "frmWebRead"
                    ' The form's method is called directly on the worker thread. For
                    ' "frmWebReadNext" its result is not handed on after completion.
                    Dim tfrm As frmWebRead = mForm
                    e.Result = tfrm.getInidata()
                Case "frmWebReadNext"
                    Dim tfrm1 As frmWebRead = mForm
                    e.Result = tfrm1.getNextContent()
            End Select
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork AutoUpdate")
        End Try
    End Sub
    ''' <summary>
    ''' A call made while a run is in progress starts nothing and only asks for cancellation. DoWork
    ''' never sets e.Cancel, so that run finishes and its result is delivered as usual.
    ''' </summary>
    Public Sub startRunBGSearch()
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
    ''' Raised on the thread that started the worker, normally the UI thread, which is why forms and
    ''' grids can be changed here directly.
    ''' </summary>
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If (Not e.Error Is Nothing) Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then
            Else
                Select Case mType
                    Case "add"
                        ' Writes the BC_ID of the first returned row into the "id" cell of row
                        ' mRow in the grid.
                        mDVlist.Rows(mRow).Cells("id").Value = DirectCast(e.Result, DataSet).Tables(0).Rows(0)("BC_ID").ToString
                    Case "ChapUpdate_select"
                        ' mUpdate is cleared before the list is rebuilt from the DataSet.
                        myChapUpdate.mUpdate = 0
                        myChapUpdate.getList(e.Result)
                    Case "frmNovelConetnt_select"
                        Dim tfrm As frmNovelConetnt = mForm
                        tfrm.getDVlistData(e.Result)
                    Case "frmNovelConetnt_getChap" '用于获取章节
                        Dim tfrm As frmNovelConetnt = mForm
                        tfrm.getNewChap(e.Result.ToString)
                    Case "frmNovelConetnt_getChapText" '用于获取章节
                        Dim myForm As getAllTextChap = DirectCast(mObject, getAllTextChap)
                        myForm.getNewChap(e.Result.ToString)
                    Case "frmNovelConetnt_getChapTextValue" '用于获取章节
                        Dim myForm As getAllTextChap = DirectCast(mObject, getAllTextChap)
                        myForm.getTextContent(e.Result.ToString)
                    Case "getQuipDS"
                        G_Main.getQuip(e.Result)
                    Case "getRemoteUser"
                        Dim tfrm As frmReg = mForm
                        tfrm.check_UserReg(e.Result)
                    Case "getRemoteUserInfo"
                        G_Main.getUserInfo(e.Result)
                    Case "Re_Tuser_add"
                        Dim tfrm As frmReg = mForm
                        tfrm.RegFinish(e.Result)
                    Case "getRemoteXiaoshuo"
                        ' Kept on G_Main first, so the same data is available after getUserInfo
                        ' runs.
                        G_Main.mZuiAi = e.Result
                        G_Main.getUserInfo(G_Main.mZuiAi)
                    Case "getZuiBang"
                        G_Main.mZuiAiBang = e.Result
                    Case "ChapUpdate_add" '更新数据库
                        Try
                            Dim mfrm As frmNovelConetnt = mForm
                            Dim myResultset As DataSet = e.Result
                            Dim tRow As DataRow
                            If Not myResultset Is Nothing Then
                                If myResultset.Tables(0).Rows.Count > 0 Then
                                    ' The current cell moves to the last existing row before the
                                    ' new chapters are added.
                                    If mfrm.DVList.RowCount > 0 Then mfrm.DVList.CurrentCell = mfrm.DVList.Rows(mfrm.DVList.RowCount - 1).Cells(1)
                                    ' One bold font is built per batch and shared by every row
                                    ' marked bold.
                                    Dim boldfont As New System.Drawing.Font(mfrm.DVList.DefaultCellStyle.Font, System.Drawing.FontStyle.Bold)
                                    For Each tRow In myResultset.Tables(0).Rows
                                        ' A chapter with no content gets flag image 2. Otherwise
                                        ' the image index is BC_FLAG, so a BC_FLAG of "1" shows
                                        ' Images(1).
                                        If tRow("BC_CONTENT").ToString = "" Then
                                            ' The argument order has to follow the DVList column
                                            ' order. If BC_SCROE is not numeric, CInt throws and
                                            ' the error is reported at the inner catch.
                                            mfrm.DVList.Rows.Add(mfrm.ImageListFlag.Images(2), tRow("BC_TITLE").ToString, tRow("BC_SIZE").ToString, CInt(tRow("BC_SCROE").ToString), tRow("BC_DATE").ToString, tRow("BC_BOLD").ToString, tRow("BC_SORT").ToString, tRow("BC_LINK").ToString, tRow("BC_STATUS").ToString, tRow("BC_CONTENT").ToString, tRow("BC_FLAG").ToString, tRow("BC_ID").ToString)
                                        Else
                                            mfrm.DVList.Rows.Add(mfrm.ImageListFlag.Images(CInt(tRow("BC_FLAG").ToString)), tRow("BC_TITLE").ToString, tRow("BC_SIZE").ToString, CInt(tRow("BC_SCROE").ToString), tRow("BC_DATE").ToString, tRow("BC_BOLD").ToString, tRow("BC_SORT").ToString, tRow("BC_LINK").ToString, tRow("BC_STATUS").ToString, tRow("BC_CONTENT").ToString, tRow("BC_FLAG").ToString, tRow("BC_ID").ToString)
                                        End If

                                        ' Any value other than "0" counts as set: BC_BOLD makes
                                        ' the row bold and BC_FLAG makes its text red.
                                        If tRow("BC_BOLD").ToString <> "0" Then
                                            mfrm.DVList.Rows(mfrm.DVList.RowCount - 1).DefaultCellStyle.Font = boldfont
                                        End If
                                        If tRow("BC_FLAG").ToString <> "0" Then
                                            mfrm.DVList.Rows(mfrm.DVList.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                                        End If

                                    Next
                                    ' The header shows the new total; for 25 rows it reads "章节列表 共
                                    ' 25 章".
                                    mfrm.DVList.Columns(1).HeaderText = "章节列表 共 " & mfrm.DVList.RowCount.ToString & " 章"
                                    ' Once the rows are listed, a ChapDownload starts for the same
                                    ' book, grid, progress bar and URL.
                                    Dim t As New ChapDownload
                                    t.BOOKID = mfrm.BOOKID
                                    t.DVList = mfrm.DVList
                                    t.UpForm = mfrm
                                    t.PBar = mfrm.ProgressBar1
                                    t.URL = mfrm.URL
                                    t.startRunBGSearch()
                                End If

                            End If
                        Catch ex As Exception
                            ShowStandardError(ex, "ChapUpdate_add")
                        End Try
                    Case "saveChapContent"
                        Dim tfiletext As String = e.Result.ToString
                        Dim tfrm As frmNovelConetnt = mForm
                        tfrm.saveBook(tfiletext)
                    Case "addFenShu"
                        ' Once the score update finishes, the whole application closes.
                        Application.Exit()
                    Case "ShouGong_addFenShu"
                        G_Main.FenShu.Visible = False
                        MsgBox("积分更新成功，每天只允许更新一次!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "系统提示")
                    Case "getFileContent"
                        Dim tfrm As frmBookSplit = mForm
                        tfrm.RichTextBox1.Text = e.Result.ToString
                        tfrm.PictureBox2.Visible = False
                        ' The split is started by calling the button handler directly, with
                        ' Nothing as sender and args.
                        tfrm.Button1_Click(Nothing, Nothing)
                    Case "OnlineDesk"
                        Dim myform As OnlineDesk = mObject
                        myform.getOnlineDesk(e.Result)
                    Case "T_OnLine_Desk"
                        Dim myform As MyDesk = mObject
                        ' The insert result is ignored here; the desk just reloads its own data.
                        myform.OnlineDesk1.getOnlineDeskDS()
                    Case "Niubb"
                        Dim myform As Search_Niubb = mObject
                        myform.getBookInfo(e.Result.ToString)
                    Case "SinaSearch"
                        Dim myform As SinaSearch = mObject
                        myform.getBookInfo(e.Result.ToString)
                    Case "shulou", "shulou1"
                        Dim myform As shulouSearch = mObject
                        myform.getBookInfo(e.Result.ToString)
                    Case "getADText"
                        Dim myFrm As ADText = mObject
                        myFrm.getADDs(e.Result.ToString)
                    Case "getADPicture"
                        Dim myFrm As ADPicture = mObject
                        myFrm.getADDs(e.Result.ToString)
                    Case "getADFlash"
                        ADGetFlash.getADDsFlash(e.Result.ToString)
                    Case "frmWebRead"
                        Dim myFrm As frmWebRead = mForm
                        myFrm.getStartRead()
                End Select
            End If
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_RunWorkerCompleted")
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the UI thread through the Invoke call in DoWork. Each row adds "title ( count )",
    ''' then the content and a blank line, then a dashed separator. A row titled "A" with count
    ''' "100" and content "x" gives "A ( 100 )", "x", an empty line and the dashes.
    ''' </summary>
    Private Function getChapContent() As String
        Dim mHistoryDeskList As String = ""
        Try
            If mDVlist.RowCount > 0 Then
                Dim i As Integer
                For i = 0 To mDVlist.RowCount - 1 Step 1
                    mHistoryDeskList = mHistoryDeskList & mDVlist.Rows(i).Cells("标题").Value.ToString & " ( " & mDVlist.Rows(i).Cells("字数").Value.ToString & " )" & vbCrLf

                    mHistoryDeskList = mHistoryDeskList & mDVlist.Rows(i).Cells("content").Value.ToString & vbCrLf & vbCrLf
                    mHistoryDeskList = mHistoryDeskList & "----------------------------------------------------------------------------------------------------------------" & vbCrLf
                Next

            End If
        Catch ex As Exception
            ' If a cell is missing or null, the error is reported and the text built so far is
            ' still returned.
            ShowStandardError(ex, "TxtBookToolStripMenuItem_Click")
        End Try
        ' An empty grid gives an empty string, which saveBook then receives.
        Return mHistoryDeskList
    End Function
End Class
