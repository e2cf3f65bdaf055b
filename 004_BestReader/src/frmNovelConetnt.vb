' Shows one novel as a chapter grid (DVList) beside a rich text box holding the chosen chapter,
' and handles downloading, updating, reading, exporting and display settings for it. When _BOOK_ID
' is empty, getList fills a chapter picker from a delimited result string and creates the book
' record. mulAdd_TBOOK_CONTENT then adds the picked chapters as empty rows, and a ChapDownload
' worker fills them. When _BOOK_ID is set, getListDo loads stored chapters through a
' DatabaseBackDo worker, and getDVlistData fills the grid from the returned DataSet, then starts
' ChapDownload and ChapUpdate. Grid cells are addressed by index throughout (1 title, 5 bold, 6
' sort key, 7 link, 9 content, 10 flag, 11 id), so the column order must not change.
Imports DBBase

Public Class frmNovelConetnt
    Private mShowType As String = ""

    ''' <summary>
    ''' Empty means the book is not stored yet, which sends getList into the create-and-download
    ''' path; getList then sets it to the new B_ID.
    ''' </summary>
    Private _BOOK_ID As String = ""

    Private _Title As String = ""

    Private _Author As String = ""

    Private _NewChap As String = ""

    Private _NewTime As String = ""

    Private _BigType As String = ""

    Private _Type As String = ""

    Private _URL As String = ""

    ''' <summary>
    ''' Read by getDVlistData as "row|caret", e.g. "12|340" opens row 12 and puts the caret at
    ''' character 340.
    ''' </summary>
    Private _DoWith As String = ""




    ''' <summary>
    ''' Start offset in the editor text of the segment the read-along timer is highlighting.
    ''' </summary>
    Dim mIMove As Integer = 1
    ''' <summary>
    ''' Index into mSContent of the segment currently highlighted by Timer1.
    ''' </summary>
    Dim mIC As Integer = 0
    ''' <summary>
    ''' Text segments split at punctuation by ToolStripButton8_Click and stepped through by
    ''' Timer1_Tick.
    ''' </summary>
    Dim mSContent() As String




    ''' <summary>
    ''' Splits Result at "▓" into records and each record at "◆" into at least four fields,
    ''' numbering the rows from 1 in the picker grid. A record with fewer fields throws, and the
    ''' catch reports it.
    ''' </summary>
    Private Sub getList(ByVal Result As String)
        Dim fDVList As New Font(DVList.DefaultCellStyle.Font, FontStyle.Bold)
        Dim i As Integer = 0
        Dim fChap As New frmChap
        Dim boo As Boolean = False
        Dim strMbox As String = ""
        Try
            Dim arySite As String() = Result.Split("▓")
            For j As Integer = 0 To arySite.Length - 1
                Dim str As String = arySite(j)
                If str.Trim <> "" Then
                    Dim Str1() As String = str.Split("◆")
                    If Str1(0).Trim <> "" Then
                        ' Picker rows are added only for a book that is not stored yet; for a
                        ' stored book the loop adds nothing.
                        If _BOOK_ID = "" Then
                            fChap.DVList.Rows.Add((i + 1).ToString, Str1(0), Str1(1), Str1(2), Str1(3))
                            i += 1
                        End If
                    End If
                End If
            Next
            i = 0
            If _BOOK_ID = "" Then
                fChap.Text = Me.TabText & " 共 " & fChap.DVList.RowCount.ToString & " 章,请选择需要下载的章节！"
                ' Preselects the last chapter. With no rows the index is -1, which throws into the
                ' catch before the dialog opens.
                fChap.DVList.CurrentCell = fChap.DVList.Rows(fChap.DVList.RowCount - 1).Cells(1)
                fChap.LinkLabel1_LinkClicked(Nothing, Nothing)
                fChap.ShowDialog()
                ' Cancelling the picker closes this form, so no book record is created.
                If Not fChap.booOK Then
                    Me.Close()
                    Return
                End If
                ' Creates the book row and takes its new id from the B_ID column of the first
                ' returned row. The chapter rows added next rely on this id.
                _BOOK_ID = Database.DataDowith_TBOOK(sysParams, "", _Title, _Author, _BigType, _Type, _NewTime, "", _NewChap, _SameLink, "", _URL, "0", "0", "0", sysParams(1), Now.ToString, "").Tables(0).Rows(0).Item("B_ID").ToString

                G_Main.MyCollect2.startRunBGSearch()
                mulAdd_TBOOK_CONTENT(sysParams, fChap, _BOOK_ID, _Type, _URL)
                fChap.Dispose()
                If pictureBox1.Visible = True Then pictureBox1.Visible = False
            End If

        Catch exc As Exception
            ShowStandardError(exc, "getList")
        End Try
    End Sub

    ''' <summary>
    ''' Copies each selected picker row into DVList as a placeholder: title, empty size, score "0",
    ''' picker cell 3, bold "1", a sort key, picker cell 2 as link, and empty content and id. It
    ''' then starts one ChapDownload worker on the whole grid. Always returns Nothing, and errors
    ''' are written to the application log instead of shown.
    ''' </summary>
    Private Function mulAdd_TBOOK_CONTENT(ByVal sysParams() As String, ByVal fChap As frmChap, ByVal BC_BOOK As String, ByVal BC_TYPE As String, ByVal BC_WEB As String) As DataSet
        Dim ds As DataSet = Nothing

        Try
            Dim fDVList As New Font(DVList.DefaultCellStyle.Font, FontStyle.Bold)
            Dim booStart As Boolean = False
            Dim j As Integer = 0
            For iRow As Integer = 0 To fChap.DVList.RowCount - 1
                If fChap.DVList.Rows(iRow).Selected Then
                    ' The sort key is the yyyyMMddHHmmss time followed by j as six digits, 20
                    ' characters in all, so a text sort on column 6 orders by that key.
                    DVList.Rows.Add(ImageListFlag.Images(2), fChap.DVList.Rows(iRow).Cells(1).Value.ToString.Trim, "", "0", fChap.DVList.Rows(iRow).Cells(3).Value.ToString, "1", Format(Now, "yyyyMMddHHmmss") & Format(j, "000000"), fChap.DVList.Rows(iRow).Cells(2).Value.ToString, "0", "", "0", "")
                    DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.Font = fDVList
                End If
            Next
            pictureBox1.Visible = True
            Application.DoEvents()
            texteditorDetail.Text = "正在下载小说章节内容，请点击浏览已下载的章节..." & vbCrLf & vbCrLf & "如果数据保存不成功，请检查安装目录是否有写入的权限，如果是win7请将Users用户的权限开启为写入，同时把整个目录的只读属性去掉！"
            Dim Bg As New ChapDownload
            Bg.BOOKID = _BOOK_ID
            Bg.DVList = DVList
            Bg.UpForm = Me
            Bg.PBar = Me.ProgressBar1

            Bg.URL = _URL
            Bg.startRunBGSearch()

        Catch exc As Exception
            Dim strMbox As String = " mulAdd_TBOOK_CONTENT"
            DBBase.ApplicationLog.WriteToFile(sysParams, exc, strMbox, Nothing)
        End Try
        Return ds
    End Function

    Public Sub getListDo()
        Dim ds As New DatabaseBackDo
        ' Single quotes in the id are doubled so the value stays inside the SQL literal. Rows come
        ' back ordered by BC_SORT, matching the column 6 sort key.
        ds.mSql = "SELECT BC_ID, BC_BOOK, BC_TITLE, BC_TYPE, BC_SIZE, BC_CONTENT, BC_LINK, BC_WEB, BC_SCROE, BC_DATE, BC_BOLD, BC_FLAG, BC_STATUS, BC_SORT, BC_CREATE_DATE, BC_UPDATE_DATE, BC_USER FROM TBOOK_CONTENT WHERE BC_BOOK = '" & Replace(Me._BOOK_ID, "'", "''") & "'ORDER BY BC_SORT"
        ds.mType = "frmNovelConetnt_select"
        ds.mForm = Me
        ' The query runs in the background, and the worker holds this form in mForm so it can hand
        ' the result back.
        ds.startRunBGSearch()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the chapter DataSet and then opens a chapter. With a null or empty
    ''' DataSet it only hides the busy picture, and no download or update worker starts.
    ''' </summary>
    Public Sub getDVlistData(ByVal ds As DataSet)
        Try
            If pictureBox1.Visible = True Then pictureBox1.Visible = False
            ' The in-chapter search (getSearchData) filters this same DataSet.
            mDS = ds
            If Not ds Is Nothing Then
                If ds.Tables(0).Rows.Count > 0 Then
                    Dim fDVList As New Font(DVList.DefaultCellStyle.Font, FontStyle.Bold)
                    For Each dr As System.Data.DataRow In ds.Tables(0).Rows
                        ' While ToolStripButton1.Tag is set, it is cast to a DataSet, and rows
                        ' whose BC_ID already appear in it are skipped. A Tag that is not a
                        ' DataSet throws into the catch.
                        If Not Me.ToolStripButton1.Tag Is Nothing Then
                            Dim dss As DataSet = ToolStripButton1.Tag
                            If dss.Tables(0).Select("BC_ID='" & dr("BC_ID").ToString.Replace("'", "''") & "'").Length = 0 Then
                                ' A chapter with no content gets image 2 whatever its flag;
                                ' otherwise the image index is the numeric BC_FLAG.
                                If dr("BC_CONTENT").ToString = "" Then
                                    DVList.Rows.Add(ImageListFlag.Images(2), dr("BC_TITLE").ToString, dr("BC_SIZE").ToString, CInt(dr("BC_SCROE").ToString), dr("BC_DATE").ToString, dr("BC_BOLD").ToString, dr("BC_SORT").ToString, dr("BC_LINK").ToString, dr("BC_STATUS").ToString, dr("BC_CONTENT").ToString, dr("BC_FLAG").ToString, dr("BC_ID").ToString)
                                Else

                                    DVList.Rows.Add(ImageListFlag.Images(CInt(dr("BC_FLAG").ToString)), dr("BC_TITLE").ToString, dr("BC_SIZE").ToString, CInt(dr("BC_SCROE").ToString), dr("BC_DATE").ToString, dr("BC_BOLD").ToString, dr("BC_SORT").ToString, dr("BC_LINK").ToString, dr("BC_STATUS").ToString, dr("BC_CONTENT").ToString, dr("BC_FLAG").ToString, dr("BC_ID").ToString)
                                End If
                                If dr("BC_BOLD").ToString <> "0" Then
                                    DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.Font = fDVList
                                End If
                                If dr("BC_FLAG").ToString <> "0" Then
                                    DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                                End If
                            End If
                        Else
                            ' Content holding the "images:▓" marker is a picture chapter and gets
                            ' image 7; setSaveData shows its link instead of the text.
                            If dr("BC_CONTENT").ToString.IndexOf("images:▓") > -1 Then
                                DVList.Rows.Add(ImageListFlag.Images(7), dr("BC_TITLE").ToString, dr("BC_SIZE").ToString, CInt(dr("BC_SCROE").ToString), dr("BC_DATE").ToString, dr("BC_BOLD").ToString, dr("BC_SORT").ToString, dr("BC_LINK").ToString, dr("BC_STATUS").ToString, dr("BC_CONTENT").ToString, dr("BC_FLAG").ToString, dr("BC_ID").ToString)
                            Else
                                DVList.Rows.Add(ImageListFlag.Images(CInt(dr("BC_FLAG").ToString)), dr("BC_TITLE").ToString, dr("BC_SIZE").ToString, CInt(dr("BC_SCROE").ToString), dr("BC_DATE").ToString, dr("BC_BOLD").ToString, dr("BC_SORT").ToString, dr("BC_LINK").ToString, dr("BC_STATUS").ToString, dr("BC_CONTENT").ToString, dr("BC_FLAG").ToString, dr("BC_ID").ToString)
                            End If
                            If dr("BC_BOLD").ToString <> "0" Then
                                DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.Font = fDVList
                            End If
                            If dr("BC_FLAG").ToString <> "0" Then
                                DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                            End If
                        End If
                    Next
                    DVList.Columns(1).HeaderText = "章节列表 共 " & DVList.RowCount.ToString & " 章"
                    ' Restores a saved reading position when one was passed in; otherwise it opens
                    ' the first chapter.
                    If _DoWith <> "" Then
                        setSaveData(_DoWith.Split("|")(0))
                        texteditorDetail.SelectionStart = _DoWith.Split("|")(1)
                        texteditorDetail.SelectionLength = 1
                    Else
                        If DVList.RowCount > 0 Then
                            setSaveData(0)
                        End If
                    End If
                    ' Downloads content still missing in the loaded rows, using the same grid the
                    ' user sees.
                    Dim Bg As New ChapDownload
                    Bg.BOOKID = _BOOK_ID
                    Bg.DVList = DVList
                    Bg.UpForm = Me
                    Bg.PBar = Me.ProgressBar1
                    Bg.URL = _URL
                    Bg.startRunBGSearch()

                    ' Follows the load with an update check, so a stored book also picks up new
                    ' chapters from its source URL.
                    UpdateToolStripMenuItem_Click(Nothing, Nothing)
                End If
            End If
        Catch exc As Exception
            ShowStandardError(exc, "getDVlistData")
        End Try
    End Sub

    Private Sub setDVWidth()
        With DVList
            .Columns(0).Width = 36
        End With
    End Sub

    ' Mono raises a header click as ColumnHeaderMouseClick only; Windows also raises CellClick with row -1.
    Private Sub DVList_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DVList.ColumnHeaderMouseClick
        If System.Type.GetType("Mono.Runtime") IsNot Nothing Then DVList_CellClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, -1))
    End Sub

    ''' <summary>
    ''' A header click (row -1) asks before re-sorting by the column 6 key. Any other click on
    ''' column 0 toggles the chapter's red flag, and every click ends by showing the current row.
    ''' Exceptions are swallowed at each level.
    ''' </summary>
    Public Sub DVList_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellClick
        Try
            Try
                If e.RowIndex = -1 Then
                    ' A visible progress bar means a worker is still writing rows, so reordering
                    ' is refused.
                    If Me.ProgressBar1.Visible Then
                        MsgBox("正在更新或下载内容，不能排序！", MsgBoxStyle.Information, "系统提示")
                        Return
                    End If
                    If MsgBox("您确定要改变章节的排序吗？取消请按 No ", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "系统提示") = MsgBoxResult.Yes Then
                        Dim i As Integer = e.ColumnIndex
                        ' Only the title header sorts. The Tag on column 6 holds the direction:
                        ' Nothing means the next sort is descending and sets "", and "" means
                        ' ascending and clears it.
                        If i = 1 Then
                            If Not Me.DVList.Columns(6).Tag Is Nothing Then
                                Me.DVList.Columns(6).Tag = Nothing
                                SortByText(Me.DVList, 6, System.ComponentModel.ListSortDirection.Ascending)
                                DVList.Columns(1).HeaderText = "标题 ↑"
                            Else
                                Me.DVList.Columns(6).Tag = ""
                                SortByText(Me.DVList, 6, System.ComponentModel.ListSortDirection.Descending)
                                DVList.Columns(1).HeaderText = "标题 ↓"
                            End If
                        End If
                        Return
                    End If
                End If
            Catch ex As Exception

            End Try

            Try

                If DVList.CurrentCell.ColumnIndex = 0 Then
                    ' Cell 10 holds the flag as "0" or "1". That value is also the image index and
                    ' is written back to BC_FLAG by the row id in cell 11.
                    If DVList.Rows(e.RowIndex).Cells(10).Value = "1" Then
                        DVList.Rows(e.RowIndex).Cells(10).Value = "0"
                        DVList.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                    Else
                        DVList.Rows(e.RowIndex).Cells(10).Value = "1"
                        DVList.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
                    End If
                    DVList.CurrentCell.Value = ImageListFlag.Images(CInt(DVList.Rows(e.RowIndex).Cells(10).Value))
                    Database.update_BookTable("TBOOK_CONTENT", "BC_ID", DVList.Rows(DVList.CurrentCell.RowIndex).Cells(11).Value.ToString, "BC_FLAG", DVList.Rows(e.RowIndex).Cells(10).Value.ToString)
                End If
            Catch ex As Exception

            End Try
            setSaveData(DVList.CurrentCell.RowIndex)
            DVList.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows row iRow in the editor and marks it as read. If cell 5 is "1", the row returns to a
    ''' regular font and BC_BOLD "0" is written to the database. This is the only path that persists
    ''' the read state.
    ''' </summary>
    Private Sub setSaveData(ByVal iRow As Integer)
        Try
            If DVList.Rows(iRow).Cells(5).Value = "1" Then
                Dim f As New Font(DVList.DefaultCellStyle.Font, FontStyle.Regular)
                DVList.Rows(iRow).Cells(5).Value = "0"
                DVList.Rows(iRow).DefaultCellStyle.Font = f
                Database.update_BookTable("TBOOK_CONTENT", "BC_ID", DVList.Rows(iRow).Cells(11).Value.ToString, "BC_BOLD", "0")
            End If
            DVList.CurrentCell = DVList.Rows(iRow).Cells(1)
            texteditorDetail.ZoomFactor = My.Settings.TextSize
            ' Empty content means the row is still queued or downloading.
            If DVList.Rows(iRow).Cells(9).Value.ToString.Trim = "" Then

                texteditorDetail.Text = "请稍等...可能正在下载内容或等待下载！" & vbCrLf & vbCrLf & "如果等待时间过长，请重新搜索下载或关闭本窗口重新打开等尝试！"

            Else
                If DVList.Rows(iRow).Cells(9).Value.ToString.IndexOf("images:▓") > -1 Then
                    ' The link in cell 7 is appended to the message, and
                    ' texteditorDetail_LinkClicked opens it when clicked.
                    texteditorDetail.Text = "该章节为图片，请点击下面的链接阅读（阅读时不用担心不小心点到广告，已限制所有弹出窗口！），如果你不喜欢看图片请点击上面的 重新搜索 按钮，重新下载别的文字版本：" & DVList.Rows(iRow).Cells(7).Value.ToString
                Else
                    texteditorDetail.Text = DVList.Rows(iRow).Cells(9).Value.ToString
                End If
            End If
            ' Line breaks are stripped from the title, and the position is 1-based, e.g. iRow 4 of
            ' 20 rows shows "( 5 \ 20 )".
            ToolStripLabel1.Text = "  " & DVList.Rows(iRow).Cells(1).Value.ToString.Replace(vbCr, "").Replace(vbLf, "") & "  ( " & (iRow + 1).ToString & " \ " & DVList.RowCount.ToString & " ) "
            texteditorDetail.Focus()
            texteditorDetail.SelectionStart = 1
        Catch ex As Exception
            ShowStandardError(ex, "setSaveData sdsadewdqw12112dqw")
        End Try


    End Sub

    Private Sub DVList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DVList.SelectionChanged

    End Sub

    ''' <summary>
    ''' Toggles the chapter list's visibility. The Tag is the state ("" hidden, Nothing shown), and
    ''' getDVlistData also reads it.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If ToolStripButton1.Tag Is Nothing Then
            ToolStripButton1.Tag = ""
            ToolStripButton1.Image = ImageListFlag.Images(5)
            DVList.Visible = False
        Else
            ToolStripButton1.Tag = Nothing
            ToolStripButton1.Image = ImageListFlag.Images(4)
            DVList.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Space pages down through PageKey, Right and Left go to the next and previous chapter, and
    ''' Enter toggles the chapter list.
    ''' </summary>
    Private Sub texteditorDetail_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles texteditorDetail.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                PageKey(texteditorDetail, 1)
            ElseIf e.KeyCode = Keys.Right Then
                ToolStripButton4_Click(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.Left Then
                ToolStripButton5_Click(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.Enter Then
                ToolStripButton1_Click(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A black screen form is shown non-modally behind the modal reader and is closed and disposed
    ''' once the reader returns.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Dim frmScr As New frmScreen

        frmScr.BackColor = Color.Black
        frmScr.Show()
        Dim frmSR As New frmScreenRead
        frmSR.mBackForm = frmScr
        frmSR.mContent = texteditorDetail.Text
        frmSR.ShowDialog()
        frmScr.Close()
        frmScr.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the current chapter in a modal reader window, after clearing its bold state in the
    ''' grid only, without a database write.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Try
            If DVList.Rows.Count < 1 Then Return
            If DVList.Rows(DVList.CurrentCell.RowIndex).Cells("bold").Value = "1" Then
                Dim f As New Font(DVList.DefaultCellStyle.Font, FontStyle.Regular)
                DVList.Rows(DVList.CurrentCell.RowIndex).Cells("bold").Value = "0"
                DVList.Rows(DVList.CurrentCell.RowIndex).DefaultCellStyle.Font = f
                DVList.Rows(DVList.CurrentCell.RowIndex).Cells(0).Value = ImageListFlag.Images(2)
            End If
            texteditorDetail.Text = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(9).Value.ToString
            ToolStripLabel1.Text = "  " & DVList.Rows(DVList.CurrentCell.RowIndex).Cells(1).Value.ToString.Replace(vbCr, "").Replace(vbLf, "") & "  ( " & (DVList.CurrentCell.RowIndex + 1).ToString & " \ " & DVList.RowCount.ToString & " ) "
            Dim frmRead As New frmReadBook
            frmRead.ReadBook1.BackColor = My.Settings.ReadBackColor
            frmRead.booOK = True
            frmRead.ReadBook1.ReadList1.MainData = Me
            frmRead.ReadBook1.ReadList1.Content = texteditorDetail.Text
            frmRead.ReadBook1.ReadList1.Title = Me.TabText
            frmRead.ReadBook1.ReadList1.FormReadBook = frmRead
            frmRead.ShowDialog()
        Catch ex As Exception
            ShowStandardError(ex, "ToolStripButton3_Click")
        End Try
        frmReadBook.Dispose()
    End Sub

    Private Sub texteditorDetail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles texteditorDetail.LinkClicked
        If Microsoft.VisualBasic.Strings.Left(e.LinkText.Trim, 7).ToLower = "http://" Then
            Dim frmM As frmWeb
            Dim fr As Form = Nothing
            If Not G_Main.boo_ShowFormTure(e.LinkText, fr) Then
                frmM = New frmWeb
                frmM.mURL = e.LinkText
                frmM.TabText = ToolStripLabel1.Text
                frmM.Text = frmM.TabText
                frmM.Tag = e.LinkText
                frmM.Show(G_Main.DockPanel)
            End If
        End If
    End Sub

    Private Sub texteditorDetail_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles texteditorDetail.MouseDoubleClick
        ToolStripButton1_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Steps to the previous chapter and does nothing on the first row. The bold state is cleared
    ''' in the grid only, unlike setSaveData, which also writes BC_BOLD.
    ''' </summary>
    Public Sub ToolStripButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Try
            If Me.DVList.CurrentCell.RowIndex > 0 Then
                Me.DVList.CurrentCell = Me.DVList.Rows(Me.DVList.CurrentCell.RowIndex - 1).Cells(0)
                If DVList.Rows(DVList.CurrentCell.RowIndex).Cells("bold").Value = "1" Then
                    Dim f As New Font(DVList.DefaultCellStyle.Font, FontStyle.Regular)
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells("bold").Value = "0"
                    DVList.Rows(DVList.CurrentCell.RowIndex).DefaultCellStyle.Font = f
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells(0).Value = ImageListFlag.Images(2)
                End If
                texteditorDetail.Text = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(9).Value.ToString
                ToolStripLabel1.Text = "  " & DVList.Rows(DVList.CurrentCell.RowIndex).Cells(1).Value.ToString.Replace(vbCr, "").Replace(vbLf, "") & "  ( " & (DVList.CurrentCell.RowIndex + 1).ToString & " \ " & DVList.RowCount.ToString & " ) "
                texteditorDetail.Focus()
                texteditorDetail.SelectionStart = 1
            End If
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Steps to the next chapter and does nothing on the last row. Timer2_Tick relies on this for
    ''' automatic page turning.
    ''' </summary>
    Public Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            If Me.DVList.CurrentCell.RowIndex < Me.DVList.RowCount - 1 Then
                Me.DVList.CurrentCell = Me.DVList.Rows(Me.DVList.CurrentCell.RowIndex + 1).Cells(0)
                If DVList.Rows(DVList.CurrentCell.RowIndex).Cells("bold").Value = "1" Then
                    Dim f As New Font(DVList.DefaultCellStyle.Font, FontStyle.Regular)
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells("bold").Value = "0"
                    DVList.Rows(DVList.CurrentCell.RowIndex).DefaultCellStyle.Font = f
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells(0).Value = ImageListFlag.Images(2)
                End If
                texteditorDetail.Text = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(9).Value.ToString
                ToolStripLabel1.Text = "  " & DVList.Rows(DVList.CurrentCell.RowIndex).Cells(1).Value.ToString.Replace(vbCr, "").Replace(vbLf, "") & "  ( " & (DVList.CurrentCell.RowIndex + 1).ToString & " \ " & DVList.RowCount.ToString & " ) "
                texteditorDetail.Focus()
                texteditorDetail.SelectionStart = 1
            End If
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try

    End Sub

    Private Sub CloseallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseallToolStripMenuItem.Click
        G_Main.CloseAllForm()
    End Sub

    Private Sub CloseallotherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseallotherToolStripMenuItem.Click
        G_Main.CloseOtherForm(Me.Tag.ToString)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selected rows are first marked through Tag on cell 0, then deleted from the bottom up so
    ''' that removing a row does not shift the indices still to be visited.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            If MsgBox("您确定要删除所选的数据吗？取消请按 No ", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "系统提示") = MsgBoxResult.Yes Then
                Dim k As Integer = DVList.CurrentCell.RowIndex
                Dim strSql As String = ""
                For i As Integer = DVList.Rows.Count - 1 To 0 Step -1
                    If DVList.Rows(i).Cells(0).Selected Then
                        DVList.Rows(i).Cells(0).Tag = ""
                    End If
                Next
                For i As Integer = DVList.Rows.Count - 1 To 0 Step -1
                    If Not DVList.Rows(i).Cells(0).Tag Is Nothing Then
                        ' Each marked row is deleted from the database by its id in cell 11, with
                        ' quotes doubled, before it leaves the grid.
                        strSql = "delete from TBOOK_CONTENT where BC_ID='" & DVList.Rows(i).Cells(11).Value.ToString.Replace("'", "''") & "'"
                        AppDB.ExecuteSql(sysParams, strSql)
                        DVList.Rows.RemoveAt(i)
                        ' k ends at the lowest removed index. For example, deleting rows 3 and 5
                        ' leaves k = 3, and row 2 becomes current.
                        k = i
                    End If
                Next
                If DVList.RowCount > 0 Then
                    DVList.CurrentCell = DVList.Rows(Math.Max(k - 1, 0)).Cells(1)
                End If
            End If
        Catch ex As Exception
            ShowStandardError(ex, "DeleteToolStripMenuItem_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Starts a background update check from row 0 against the book's source URL, with this form
    ''' given to the worker.
    ''' </summary>
    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        Me.TabText = Title & " 检查更新..."
        Dim dd As New ChapUpdate
        dd.mRows = 0
        dd.DVList = DVList
        dd.BOOKID = _BOOK_ID
        dd.mfrmNovelConetnt = Me
        dd.mSearchUrl = Me._URL

        dd.startRunBGSearch()
    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick

    End Sub

    Private Sub BackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackToolStripMenuItem.Click
        Try
            Using cDlg As New ColorDialog()
                With cDlg
                    cDlg.Color = texteditorDetail.BackColor
                    If (cDlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                        texteditorDetail.BackColor = cDlg.Color
                        ' The colour is stored in My.Settings but not saved here; a later
                        ' My.Settings.Save() or the application's settings handling writes it.
                        My.Settings.TextBack = texteditorDetail.BackColor

                    End If
                End With
            End Using
        Catch exp As Exception
            MessageBox.Show(exp.Message.ToString, "Error")
        End Try
    End Sub

    Private Sub TextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextToolStripMenuItem.Click
        Try
            Using cDlg As New ColorDialog()
                With cDlg
                    cDlg.Color = texteditorDetail.ForeColor
                    If (cDlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                        texteditorDetail.ForeColor = cDlg.Color
                        My.Settings.TextColor = texteditorDetail.ForeColor

                    End If
                End With
            End Using
        Catch exp As Exception
            MessageBox.Show(exp.Message.ToString, "Error")
        End Try
    End Sub

    Private Sub TestFontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestFontToolStripMenuItem.Click
        fd.ShowColor = False
        If fd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            texteditorDetail.Font = fd.Font
            My.Settings.DefaultFont = fd.Font
            My.Settings.Save()
        End If
    End Sub

    Private Sub DefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultToolStripMenuItem.Click
        ' Resets font, text colour, the light background (RGB 237, 245, 253) and zoom together,
        ' then saves all of them at once.
        texteditorDetail.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        My.Settings.DefaultFont = texteditorDetail.Font
        texteditorDetail.ForeColor = System.Drawing.Color.Black
        My.Settings.TextColor = texteditorDetail.ForeColor
        texteditorDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(253, Byte), Integer))
        My.Settings.TextBack = texteditorDetail.BackColor

        texteditorDetail.ZoomFactor = 1
        My.Settings.TextSize = 1
        My.Settings.Save()
    End Sub

    Private Sub ZoombigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoombigToolStripMenuItem.Click
        Try
            ' ZoomFactor rejects values outside the RichTextBox range of 1/64 to 64. The catch
            ' then shows zoom 1, but TextSize keeps the changed value.
            My.Settings.TextSize += 0.1
            texteditorDetail.ZoomFactor = My.Settings.TextSize
        Catch
            texteditorDetail.ZoomFactor = 1
        End Try

    End Sub

    Private Sub ZoomsmallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomsmallToolStripMenuItem.Click
        Try
            My.Settings.TextSize -= 0.1
            texteditorDetail.ZoomFactor = My.Settings.TextSize
        Catch
            texteditorDetail.ZoomFactor = 1
        End Try
    End Sub

    ''' <summary>
    ''' Writes the generated book text to a chosen .txt file in the system's default ANSI encoding.
    ''' The export menu item is re-enabled even when strResult is empty or the dialog is cancelled,
    ''' which undoes the disabling done in TXTToolStripMenuItem_Click.
    ''' </summary>
    Public Sub saveBook(ByVal strResult As String)
        If strResult <> "" Then
            Dim sfd As New SaveFileDialog
            sfd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            sfd.Filter = "文本文件(*.txt)|*.txt"
            sfd.FileName = TabText & " 共" & DVList.RowCount.ToString & "章.txt"
            If sfd.ShowDialog(Me) = DialogResult.OK Then
                Dim fName As String = sfd.FileName
                My.Computer.FileSystem.WriteAllText(fName, strResult, False, System.Text.Encoding.Default)
            End If

        End If
        TxtBookToolStripMenuItem.Text = "生成电子书"
        TxtBookToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns True if any row has an empty "id" cell, scanning from the bottom. Any exception
    ''' during the scan leaves the result False.
    ''' </summary>
    Private Function BooCheckSave() As Boolean
        Dim boo As Boolean = False
        Try
            For i As Integer = DVList.RowCount - 1 To 0 Step -1
                If DVList.Rows(i).Cells("id").Value.ToString = "" Then
                    boo = True
                    Exit For
                End If
            Next
        Catch
        End Try
        Return boo
    End Function

    Private Sub DVList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DVList.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                DeleteToolStripMenuItem_Click(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub texteditorDetail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles texteditorDetail.TextChanged

    End Sub

    ''' <summary>
    ''' Opens a search for this book's title, or leaves an existing tab found by
    ''' G_Main.boo_ShowFormTure for the "搜索：" key.
    ''' </summary>
    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim frmM As frmNovelSearch
        Dim fr As Form = Nothing
        If Not G_Main.boo_ShowFormTure("搜索：" & Title.Trim, fr) Then

            frmM = New frmNovelSearch
            frmM.KeyWord = Title.Trim
            frmM.TabText = "搜索：" & Title.Trim
            frmM.Text = frmM.TabText
            frmM.Tag = frmM.TabText
            frmM.Show(G_Main.DockPanel)
        End If

    End Sub

    ''' <summary>
    ''' Passes this form and the chosen path to frmPdfMake, which runs modally and is disposed once
    ''' it returns.
    ''' </summary>
    Private Sub PDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDFToolStripMenuItem.Click
        Dim sfd As New SaveFileDialog
        sfd.RestoreDirectory = True
        sfd.Filter = "PDF文件(*.pdf)|*.pdf|所有文件(*.*)|*.*"
        sfd.FileName = Title & ".pdf"
        If sfd.ShowDialog(Me) = DialogResult.OK Then
            Dim fName As String = sfd.FileName
            If fName.Trim <> "" Then
                Dim fP As New frmPdfMake
                fP.frmNC = Me
                fP.Text = fName
                fP.FileName = fName
                fP.ShowDialog()
                fP.Dispose()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Disables the export item while the DatabaseBackDo worker gathers the chapters from DVList;
    ''' saveBook re-enables it.
    ''' </summary>
    Private Sub TXTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTToolStripMenuItem.Click
        Try
            TxtBookToolStripMenuItem.Enabled = False
            TxtBookToolStripMenuItem.Text = "正在生成,请稍后..."
            Application.DoEvents()
            Dim db As New DatabaseBackDo
            db.mType = "saveChapContent"
            db.mName = Me.TabText & " 共" & DVList.RowCount.ToString & "章"
            db.mDVlist = DVList
            db.mForm = Me
            db.startRunBGSearch()
        Catch ex As Exception
            ShowStandardError(ex, "TxtBookToolStripMenuItem_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it opens frmAllRead modally with a reference to this form.
    ''' </summary>
    Private Sub ToolStripButton6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmR As New frmAllRead
        frmR.mfrmNovelConetnt = Me
        frmR.ShowDialog()
        frmR.Dispose()
    End Sub

    ''' <summary>
    ''' Read-along step: turns the finished segment back to silver, moves to the next one and turns
    ''' it black. The next tick waits 100 ms per character for segments over 10 characters, or 200
    ''' ms per character otherwise. Past the last segment the index throws and the catch swallows
    ''' it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            texteditorDetail.Focus()
            texteditorDetail.Select(mIMove, mSContent(mIC).Length + 1)
            texteditorDetail.SelectionColor = Color.Silver
            mIC += 1
            If mSContent(mIC).Length > 10 Then
                Timer1.Interval = mSContent(mIC).Length * 100
            Else
                Timer1.Interval = mSContent(mIC).Length * 200
            End If
            ' IndexOf finds the first occurrence, so a repeated segment highlights its earlier
            ' position.
            mIMove = texteditorDetail.Text.IndexOf(mSContent(mIC))

            texteditorDetail.Select(mIMove, mSContent(mIC).Length + 1)
            texteditorDetail.SelectionColor = Color.Black
            TextBox1.Focus()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Starts the read-along: greys the whole text and splits it at Chinese and ASCII punctuation
    ''' and the backslash. The first segment is then shown in black. For example, an 8-character
    ''' segment waits 1600 ms and a 15-character one 1500 ms.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Timer1.Enabled = True
        texteditorDetail.ForeColor = Color.Silver
        Dim fs As String = texteditorDetail.Text
        fs = fs.Replace("，", "|")
        fs = fs.Replace("。", "|")
        fs = fs.Replace("：", "|")
        fs = fs.Replace("；", "|")
        fs = fs.Replace("？", "|")
        fs = fs.Replace("！", "|")
        fs = fs.Replace("、", "|")
        fs = fs.Replace(",", "|")
        fs = fs.Replace(".", "|")
        fs = fs.Replace(":", "|")
        fs = fs.Replace(";", "|")
        fs = fs.Replace("?", "|")
        fs = fs.Replace("!", "|")
        fs = fs.Replace("\", "|")
        mSContent = fs.Split("|")
        mIMove = texteditorDetail.Text.IndexOf(mSContent(mIC))
        texteditorDetail.Select(mIMove, mSContent(mIC).Length + 1)
        texteditorDetail.SelectionColor = Color.Black
        If mSContent(mIC).Length > 10 Then
            Timer1.Interval = mSContent(mIC).Length * 100
        Else
            Timer1.Interval = mSContent(mIC).Length * 200
        End If

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Try
            texteditorDetail.Focus()
            Dim iStart As Integer = texteditorDetail.SelectionStart
            ' The caret moves one screen down. If it did not move, the page is at the end and the
            ' next chapter is loaded.
            PageKey(texteditorDetail, 1)
            Application.DoEvents()
            If iStart = texteditorDetail.SelectionStart Then ToolStripButton4_Click(Nothing, Nothing)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Validates the interval (non-numeric becomes 60) and converts seconds to milliseconds, e.g.
    ''' 60 gives 60000. It toggles the button check and Timer2 together, so both always flip as a
    ''' pair, and shows the interval box only while auto-paging is on.
    ''' </summary>
    Private Sub ToolStripSplitButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.Click
        If Not IsNumeric(ToolStripTextBox1.Text.Trim) Then
            ToolStripTextBox1.Text = 60
        End If
        My.Settings.AD = ToolStripTextBox1.Text.Trim
        Timer2.Interval = My.Settings.AD * 1000
        ToolStripSplitButton1.Checked = Not ToolStripSplitButton1.Checked
        Timer2.Enabled = Not Timer2.Enabled

        ToolStripTextBox1.Visible = ToolStripSplitButton1.Checked
        ToolStripLabel2.Visible = ToolStripSplitButton1.Checked

    End Sub

    Private Sub ToolStripTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.Click


    End Sub

    ''' <summary>
    ''' Applies the same validation and interval as the split button but leaves the timer state
    ''' unchanged.
    ''' </summary>
    Private Sub ToolStripTextBox1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.LostFocus
        If Not IsNumeric(ToolStripTextBox1.Text.Trim) Then
            ToolStripTextBox1.Text = 60
        End If
        My.Settings.AD = ToolStripTextBox1.Text.Trim
        Timer2.Interval = My.Settings.AD * 1000
    End Sub

    ''' <summary>
    ''' Copies the selected text to the clipboard and opens frmWebAdd titled with the book and
    ''' chapter label; nothing happens when the selection is blank.
    ''' </summary>
    Private Sub ShareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShareToolStripMenuItem.Click
        Try
            If texteditorDetail.SelectedText.Trim.Length > 0 Then
                Dim f As New frmWebAdd
                f.mTitle = TabText & " " & ToolStripLabel1.Text

                Clipboard.SetText(texteditorDetail.SelectedText.Trim)
                f.ShowDialog()
                f.Dispose()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "ShareToolStripMenuItem_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Same as the selection share, but copies the whole chapter text, untrimmed.
    ''' </summary>
    Private Sub AllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem.Click
        Try
            If texteditorDetail.Text.Trim.Length > 0 Then
                Dim f As New frmWebAdd
                f.mTitle = TabText & " " & ToolStripLabel1.Text

                Clipboard.SetText(texteditorDetail.Text)
                f.ShowDialog()
                f.Dispose()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "ShareToolStripMenuItem_Click")
        End Try
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        PictureBox2.Visible = False
    End Sub
End Class
