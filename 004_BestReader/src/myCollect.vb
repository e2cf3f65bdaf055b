''' <summary>
''' Lists the books stored in the TBOOK table in the DVList grid and lets the user open, flag, move
''' and delete them. A BackgroundWorker runs getBookList off the UI thread. Its completion handler
''' stores the DataSet in mDS and calls getColletcList, which filters mDS into the grid, rebuilds
''' the main form's type menu and then enables Timer1; the first tick starts one ChapUpdate run.
''' Grid clicks write single TBOOK fields through update_Table and then request a new load through
''' the main form's MyCollect1. Query must be set before a load, and mBooDel tells the next
''' completed load to refresh mDS without redrawing the grid.
''' </summary>
Public Class myCollect
    ''' <summary>
    ''' The handlers are attached only in iniBackGroundSearch, which the Load handler calls, so
    ''' loads must start after Load.
    ''' </summary>
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    Dim mSearchUrl As String = ""
    Dim mSearchLink As String = ""
    Dim mIPage As Integer = 1
    Dim mIRows As Integer = 0
    Dim mIntTab As Integer = 0
    ''' <summary>
    ''' Latest loaded book table, read by getColletcList; it is replaced on every successful load,
    ''' including the quiet load that follows a delete.
    ''' </summary>
    Public mDS As DataSet = Nothing
    ''' <summary>
    ''' Set on the first timer tick so that the automatic chapter update runs only once while this
    ''' control exists.
    ''' </summary>
    Dim mBooCheck As Boolean = False
    ''' <summary>
    ''' Set when a load is requested while another is running; the completion handler then discards
    ''' that result and starts a fresh load.
    ''' </summary>
    Dim mBooReload As Boolean = False
    ''' <summary>
    ''' When True, the next completed load only stores mDS and returns, because the delete handler
    ''' has already removed the rows from the grid.
    ''' </summary>
    Public mBooDel As Boolean = False
    ''' <summary>
    ''' Must run only once, because each call adds both handlers again and every event would then
    ''' run them repeatedly.
    ''' </summary>
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork

    End Sub
    ''' <summary>
    ''' Runs on the worker thread. getBookList catches its own errors, so e.Error stays Nothing and
    ''' a failed query reaches the completion handler as a Nothing result.
    ''' </summary>
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim worker As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            e.Result = getBookList()

        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork myCollect")
        End Try
    End Sub
    ''' <summary>
    ''' _Query is pasted unquoted into the WHERE clause as the B_STATUS value, so Query "1" gives
    ''' "where b_status=1". Rows come back newest-created first, which is why writing Now into
    ''' B_CREATE_DATE moves a book to the top. The method returns Nothing after showing the error if
    ''' the query fails.
    ''' </summary>
    Private Function getBookList() As DataSet
        Dim ds As DataSet = Nothing
        Try
            Dim strQuery As String = "SELECT B_ID, B_NAME, B_AUTHOR, B_TYPE, B_REMARK, B_NEW_CHAP, B_SIZE,B_UPDATE_DATE, B_BIGTYPE, B_WEB, B_LINK,B_STATUS,B_DOWITH,B_FLAG FROM TBOOK  where b_status=" & _Query & " ORDER BY B_CREATE_DATE DESC"
            ds = DBBase.AppDB.getDataSet(sysParams, strQuery)
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
        Return ds
    End Function
    Public Sub startRunBGSearch()
        Try

            ' While a load is running, this call requests cancellation and marks a reload that
            ' starts once the running load completes. DoWork never checks CancellationPending, so
            ' the running load still completes, and its result is passed over for the reload.
            If m_AsyncWorkerSearch.IsBusy Then
                mBooReload = True
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch myCollect")

        End Try
    End Sub
    ''' <summary>
    ''' Sets fixed widths for the status image column (0), the type column (2) and the auto-update
    ''' image column (7). Those columns must already exist when Load runs.
    ''' </summary>
    Private Sub setDVWidth()
        With DVList
            .Columns(0).Width = 25
            .Columns(2).Width = 72
            .Columns(7).Width = 25
        End With
    End Sub
    ''' <summary>
    ''' The reload check comes first so that the result of a superseded load is never shown. The
    ''' error path and the mBooDel path leave by Exit Sub, so on those paths PictureBox2 is not
    ''' hidden and Timer1 is not re-enabled.
    ''' </summary>
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If mBooReload Then
                mBooReload = False
                m_AsyncWorkerSearch.RunWorkerAsync()
                Exit Sub
            End If
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
                Exit Sub
            ElseIf e.Cancelled Then

            Else
                ' The result is Nothing when the query failed, and getColletcList then leaves the
                ' grid unchanged.
                Dim ds As DataSet = e.Result
                mDS = ds
                If mBooDel Then
                    mBooDel = False
                    Exit Sub
                End If
                getColletcList("")
                ' The timer is enabled after every full load, but its tick starts the chapter
                ' update only the first time.
                Timer1.Enabled = True
            End If
            PictureBox2.Visible = False
        Catch ex As Exception
            ShowStandardError(ex, "bwAsync1_RunWorkerCompleted myCollect")
        End Try
    End Sub
    ''' <summary>
    ''' Status value used in the load query. CellClick also checks it: when it trims to "1", a
    ''' column-0 click refreshes the creation date instead of changing the status.
    ''' </summary>
    Public Property Query() As String
        Get
            Return _Query
        End Get
        Set(ByVal value As String)
            _Query = value
        End Set
    End Property
    Dim _Query As String = ""
    ''' <summary>
    ''' strQuery is a DataTable.Select filter on mDS, not a database query. An empty filter selects
    ''' every row and also rebuilds G_Main.ContextMenuStrip1 with the all-items entry, a separator
    ''' and one entry per distinct B_TYPE.
    ''' </summary>
    Public Sub getColletcList(ByVal strQuery As String)
        Dim ds As DataSet = mDS
        ' The all-items menu text, or an empty type, becomes "1=1". That filter matches every row
        ' but is not "", so the menu is left as it is.
        If strQuery = "B_TYPE='所有收藏'" Or strQuery = "B_TYPE=''" Then
            strQuery = "1=1"
        End If
        If Not ds Is Nothing Then
            ' The grid is cleared only when the table has rows. With zero rows it keeps whatever
            ' it showed before.
            If ds.Tables(0).Rows.Count > 0 Then
                DVList.Rows.Clear()
                Dim iRows As Integer


                If strQuery = "" Then
                    G_Main.ContextMenuStrip1.Items.Clear()
                    G_Main.ContextMenuStrip1.Items.Add("所有收藏")
                    G_Main.ContextMenuStrip1.Items(0).Image = G_Main.imageListMain.Images(0)
                    G_Main.ContextMenuStrip1.Items.Add("-")
                End If
                iRows = 0

                For Each ro As DataRow In ds.Tables(0).Select(strQuery)
                    ' Web links are lowercased (a file path keeps its case), two hosts are rewritten;
                    ' the book is opened and checked for updates with this link. B_LINK is unchanged.
                    Dim strLink As String = ro("B_LINK").ToString
                    If strLink.ToLower.IndexOf("http://") > -1 Then strLink = strLink.ToLower
                    strLink = strLink.Replace("pashu8.com", "pashu.org")
                    strLink = strLink.Replace("zuilu.com", "bingdi.com")
                    ' Each row fills nine columns: 0 status image, 1 name, 2 type, 3 ID, 4 link, 5
                    ' status, 6 saved position, 7 auto-update image, 8 remark. Status "0" shows
                    ' image 1 with the transfer tooltip, and any other status shows image 0 with
                    ' the move-to-top tooltip.
                    If ro("B_STATUS").ToString = "0" Then

                        ' Cell 7's Tag drives the column-7 toggle. It is "-1" for e-book rows,
                        ' which cannot be toggled; "0" with image 7 when B_FLAG is "0"; and "1"
                        ' with image 8 for any other B_FLAG.
                        If ro("B_TYPE").ToString = "电子书" Then
                            DVList.Rows.Add(ImageListFlag.Images(1), ro("B_NAME").ToString, ro("B_TYPE").ToString, ro("B_ID").ToString, strLink, ro("B_STATUS").ToString, ro("B_DOWITH").ToString, ImageListFlag.Images(9), ro("B_REMARK").ToString)
                            DVList.Rows(DVList.RowCount - 1).Cells(0).ToolTipText = "转移到正式收藏"
                            DVList.Rows(DVList.RowCount - 1).Cells(7).Tag = "-1"
                            DVList.Rows(DVList.RowCount - 1).Cells(2).Tag = ro("B_TYPE").ToString
                        Else
                            If ro("B_FLAG").ToString = "0" Then
                                DVList.Rows.Add(ImageListFlag.Images(1), ro("B_NAME").ToString, ro("B_TYPE").ToString, ro("B_ID").ToString, strLink, ro("B_STATUS").ToString, ro("B_DOWITH").ToString, ImageListFlag.Images(7), ro("B_REMARK").ToString)
                                DVList.Rows(DVList.RowCount - 1).Cells(0).ToolTipText = "转移到正式收藏"
                                DVList.Rows(DVList.RowCount - 1).Cells(7).ToolTipText = "点击停止自动更新"
                                DVList.Rows(DVList.RowCount - 1).Cells(7).Tag = "0"
                                DVList.Rows(DVList.RowCount - 1).Cells(2).Tag = ro("B_TYPE").ToString
                            Else
                                DVList.Rows.Add(ImageListFlag.Images(1), ro("B_NAME").ToString, ro("B_TYPE").ToString, ro("B_ID").ToString, strLink, ro("B_STATUS").ToString, ro("B_DOWITH").ToString, ImageListFlag.Images(8), ro("B_REMARK").ToString)
                                DVList.Rows(DVList.RowCount - 1).Cells(0).ToolTipText = "转移到正式收藏"
                                DVList.Rows(DVList.RowCount - 1).Cells(7).ToolTipText = "点击启动自动更新"
                                DVList.Rows(DVList.RowCount - 1).Cells(7).Tag = "1"
                                DVList.Rows(DVList.RowCount - 1).Cells(2).Tag = ro("B_TYPE").ToString
                            End If
                        End If

                    Else
                        If ro("B_TYPE").ToString = "电子书" Then
                            DVList.Rows.Add(ImageListFlag.Images(0), ro("B_NAME").ToString, ro("B_TYPE").ToString, ro("B_ID").ToString, strLink, ro("B_STATUS").ToString, ro("B_DOWITH").ToString, ImageListFlag.Images(9), ro("B_REMARK").ToString)
                            DVList.Rows(DVList.RowCount - 1).Cells(0).ToolTipText = "移动到顶部"
                            DVList.Rows(DVList.RowCount - 1).Cells(7).Tag = "-1"
                            DVList.Rows(DVList.RowCount - 1).Cells(2).Tag = ro("B_TYPE").ToString
                        Else
                            If ro("B_FLAG").ToString = "0" Then
                                DVList.Rows.Add(ImageListFlag.Images(0), ro("B_NAME").ToString, ro("B_TYPE").ToString, ro("B_ID").ToString, strLink, ro("B_STATUS").ToString, ro("B_DOWITH").ToString, ImageListFlag.Images(7), ro("B_REMARK").ToString)
                                DVList.Rows(DVList.RowCount - 1).Cells(0).ToolTipText = "移动到顶部"
                                DVList.Rows(DVList.RowCount - 1).Cells(7).ToolTipText = "点击停止自动更新"
                                DVList.Rows(DVList.RowCount - 1).Cells(7).Tag = "0"
                                DVList.Rows(DVList.RowCount - 1).Cells(2).Tag = ro("B_TYPE").ToString
                            Else
                                DVList.Rows.Add(ImageListFlag.Images(0), ro("B_NAME").ToString, ro("B_TYPE").ToString, ro("B_ID").ToString, strLink, ro("B_STATUS").ToString, ro("B_DOWITH").ToString, ImageListFlag.Images(8), ro("B_REMARK").ToString)
                                DVList.Rows(DVList.RowCount - 1).Cells(0).ToolTipText = "移动到顶部"
                                DVList.Rows(DVList.RowCount - 1).Cells(7).ToolTipText = "点击启动自动更新"
                                DVList.Rows(DVList.RowCount - 1).Cells(7).Tag = "1"
                                DVList.Rows(DVList.RowCount - 1).Cells(2).Tag = ro("B_TYPE").ToString
                            End If
                        End If

                    End If
                    ' Cell 0's Tag holds B_BIGTYPE, which CellContentClick compares with
                    ' "opentxt". The delete handlers overwrite it with "del" to mark rows for
                    ' removal.
                    DVList.Rows(DVList.RowCount - 1).Cells(0).Tag = ro("B_BIGTYPE").ToString

                    ' New types are added to the menu only while the full list is being rebuilt,
                    ' and checkMenuItem keeps each type from appearing twice.
                    If strQuery = "" Then
                        If Not checkMenuItem(ro("B_TYPE").ToString) Then
                            G_Main.ContextMenuStrip1.Items.Add(ro("B_TYPE").ToString)
                        End If
                    End If
                Next

                ' Puts the current cell on the first row's name, so later CurrentCell-based
                ' handlers have a valid row.
                If DVList.RowCount > 0 Then DVList.CurrentCell = DVList.Rows(0).Cells(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scans every item of the main form's context menu, including the fixed entries. A type whose
    ''' text is "-" or equals the all-items entry is therefore treated as present and not added.
    ''' </summary>
    Private Function checkMenuItem(ByVal Name As String) As Boolean
        checkMenuItem = False
        For Each tItem As ToolStripItem In G_Main.ContextMenuStrip1.Items
            ' This is an exact match, so a type counts as present only if an item's text equals
            ' it.
            If tItem.Text = Name Then
                checkMenuItem = True
                Exit For
            End If
        Next
        Return checkMenuItem
    End Function
    ''' <summary>
    ''' The handlers must be attached before any load can start, and the column widths require the
    ''' grid columns to exist.
    ''' </summary>
    Private Sub BookSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        iniBackGroundSearch()
        setDVWidth()
    End Sub
 
    ''' <summary>
    ''' Column 0 either bumps or promotes the book. Column 7 toggles auto-update. Both act on the
    ''' current cell's row and read the book ID from cell 3.
    ''' </summary>
    Private Sub DVList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellClick
        Try
            If e.ColumnIndex = 0 Then
                mIRows = DVList.CurrentCell.RowIndex
                If mIRows > 0 Then
                    mIRows -= 1
                End If
                ' With Query "1", writing Now into B_CREATE_DATE makes the reload, which sorts by
                ' creation date descending, list this book first. Otherwise B_STATUS becomes 1,
                ' the row is removed locally, and a reload is requested.
                If _Query.Trim = "1" Then
                    update_Table("TBOOK", "B_ID", DVList.Rows(DVList.CurrentCell.RowIndex).Cells(3).Value.ToString, "B_CREATE_DATE", Now.ToString)
                    G_Main.MyCollect1.startRunBGSearch()
                Else
                    update_Table("TBOOK", "B_ID", DVList.Rows(DVList.CurrentCell.RowIndex).Cells(3).Value.ToString, "B_STATUS", "1")
                    DVList.Rows.RemoveAt(DVList.CurrentCell.RowIndex)

                    G_Main.MyCollect1.startRunBGSearch()

                End If

            ElseIf e.ColumnIndex = 7 Then
                ' Flips between "0" and "1", writing B_FLAG to match and swapping image and
                ' tooltip. E-book rows tagged "-1" match neither branch and stay unchanged.
                Dim strFlag As String = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(7).Tag.ToString
                If strFlag = "0" Then
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells(7).Tag = "1"
                    update_Table("TBOOK", "B_ID", DVList.Rows(DVList.CurrentCell.RowIndex).Cells(3).Value.ToString, "B_FLAG", "1")
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells(7).Value = ImageListFlag.Images(8)
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells(7).ToolTipText = "点击启动自动更新"
                ElseIf strFlag = "1" Then

                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells(7).Tag = "0"
                    update_Table("TBOOK", "B_ID", DVList.Rows(DVList.CurrentCell.RowIndex).Cells(3).Value.ToString, "B_FLAG", "0")
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells(7).Value = ImageListFlag.Images(7)
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells(7).ToolTipText = "点击停止自动更新"
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
            If e.ColumnIndex = 1 Then
                If DVList.Rows(e.RowIndex).Cells(4).Value.ToString.ToLower.IndexOf("http://") > -1 Or DVList.Rows(e.RowIndex).Cells(0).Tag.ToString = "opentxt" Then
                    newBook(DVList.Rows(e.RowIndex).Cells(1).Value.ToString, DVList.Rows(e.RowIndex).Cells(4).Value.ToString, DVList.Rows(e.RowIndex).Cells(3).Value.ToString, DVList.Rows(e.RowIndex).Cells(6).Value.ToString, DVList.Rows(e.RowIndex).Cells(8).Value.ToString)
                Else
                    Dim strUrl As String = DVList.Rows(e.RowIndex).Cells(4).Value.ToString
                    ' The whole file is read with the system default encoding, so a file saved in
                    ' another encoding may show garbled text.
                    Dim strContent As String = My.Computer.FileSystem.ReadAllText(strUrl, System.Text.Encoding.Default)
                    Dim myReader As New frmAllRead
                    myReader.mNovelContent = strContent
                    ' The saved position is passed only when cell 6 is numeric, so an empty
                    ' B_DOWITH leaves the reader's own default page.
                    If IsNumeric(DVList.Rows(e.RowIndex).Cells(6).Value.ToString) Then
                        myReader.mSavePage = CLng(DVList.Rows(e.RowIndex).Cells(6).Value.ToString)
                    End If
                    ' The title is the file name without its extension. For "C:\books\abc.txt"
                    ' it is "abc".
                    myReader.mNovelTitle = System.IO.Path.GetFileNameWithoutExtension(strUrl)
                    myReader.ShowDialog()
                    ' After the reader closes, its page is written back to B_DOWITH and cell 6 so
                    ' the next open resumes there. Rows with an empty ID skip this step.
                    Dim strID As String = DVList.Rows(e.RowIndex).Cells(3).Value.ToString
                    If Not strID = "" Then
                        update_Table("TBOOK", "B_ID", strID, "B_DOWITH", myReader.mSavePage)
                        G_Main.MyCollect1.startRunBGSearch()
                        DVList.Rows(e.RowIndex).Cells(6).Value = myReader.mSavePage
                    End If
                    myReader.Dispose()
                End If

            End If
        Catch ex As Exception
            ShowStandardError(ex, "myCollect")
        End Try
    End Sub
  
    ''' <summary>
    ''' A new content window is created only when G_Main.boo_ShowFormTure returns False for this
    ''' URL. The title is the name up to its first space, so "abc def" gives "abc". A name that
    ''' starts with a space keeps its full text, because IndexOf returns 0 there.
    ''' </summary>
    Private Sub newBook(ByVal name As String, ByVal url As String, ByVal ID As String, ByVal dowith As String, ByVal Remark As String)
        Try
            Dim frm As Form = Nothing
            If Not G_Main.boo_ShowFormTure(url, frm) Then
                Dim strTitle As String = ""
                If name.IndexOf(" ") > 0 Then
                    strTitle = Microsoft.VisualBasic.Left(name, name.IndexOf(" "))
                Else
                    strTitle = name
                End If
                Dim myNew As New frmNovelConetnt
                myNew.URL = url
                myNew.BOOKID = ID
                myNew.Title = strTitle
                myNew.Text = strTitle
                myNew.TabText = strTitle
                myNew.Tag = url '这里用连接地址记录打开的窗口
                myNew.DoWith = dowith
                myNew.NewChap = ""
                myNew.NewTime = ""
                myNew.SameLink = Remark
                myNew.Type = ""
                myNew.BigType = ""
                myNew.Show(G_Main.DockPanel)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "myCollect_newBook121ds11212")
        End Try
    End Sub
    ''' <summary>
    ''' Hides the picture on click; the completion handler also hides it after a load that reaches
    ''' its end.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        PictureBox2.Visible = False
    End Sub

    ''' <summary>
    ''' Clears mBooDel so the next load redraws the grid. Then it hands the grid to a new
    ''' ChapUpdate, starting at row 0.
    ''' </summary>
    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        mBooDel = False
        If DVList.RowCount > 0 Then
            Dim myUpdate As New ChapUpdate
            myUpdate.mRows = 0
            myUpdate.DVList = DVList
            myUpdate.startRunBGSearch()
        End If
    End Sub

    ''' <summary>
    ''' Works in two passes. The first tags every row with a selected cell 0 as "del". The second
    ''' walks bottom-up so that RemoveAt never shifts a row not yet visited, and deletes each book's
    ''' TBOOK_CONTENT rows before its TBOOK row.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            If MsgBox("您确定要删除所选的书籍吗？如果删除将连同下载的章节内容一同删除，取消请按 No ", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "系统提示") = MsgBoxResult.Yes Then
                Dim inID As Integer = DVList.CurrentCell.RowIndex
                Dim strSql As String = ""
                For n As Integer = DVList.Rows.Count - 1 To 0 Step -1
                    If DVList.Rows(n).Cells(0).Selected Then
                        DVList.Rows(n).Cells(0).Tag = "del"
                    End If
                Next
              
                For iRow As Integer = DVList.Rows.Count - 1 To 0 Step -1
                    If DVList.Rows(iRow).Cells(0).Tag.ToString = "del" Then
                        ' The ID is quoted and any single quote in it is doubled, so "a'b" becomes
                        ' 'a''b' in the SQL.
                        strSql = "delete from TBOOK_CONTENT where BC_BOOK='" & DVList.Rows(iRow).Cells(3).Value.ToString.Replace("'", "''") & "'"
                        AppDB.ExecuteSql(sysParams, strSql)
                        strSql = "delete from TBOOK where B_ID='" & DVList.Rows(iRow).Cells(3).Value.ToString.Replace("'", "''") & "'"
                        AppDB.ExecuteSql(sysParams, strSql)
                        DVList.Rows.RemoveAt(iRow)
                        inID = iRow
                    End If
                Next
                ' inID ends at the lowest removed index, and the row above it becomes current. For
                ' example, deleting rows 3 and 5 leaves inID 3, so row 2 is selected. If row 0 was
                ' removed, the current cell is not set here.
                If inID > 0 Then
                    DVList.CurrentCell = DVList.Rows(inID - 1).Cells(1)
                End If
                ' mBooDel makes the following load refresh mDS only, leaving the edited grid and
                ' its selection in place.
                mBooDel = True
                startRunBGSearch()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "myCollect")
        End Try


    End Sub

    ''' <summary>
    ''' A left-button press on the type column drags the selected rows as a copy. The drop target
    ''' receives the DataGridViewSelectedRowCollection itself.
    ''' </summary>
    Private Sub DVList_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DVList.CellMouseDown
        If e.Button = Windows.Forms.MouseButtons.Left And DVList.SelectedRows.Count > 0 And e.ColumnIndex = 2 Then
            Dim data As DataGridViewSelectedRowCollection = DVList.SelectedRows
            DVList.DoDragDrop(data, DragDropEffects.Copy)
        End If
    End Sub

    ''' <summary>
    ''' The timer disables itself first, so each enable gives at most one tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If Not mBooCheck Then
            mBooCheck = True
            If DVList.RowCount > 0 Then
                Dim myUpdate As New ChapUpdate
                myUpdate.mRows = 0
                myUpdate.DVList = DVList
                myUpdate.startRunBGSearch()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Clears mBooDel so this load fully redraws the grid and re-enables the timer.
    ''' </summary>
    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        mBooDel = False
        startRunBGSearch()
    End Sub

    ''' <summary>
    ''' Deletes every row currently shown in the grid, which is only the rows that match the current
    ''' filter, not every TBOOK row. No reload follows, so mDS still holds the deleted books until
    ''' the next load.
    ''' </summary>
    Private Sub DelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelToolStripMenuItem.Click
        Try
            If MsgBox("您确定要删除所有的书籍吗？如果删除将连同下载的章节内容一同删除，取消请按 No ", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "系统提示") = MsgBoxResult.Yes Then
                Dim inID As Integer = 0
                Dim strSql As String = ""
                For iRow As Integer = DVList.Rows.Count - 1 To 0 Step -1
                    DVList.Rows(iRow).Cells(0).Tag = "del"
                    If DVList.Rows(iRow).Cells(0).Tag.ToString = "del" Then
                        strSql = "delete from TBOOK_CONTENT where BC_BOOK='" & DVList.Rows(iRow).Cells(3).Value.ToString.Replace("'", "''") & "'"
                        AppDB.ExecuteSql(sysParams, strSql)
                        strSql = "delete from TBOOK where B_ID='" & DVList.Rows(iRow).Cells(3).Value.ToString.Replace("'", "''") & "'"
                        AppDB.ExecuteSql(sysParams, strSql)
                        DVList.Rows.RemoveAt(iRow)
                        inID = iRow

                    End If
                Next

            End If
        Catch ex As Exception
            ShowStandardError(ex, "myCollect")
        End Try
    End Sub
End Class
