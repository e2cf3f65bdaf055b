' Shows the income and expense records of table TIC_CRM in a two-level DataGridView, with each
' main record (IC_CLASS 10) as a summary row and its child records (IC_CLASS 11) added directly
' below it. getMoneyList is the one loader: it joins the date filter from getDateQuery with an
' optional search clause, keeps the DataSet in DVList.Tag for the edit dialog, and then calls
' SumMoney for the status bar. The row handlers expand or collapse a main row, switch its
' reimbursed status in the database and the grid, delete records, or open frmMoneyAdd. Several
' handlers depend on a main row's children sitting directly after it. UI state lives in Tags:
' Cells(0).Tag marks an expanded main row, ToolStripButton1.Tag marks the expand-all state, and
' ToolStripDropDownButton1.Tag holds the date-range key.
Imports System.Data.OleDb
Imports WeifenLuo.WinFormsUI

''' <summary>
''' Grid columns by index as getMoneyList fills them: 0 icon, 1 date, 2 remark, 3 type or "合计"
''' total, 4 income, 5 expense, 6 pay type, 7 voucher count, 8 IC_NAME (the 已报销/未报销 status), 9
''' attachment, 10 IC_ID, 11 ID_MAIN_ID; the handlers treat a row with an empty ID_MAIN_ID cell as a
''' main row.
''' </summary>
Public Class frmMoney
    ' * 账目信息
    'IC_ID  -收支分项别编号
    'ID_MAIN_ID  -主记录编号
    'IC_CLASS  -记录小类 10-主记录 11-子记录 
    'IC_TYPE   -收支分类 
    'IC_CONTENT    -内容
    'IC_FLAG   -主记录标识  0-支出 1-收入 
    'IC_REMARK 
    'IC_DATE   -日期
    'IC_MONEY  -金额
    'IC_VOUCHER    -单据数量
    'IC_PAYTYPE    -支付方式
    'IC_ATTACHMENT -附件

#Region " 窗体关闭，选择 "

    Private Sub CloseallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseallToolStripMenuItem.Click
        ' 关闭所有窗口
        G_Main.CloseAllForm()
    End Sub

    Private Sub CloseallotherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseallotherToolStripMenuItem.Click
        ' 除本窗口外的所有窗口
        G_Main.CloseOtherForm(Me.Tag.ToString)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub me_DockStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DockStateChanged
        ' When IsFloat reports true, the form is hidden, closed and disposed instead of being left
        ' floating, and focus goes back to the main window before and after.
        If IsFloat = True Then
            G_Main.Focus()
            Me.Visible = False
            Me.Close()
            Me.Dispose()
            G_Main.Focus()
        End If
    End Sub

#End Region

    Public Sub getMoneyList(ByVal sysParams() As String, ByVal iType As Integer, ByVal strQuery As String)
        ' 刷出记录数据
        Dim strSql As String = "SELECT IC_ID, ID_MAIN_ID, IC_UP_ID, IC_TYPE, IC_CLASS, IC_NAME, IC_CONTENT, IC_FLAG, IC_REMARK, IC_DATE, IC_MONEY, IC_VOUCHER, IC_PAYTYPE,IC_ATTACHMENT FROM TIC_CRM"
        ' The ToolStripDropDownButton1 Tag must be set, because ToString is called on it here
        ' outside the Try; strQuery must start with " and" so it can follow "where 1=1" and the
        ' date clause.
        strSql = strSql & " where 1=1 " & getDateQuery(Me.ToolStripDropDownButton1.Tag.ToString) & strQuery & " order by IC_DATE desc"
        Dim ds As DataSet = DBBase.AppDB.getDataSet(sysParams, strSql)
        ' Keeps the raw DataSet so that DVList_CellDoubleClick can pass it to frmMoneyAdd as mDS.
        DVList.Tag = ds
        DVList.Rows.Clear()
        ' Any failure inside this block is swallowed, so the grid keeps whatever rows were added
        ' before the error and the totals are not recalculated.
        Try
            Dim dr As DataRow, mDate As String, mVoucher As String
            Dim arrRow() As DataRow, iRow As Integer, dr1 As DataRow
            If Not ds Is Nothing Then
                If ds.Tables(0).Rows.Count > 0 Then
                    '显示主记录内容
                    For Each dr In ds.Tables(0).Rows
                        ' Only main rows start a group; child rows are reached below through their
                        ' ID_MAIN_ID, so a child whose main record is not in the result set is
                        ' never shown.
                        If dr("IC_CLASS").ToString() = "10" Then '主记录
                            mVoucher = ""
                            ' A voucher count of "0" is shown as a blank cell.
                            If dr("IC_VOUCHER").ToString = "0" Then
                                mVoucher = ""
                            Else
                                mVoucher = dr("IC_VOUCHER").ToString
                            End If
                            ' 合计
                            If CSng(dr("IC_MONEY").ToString()) > 0 Then  '收入
                                DVList.Rows.Add(ImageList1.Images(0), Format(CDate(dr("IC_DATE").ToString()), "yyyy-MM-dd"), dr("IC_REMARK").ToString(), "合计：" & Format(CSng(dr("IC_MONEY").ToString), "0.00"), "", "", "", mVoucher, dr("IC_NAME").ToString(), dr("IC_ATTACHMENT").ToString(), dr("IC_ID").ToString(), dr("ID_MAIN_ID").ToString())
                            Else   '支出
                                DVList.Rows.Add(ImageList1.Images(0), Format(CDate(dr("IC_DATE").ToString()), "yyyy-MM-dd"), dr("IC_REMARK").ToString(), "合计：" & Format(CSng(dr("IC_MONEY").ToString), "0.00"), "", "", "", mVoucher, dr("IC_NAME").ToString(), dr("IC_ATTACHMENT").ToString(), dr("IC_ID").ToString(), dr("ID_MAIN_ID").ToString())
                            End If
                            ' RowCount - 1 is the row just added.
                            DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.BackColor = Color.WhiteSmoke
                            Dim mStr As String = ""
                            ' iType 0 gives the collapsed tree (main rows shown, children hidden
                            ' and indented with six spaces); any other value, as the search uses,
                            ' hides the main rows and lists the children flat with no indent.
                            If iType = 0 Then
                                DVList.Rows(DVList.Rows.Count() - 1).Visible = True
                                mStr = "      "
                            Else
                                DVList.Rows(DVList.Rows.Count() - 1).Visible = False
                                mStr = ""
                            End If
                            ' 子记录
                            arrRow = ds.Tables(0).Select("IC_CLASS=11 and ID_MAIN_ID='" & dr("IC_ID").ToString & "' ")
                            For iRow = 0 To arrRow.Length - 1
                                dr1 = arrRow(iRow)
                                ' An IC_FLAG of "1" puts the amount in the income column 4 with
                                ' icon 2; anything else puts it in the expense column 5 with icon
                                ' 3.
                                If dr1("IC_FLAG").ToString = "1" Then  '收入
                                    DVList.Rows.Add(ImageList1.Images(2), Format(CDate(dr1("IC_DATE").ToString()), "yyyy-MM-dd"), dr1("IC_REMARK").ToString(), mStr & dr1("IC_TYPE").ToString(), Format(CSng(dr1("IC_MONEY").ToString), "0.00"), "", dr1("IC_PAYTYPE").ToString(), "", dr1("IC_NAME").ToString(), dr1("IC_ATTACHMENT").ToString(), dr1("IC_ID").ToString(), dr1("ID_MAIN_ID").ToString())
                                Else
                                    DVList.Rows.Add(ImageList1.Images(3), Format(CDate(dr1("IC_DATE").ToString()), "yyyy-MM-dd"), dr1("IC_REMARK").ToString(), mStr & dr1("IC_TYPE").ToString(), "", Format(CSng(dr1("IC_MONEY").ToString), "0.00"), dr1("IC_PAYTYPE").ToString(), "", dr1("IC_NAME").ToString(), dr1("IC_ATTACHMENT").ToString(), dr1("IC_ID").ToString(), dr1("ID_MAIN_ID").ToString())
                                End If
                                If iType = 0 Then
                                    DVList.Rows(DVList.Rows.Count() - 1).Visible = False
                                Else
                                    DVList.Rows(DVList.Rows.Count() - 1).Visible = True
                                End If
                            Next
                        End If
                    Next
                End If
                SumMoney()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds up every numeric value in columns 4 and 5, whether the row is visible or not, and
    ''' writes both subtotals and their difference to the status bar. For example, children of 120.5
    ''' income and 30 expense show 120.5, 30 and 90.5. Main rows have "" in these columns, so
    ''' IsNumeric skips them.
    ''' </summary>
    Private Sub SumMoney()
        Dim sngTotalIn As Single = 0, sngTotalOut As Single = 0
        Try
            For i As Integer = 0 To DVList.RowCount - 1
                If IsNumeric(DVList.Rows(i).Cells(4).Value.ToString.Trim) Then
                    sngTotalIn = sngTotalIn + CSng(DVList.Rows(i).Cells(4).Value.ToString)
                End If
                If IsNumeric(DVList.Rows(i).Cells(5).Value.ToString.Trim) Then
                    sngTotalOut = sngTotalOut + CSng(DVList.Rows(i).Cells(5).Value.ToString)
                End If
            Next
            ToolStripStatusLabel1.Text = "当前收入小计：" & sngTotalIn.ToString & "    支出小计：" & sngTotalOut.ToString & "    收支合计：" & (sngTotalIn - sngTotalOut).ToString
        Catch ex As Exception
            ShowStandardError(ex, "sumMoney")
        End Try
    End Sub

    ''' <summary>
    ''' Columns 1 to 6 take fractions of the grid's width at the time of the call, and columns 0, 7
    ''' and 8 have fixed pixel widths. For a 900-pixel grid, column 1 gets 100, column 2 gets 250
    ''' (900 / 3.6), column 3 gets 150, and columns 4 to 6 get 90 each.
    ''' </summary>
    Private Sub setDVWidth()
        With DVList
            .Columns(0).Width = 50
            .Columns(1).Width = .Width / 9
            .Columns(2).Width = .Width / 3.6
            .Columns(3).Width = .Width / 6
            .Columns(4).Width = .Width / 10
            .Columns(5).Width = .Width / 10
            .Columns(6).Width = .Width / 10
            .Columns(7).Width = 60
            .Columns(8).Width = 80

            .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
    End Sub

    Private Sub frmMoney_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        clsIme.SetIme(Me)
        ' The first load uses the collapsed view and no search filter; the widths are set after
        ' the rows exist.
        getMoneyList(SysParams, 0, "")
        setDVWidth()
        DVList.Refresh()
    End Sub

    Private Sub DVList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellClick
        '展开和隐藏
        Dim i As Integer
        Dim iColumnIndex As Integer
        Try
            ' A click on the header row (index -1) is ignored.
            If e.RowIndex = -1 Then
                Exit Sub
            End If
            iColumnIndex = e.ColumnIndex
            If iColumnIndex = 0 Then
                ' Only the icon cell of a main row toggles its group; clicks on child rows or
                ' other columns do nothing here.
                If DVList.Rows(e.RowIndex).Cells("ID_MAIN_ID").Value.ToString = "" Then
                    ' 主记录，才可以点击展开
                    If DVList.Rows(e.RowIndex).Cells(0).Tag Is Nothing Then
                        DVList.Rows(e.RowIndex).Cells(0).Tag = ""
                        DVList.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(1)
                        ' 显示子项目
                        For i = e.RowIndex + 1 To DVList.RowCount - 1
                            If DVList.Rows(i).Cells("ID_MAIN_ID").Value.ToString = DVList.Rows(e.RowIndex).Cells("IC_ID").Value.ToString Then
                                DVList.Rows(i).Visible = True
                            Else
                                Exit For
                            End If
                        Next
                    Else
                        DVList.Rows(e.RowIndex).Cells(0).Tag = Nothing
                        DVList.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(0)
                        ' 隐藏子项目
                        For i = e.RowIndex + 1 To DVList.RowCount - 1
                            If DVList.Rows(i).Cells("ID_MAIN_ID").Value.ToString = DVList.Rows(e.RowIndex).Cells("IC_ID").Value.ToString Then
                                DVList.Rows(i).Visible = False
                            Else
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick QiDian")
        End Try
    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        '点击是否已报销
        Dim strSql As String, mIcId As String
        Dim i As Integer
        Try
            ' Column 8 holds the reimbursed status; any value other than "未报销", including an empty
            ' one, is switched to "未报销".
            If e.ColumnIndex = 8 Then
                mIcId = DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_ID").Value.ToString
                If DVList.CurrentCell.Value.ToString = "未报销" Then
                    ' For a main row, one UPDATE sets the status on the main record and on every
                    ' child, and then the contiguous child rows below it are updated in the grid
                    ' to match.
                    If DVList.Rows(DVList.CurrentCell.RowIndex).Cells("ID_MAIN_ID").Value.ToString = "" Then
                        ' 主记录
                        strSql = "update TIC_CRM set IC_NAME='已报销' where ID_MAIN_ID='" & mIcId & "' or IC_ID='" & mIcId & "'"
                        DBBase.AppDB.ExecuteSql(SysParams, strSql)
                        DVList.CurrentCell.Value = "已报销"
                        For i = e.RowIndex + 1 To DVList.RowCount - 1
                            If DVList.Rows(i).Cells("ID_MAIN_ID").Value.ToString = DVList.Rows(e.RowIndex).Cells("IC_ID").Value.ToString Then
                                DVList.Rows(i).Cells(8).Value = "已报销"
                            Else
                                Exit For
                            End If
                        Next
                    Else
                        strSql = "update TIC_CRM set IC_NAME='已报销' where IC_ID='" & mIcId & "'"
                        DBBase.AppDB.ExecuteSql(SysParams, strSql)
                        DVList.CurrentCell.Value = "已报销"
                    End If
                Else
                    If DVList.Rows(DVList.CurrentCell.RowIndex).Cells("ID_MAIN_ID").Value.ToString = "" Then
                        ' 主记录
                        strSql = "update TIC_CRM set IC_NAME='未报销' where ID_MAIN_ID='" & mIcId & "' or IC_ID='" & mIcId & "'"
                        DBBase.AppDB.ExecuteSql(SysParams, strSql)
                        DVList.CurrentCell.Value = "未报销"
                        For i = e.RowIndex + 1 To DVList.RowCount - 1
                            If DVList.Rows(i).Cells("ID_MAIN_ID").Value.ToString = DVList.Rows(e.RowIndex).Cells("IC_ID").Value.ToString Then
                                DVList.Rows(i).Cells(8).Value = "未报销"
                            Else
                                Exit For
                            End If
                        Next
                    Else
                        strSql = "update TIC_CRM set IC_NAME='未报销' where IC_ID='" & mIcId & "'"
                        DBBase.AppDB.ExecuteSql(SysParams, strSql)
                        DVList.CurrentCell.Value = "未报销"
                    End If
                End If
            ElseIf e.ColumnIndex = 6 Then '支付方式
                Me.ToolStripTextBox1.Text = DVList.Rows(e.RowIndex).Cells(6).Value.ToString
                Call TBQuery_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick")
        End Try
    End Sub

    ''' <summary>
    ''' TBModify_Click also calls this with Nothing arguments, so the row comes from CurrentCell
    ''' rather than from e; with no current cell, the exception goes to ShowStandardError.
    ''' </summary>
    Private Sub DVList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellDoubleClick
        ' 进行数据编辑 新增
        Try
            Dim frm As New frmMoneyAdd
            frm.mParent = Me
            frm.mDS = DVList.Tag
            ' The dialog always works on a whole group: a main row passes its own IC_ID, and a
            ' child row passes its parent's ID.
            If DVList.Rows(DVList.CurrentCell.RowIndex).Cells("ID_MAIN_ID").Value.ToString() = "" Then
                frm.mMainID = DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_ID").Value.ToString()
            Else
                frm.mMainID = DVList.Rows(DVList.CurrentCell.RowIndex).Cells("ID_MAIN_ID").Value.ToString()
            End If

            ' Passes the grid as well, so the dialog can work on these rows directly; TBNew_Click
            ' does not pass it.
            frm.DVList = DVList
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellDoubleClick")
        End Try
    End Sub

    Private Sub TBNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBNew.Click
        Dim frm As New frmMoneyAdd
        frm.mParent = Me
        ' An empty mMainID and no DataSet tell frmMoneyAdd to start a new record instead of
        ' loading an existing group.
        frm.mDS = Nothing
        frm.mMainID = ""
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click, DelToolStripMenuItem.Click
        '删除
        Dim strSql As String, i As Integer, mIcId As String
        Try
            If MsgBox("您确定要删除所选的数据吗？取消请按 No ", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "系统提示") = MsgBoxResult.Yes Then
                strSql = ""
                mIcId = DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_ID").Value.ToString
                If DVList.Rows(DVList.CurrentCell.RowIndex).Cells("ID_MAIN_ID").Value.ToString = "" Then
                    ' 主记录
                    strSql = "delete from TIC_CRM where ID_MAIN_ID='" & mIcId & "' or IC_ID='" & mIcId & "'"
                    DBBase.AppDB.ExecuteSql(SysParams, strSql)
                    i = DVList.CurrentCell.RowIndex
                    ' Removes child rows from the bottom up to just below the main row, so that
                    ' each RemoveAt leaves the indexes still to be visited unchanged; the main row
                    ' itself is removed last.
                    For z As Integer = DVList.RowCount - 1 To i + 1 Step -1
                        If DVList.Rows(z).Cells("ID_MAIN_ID").Value.ToString = DVList.Rows(i).Cells("IC_ID").Value.ToString Then
                            DVList.Rows.RemoveAt(z)
                        End If
                    Next
                    DVList.Rows.RemoveAt(i)
                    ' Moves the selection to the row above the deleted one; when the first row was
                    ' deleted, nothing is selected, and the inner Try ignores a row that no longer
                    ' exists.
                    Try
                        If i > 0 Then
                            DVList.CurrentCell = DVList.Rows(i - 1).Cells(1)
                        ElseIf i = 0 Then
                        Else
                            DVList.CurrentCell = DVList.Rows(0).Cells(1)
                        End If
                    Catch ex As Exception
                    End Try
                Else
                    strSql = "delete from TIC_CRM where IC_ID='" & mIcId & "'"
                    DBBase.AppDB.ExecuteSql(SysParams, strSql)
                    i = DVList.CurrentCell.RowIndex
                    DVList.Rows.RemoveAt(i)
                    Try
                        If i > 0 Then
                            DVList.CurrentCell = DVList.Rows(i - 1).Cells(1)
                        ElseIf i = 0 Then
                        Else
                            DVList.CurrentCell = DVList.Rows(0).Cells(1)
                        End If
                    Catch ex As Exception
                    End Try

                End If
            End If
        Catch ex As Exception
            ShowStandardError(ex, "    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click, DelToolStripMenuItem.Click")
        End Try
    End Sub

    ''' <summary>
    ''' The edit button and ClearToolStripMenuItem both open the edit dialog for the current row.
    ''' </summary>
    Private Sub TBModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBModify.Click, ClearToolStripMenuItem.Click
        '修改
        Call DVList_CellDoubleClick(Nothing, Nothing)
    End Sub

    Private Sub AddToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToolStripMenuItem.Click
        '显示新增窗口   月类别增加小类 或 日类别增加小类
        Call TBNew_Click(Nothing, Nothing)
    End Sub

    Private Sub TBQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBQuery.Click
        ' 搜索
        If ToolStripTextBox1.Text.Trim = "" Then
            getMoneyList(SysParams, 1, "")
        Else
            ' 搜索主记录及子记录的支付方式及其他（检验主记录）
            ' 符合搜索
            Dim strKey As String = ToolStripTextBox1.Text.Trim.Replace("'", "''")
            ' The clause keeps four groups of IC_ID values joined by OR: main records found by the
            ' key, main records that own a child found by the key, records found by the key whose
            ' main record is found by the key, and records found by the key whose main record owns
            ' a child found by the key. Main rows have to be in the result for their children to
            ' be shown.
            getMoneyList(SysParams, 1, " and (IC_ID in (SELECT IC_ID FROM TIC_CRM WHERE (IC_CLASS=10 and (IC_TYPE LIKE '%" & strKey & "%') OR (IC_NAME LIKE '%" & strKey & "%') OR (IC_REMARK LIKE '%" & strKey & "%') OR (IC_NAME LIKE '%" & strKey & "%') OR (IC_PAYTYPE LIKE '%" & strKey & "%')))" & _
                " or " & _
                " IC_ID in (SELECT IC_ID FROM TIC_CRM WHERE IC_ID in (SELECT ID_MAIN_ID FROM TIC_CRM WHERE IC_CLASS=11 and ((IC_TYPE LIKE '%" & strKey & "%') OR (IC_NAME LIKE '%" & strKey & "%') OR (IC_REMARK LIKE '%" & strKey & "%') OR (IC_NAME LIKE '%" & strKey & "%') OR (IC_PAYTYPE LIKE '%" & strKey & "%'))))" & _
                " or " & _
                "IC_ID in (SELECT IC_ID FROM TIC_CRM WHERE ((IC_TYPE LIKE '%" & strKey & "%') OR (IC_NAME LIKE '%" & strKey & "%') OR (IC_REMARK LIKE '%" & strKey & "%') OR (IC_NAME LIKE '%" & strKey & "%') OR (IC_PAYTYPE LIKE '%" & strKey & "%')) and ID_MAIN_ID in (SELECT IC_ID FROM TIC_CRM WHERE (IC_CLASS=10 and (IC_TYPE LIKE '%" & strKey & "%') OR (IC_NAME LIKE '%" & strKey & "%') OR (IC_REMARK LIKE '%" & strKey & "%') OR (IC_NAME LIKE '%" & strKey & "%') OR (IC_PAYTYPE LIKE '%" & strKey & "%'))))" & _
                " or " & _
                "IC_ID in (SELECT IC_ID FROM TIC_CRM WHERE ((IC_TYPE LIKE '%" & strKey & "%') OR (IC_NAME LIKE '%" & strKey & "%') OR (IC_REMARK LIKE '%" & strKey & "%') OR (IC_NAME LIKE '%" & strKey & "%') OR (IC_PAYTYPE LIKE '%" & strKey & "%')) and ID_MAIN_ID in (SELECT IC_ID FROM TIC_CRM WHERE IC_ID in (SELECT ID_MAIN_ID FROM TIC_CRM WHERE IC_CLASS=11 and ((IC_TYPE LIKE '%" & strKey & "%') OR (IC_NAME LIKE '%" & strKey & "%') OR (IC_REMARK LIKE '%" & strKey & "%') OR (IC_NAME LIKE '%" & strKey & "%') OR (IC_PAYTYPE LIKE '%" & strKey & "%'))))))")
        End If
    End Sub

#Region " 刷新 "

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        '刷新
        getMoneyList(SysParams, 0, "")
    End Sub

    Private Sub ToolStripTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.Click
    End Sub

    Private Sub ToolStripTextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBox1.KeyDown
        '进行搜索
        Try
            If e.KeyCode = Keys.Enter Then
                Call TBQuery_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutToolStripMenuItem.Click
        '排除
        Try
            ' Removes the row from the grid only, not from the database, and then recomputes the
            ' totals; if the row is a main row, its children stay in the grid and are still
            ' counted.
            DVList.Rows.RemoveAt(DVList.CurrentCell.RowIndex)
            SumMoney()
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        '展开\搜索 全部
        Dim i As Integer
        Try
            ' A Tag of Nothing means collapsed, so this click shows every hidden row and marks it
            ' expanded with a Tag of "".
            If ToolStripButton1.Tag Is Nothing Then
                ToolStripButton1.Tag = ""
                ToolStripButton1.Image = ImageList1.Images(1)
                For i = 0 To DVList.RowCount - 1
                    If DVList.Rows(i).Visible = False Then
                        DVList.Rows(i).Visible = True
                        DVList.Rows(i).Cells(0).Tag = ""
                    End If
                Next
            Else
                ToolStripButton1.Tag = Nothing
                ToolStripButton1.Image = ImageList1.Images(0)
                For i = 0 To DVList.RowCount - 1
                    ' Collapsing hides only visible child rows (those with a non-empty
                    ' ID_MAIN_ID), so main rows stay on screen.
                    If DVList.Rows(i).Visible = True And DVList.Rows(i).Cells("ID_MAIN_ID").Value.ToString <> "" Then
                        DVList.Rows(i).Visible = False
                        DVList.Rows(i).Cells(0).Tag = Nothing
                    End If
                Next
            End If
        Catch ex As Exception
            ShowStandardError(ex, "Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click")
        End Try
    End Sub

    Private Sub ToolStripDropDownButton1_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStripDropDownButton1.DropDownItemClicked
        ' 切换时间查询
        Try
            ToolStripDropDownButton1.Text = e.ClickedItem.Text
            ' The clicked item's Tag becomes the key that getDateQuery reads on the next load, and
            ' the list is reloaded in the collapsed view.
            ToolStripDropDownButton1.Tag = e.ClickedItem.Tag
            getMoneyList(SysParams, 0, "")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the key from ToolStripDropDownButton1.Tag itself, not from strTag, after lowercasing
    ''' and trimming it. "all" or an empty key adds no filter, and an unknown key also returns "".
    ''' Each other key adds one equality test on a text date column, using eight, six or four digits
    ''' from the current time.
    ''' </summary>
    Private Function getDateQuery(ByVal strTag As String) As String
        '得到日期查询
        getDateQuery = ""
        Dim strSql As String = ""
        strSql = ToolStripDropDownButton1.Tag.ToString.ToLower.Trim
        If strSql = "all" Or strSql = "" Then
            getDateQuery = ""
        ElseIf strSql = "today" Then
            getDateQuery = getDateQuery & " and IC_DATE_DAY='" & Format(Now, "yyyyMMdd") & "' "
        ElseIf strSql = "tomonth" Then
            getDateQuery = getDateQuery & " and IC_DATE_MONTH='" & Format(Now, "yyyyMM") & "' "
        ElseIf strSql = "tomquarter" Then
            getDateQuery = getDateQuery & " and IC_DATE_YEAR='" & Format(Now, "yyyy") & "' "
        ElseIf strSql = "toyear" Then
            getDateQuery = getDateQuery & " and IC_DATE_YEAR='" & Format(Now, "yyyy") & "' "
        ElseIf strSql = "week" Then
            getDateQuery = getDateQuery & " and IC_UPDATE_DAY='" & Format(Now, "yyyyMMdd") & "' "
        ElseIf strSql = "month" Then
            getDateQuery = getDateQuery & " and IC_UPDATE_MONTH='" & Format(Now, "yyyyMM") & "' "
        ElseIf strSql = "quarter" Then
            getDateQuery = getDateQuery & " and IC_UPDATE_YEAR='" & Format(Now, "yyyy") & "' "
        ElseIf strSql = "year" Then
            getDateQuery = getDateQuery & " and IC_UPDATE_YEAR='" & Format(Now, "yyyy") & "' "
        End If

    End Function

    ''' <summary>
    ''' The timer fires 60000 ms after the form opens. Non-VIP users get a message and the form
    ''' closes; while a modal dialog is up Close is ignored, so the timer tries again every second
    ''' until the form has closed. A VIP user's timer stops at the first tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '节省资源
        Timer1.Enabled = False
        ' A VIP user falls through with the timer already disabled, so it never fires again.
        If G_VIP = False Then
            ' An Interval of 1000 marks that the message has already been shown, so the retries
            ' every second only try to close the form again.
            If Timer1.Interval <> 1000 Then
                MsgBox("抱歉，本项功能只允许VIP用户使用，请申请加入VIP！", MsgBoxStyle.Information, "系统提示")
                G_Main.ToolStripStatusLabel5_Click(Nothing, Nothing)
                Timer1.Interval = 1000
            End If
            Me.Close()
            ' The timer is switched back on only while the form still exists, which ends the
            ' retries once Close has worked.
            Timer1.Enabled = Not IsDisposed
        End If
    End Sub

End Class
