''' <summary>
''' Edits one money entry as a header record (IC_CLASS "10") plus detail rows (IC_CLASS "11") shown
''' in the DVMoney grid. On load the form seeds the category and pay-type lists in My.Settings,
''' appends three blank rows, then getList fills the header controls and the grid from mDS for
''' mMainID. Clicking a grid cell lays an editor control over that cell; the editor's LostFocus,
''' ValueChanged or TextChanged handler writes the value back unless the editor's Tag is set. OK
''' deletes any existing records for mMainID and drops them from the cached DataSet in DVList.Tag.
''' It then inserts a new header and one child per positive-amount row through TIC_CRM_Add, and
''' refreshes and reselects in the parent frmMoney list.
''' </summary>
Public Class frmMoneyAdd
    Public mParent As Form = Nothing
    Public mDS As DataSet = Nothing
    Public mMainID As String = ""
    Public mUpID As String = ""
    Public mID As String = ""
    Public DVList As DataGridView

    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        ' Appends a blank expense row at the end: empty ID, the header date, type "支出", empty
        ' category and remark, amount "0.00" and pay type "现金". Load and getList call it directly
        ' with Nothing arguments.
        DVMoney.Rows.Insert(DVMoney.Rows.Count, "", Format(DateTimePicker2.Value, "yyyy-MM-dd"), "支出", "", "", "0.00", "现金")
    End Sub

    Private Sub getList()
        Try
            If mDS Is Nothing Then Return
            If mDS.Tables(0).Rows.Count > 0 Then
                Dim queryStr As String = ""

                ' An empty mMainID selects every row ("1=1"). Otherwise the filter matches the
                ' header (IC_ID) and its children (ID_MAIN_ID). Rows are only added when mMainID
                ' is set, so with an empty mMainID the grid is cleared and left empty.
                If mMainID = "" Then
                    queryStr = "1=1"
                Else
                    queryStr = "ID_MAIN_ID='" & mMainID & "' or IC_ID='" & mMainID & "'"
                End If
                ' Discards the blank rows added by Load, but only when mDS has rows. With an empty
                ' table the three blank rows stay.
                DVMoney.Rows.Clear()
                For Each record As DataRow In mDS.Tables(0).Select(queryStr)
                    ' Class "10" is the header and fills the header controls. Class "11" rows
                    ' become grid rows, where IC_FLAG "1" shows as 收入 and any other flag as 支出.
                    ' The grid column order is ID, date, type, category, remark, amount, pay type.
                    Select Case record("IC_CLASS").ToString()
                        Case "10"
                            If mMainID <> "" Then
                                DateTimePicker2.Value = CDate(record("IC_DATE").ToString())
                                TextBoxReamark.Text = record("IC_REMARK").ToString()
                                PowerComboBox2.Text = record("IC_NAME").ToString()
                                NumericUpDown1.Value = CInt(record("IC_VOUCHER").ToString())
                            End If
                        Case "11"
                            If mMainID <> "" Then
                                If record("IC_FLAG").ToString() = "1" Then
                                    '收入
                                    DVMoney.Rows.Add(record("IC_ID").ToString(), Format(CDate(record("IC_DATE").ToString()), "yyyy-MM-dd"), "收入", record("IC_TYPE").ToString(), record("IC_REMARK").ToString(), Format(CSng(record("IC_MONEY").ToString()), "0.00"), record("IC_PAYTYPE").ToString())

                                Else
                                    '支出
                                    DVMoney.Rows.Add(record("IC_ID").ToString(), Format(CDate(record("IC_DATE").ToString()), "yyyy-MM-dd"), "支出", record("IC_TYPE").ToString(), record("IC_REMARK").ToString(), Format(CSng(record("IC_MONEY").ToString()), "0.00"), record("IC_PAYTYPE").ToString())

                                End If
                            End If

                    End Select

                Next
            End If
            ComboBox2.Tag = ""
            ' If the grid ended up empty (e.g. mMainID "" with a non-empty mDS), one blank row is
            ' added so there is always a row to edit. Otherwise the totals are recomputed from the
            ' loaded rows.
            If DVMoney.Rows.Count < 1 Then
                LinkLabel6_LinkClicked(Nothing, Nothing)
            Else
                sumMoney()
            End If
        Catch ex As Exception

            ShowStandardError(ex, "getList")
        End Try
    End Sub

    Private Sub DV_TBILL_CONTENT_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVMoney.CellClick
        ' A click on a header row only removes any overlay editor.
        If e.RowIndex = -1 Then
            DVMoney.Controls.Clear()
            Return
        End If
        ' Removes the editor left on a previously clicked cell before placing a new one. Column 0
        ' (the record ID) has no case, so it is not editable.
        DVMoney.Controls.Clear()
        Select Case e.ColumnIndex
            Case 1
                '日期
                DateTimePicker1.Tag = ""
                ' Each editor follows the same pattern: Tag is non-Nothing while it is positioned
                ' and loaded, so its write-back handler returns early and does not copy the
                ' preload value into the grid. Tag is reset to Nothing once it is ready for user
                ' input.
                DateTimePicker1.Bounds = DVMoney.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
                DateTimePicker1.Visible = True

                DateTimePicker1.Value = CDate(DVMoney.Item(e.ColumnIndex, e.RowIndex).Value.ToString())
                DVMoney.Controls.Add(DateTimePicker1)
                DateTimePicker1.Tag = Nothing
            Case 2
                PowerComboBox3.Tag = ""
                PowerComboBox3.Bounds = DVMoney.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
                PowerComboBox3.Visible = True

                ' Index 0 of PowerComboBox3 is taken to be 收入 and index 1 the other type, so any
                ' value other than 收入 selects index 1.
                If DVMoney.Item(e.ColumnIndex, e.RowIndex).Value.ToString() = "收入" Then
                    PowerComboBox3.SelectedIndex = 0
                Else
                    PowerComboBox3.SelectedIndex = 1
                End If

                DVMoney.Controls.Add(PowerComboBox3)
                PowerComboBox3.Tag = Nothing
                PowerComboBox3.Focus()
                PowerComboBox3.DroppedDown = True
            Case 3
                ComboBoxType.Items.Clear()
                ' The category list depends on the row's type column: Bak5 for 收入 rows, Bak6 for
                ' all others. Segments are "|"-separated, and blank segments (the lists end with
                ' "|") are skipped.
                If DVMoney.Item(2, e.RowIndex).Value.ToString() = "收入" Then
                    For Each str As String In My.Settings.Bak5.Split("|"c)
                        If str.Trim() <> "" Then
                            ComboBoxType.Items.Add(str)
                        End If
                    Next
                Else
                    For Each str As String In My.Settings.Bak6.Split("|"c)
                        If str.Trim() <> "" Then
                            ComboBoxType.Items.Add(str)
                        End If
                    Next
                End If

                ComboBoxType.Tag = ""
                ComboBoxType.Bounds = DVMoney.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
                ComboBoxType.Visible = True
                ComboBoxType.Text = DVMoney.Item(e.ColumnIndex, e.RowIndex).Value.ToString()
                DVMoney.Controls.Add(ComboBoxType)
                ComboBoxType.Tag = Nothing
                ComboBoxType.Focus()
                ComboBoxType.DroppedDown = True
            Case 4
                '摘要
                TextBoxRemark.Tag = ""
                TextBoxRemark.Bounds = DVMoney.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
                TextBoxRemark.Visible = True

                TextBoxRemark.Text = DVMoney.Item(e.ColumnIndex, e.RowIndex).Value.ToString()
                DVMoney.Controls.Add(TextBoxRemark)
                TextBoxRemark.Tag = Nothing
                TextBoxRemark.Focus()
            Case 5
                TextBoxMoney.Tag = ""
                TextBoxMoney.Bounds = DVMoney.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
                TextBoxMoney.Visible = True

                TextBoxMoney.Text = DVMoney.Item(e.ColumnIndex, e.RowIndex).Value.ToString()
                DVMoney.Controls.Add(TextBoxMoney)
                TextBoxMoney.Tag = Nothing
                TextBoxMoney.Focus()
            Case 6
                ComboBoxPay.Tag = ""
                ComboBoxPay.Bounds = DVMoney.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
                ComboBoxPay.Visible = True

                ComboBoxPay.Text = DVMoney.Item(e.ColumnIndex, e.RowIndex).Value.ToString()
                DVMoney.Controls.Add(ComboBoxPay)
                ComboBoxPay.Tag = Nothing
                ComboBoxPay.Focus()
                ComboBoxPay.DroppedDown = True
        End Select
    End Sub

    ''' <summary>
    ''' Commits the category on losing focus and clears the ErrorText that checkDataRight may have
    ''' set on this cell. A new trimmed value is appended to the matching settings list with a "|"
    ''' separator and added to the dropdown.
    ''' </summary>
    Private Sub ComboBoxType_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxType.LostFocus
        Try
            If ComboBoxType.Tag IsNot Nothing Then Return
            DVMoney.Rows(DVMoney.CurrentCell.RowIndex).Cells(DVMoney.CurrentCell.ColumnIndex).Value = ComboBoxType.Text
            DVMoney.Rows(DVMoney.CurrentCell.RowIndex).Cells(DVMoney.CurrentCell.ColumnIndex).ErrorText = ""
            ComboBoxType.Visible = False
            If DVMoney(2, DVMoney.CurrentCell.RowIndex).Value.ToString() = "收入" Then
                ' Membership is checked against the split list, so a value already present
                ' anywhere in it, including between separators, is not appended again.
                If Array.IndexOf(My.Settings.Bak5.Split("|"c), ComboBoxType.Text.Trim()) = -1 Then
                    My.Settings.Bak5 = My.Settings.Bak5 & "|" & ComboBoxType.Text.Trim()
                    ComboBoxType.Items.Add(ComboBoxType.Text.Trim())
                End If
            Else
                If Array.IndexOf(My.Settings.Bak6.Split("|"c), ComboBoxType.Text.Trim()) = -1 Then
                    My.Settings.Bak6 = My.Settings.Bak6 & "|" & ComboBoxType.Text.Trim()
                    ComboBoxType.Items.Add(ComboBoxType.Text.Trim())
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen type text into the current cell and hides the editor. The totals are not
    ''' recomputed until sumMoney runs again.
    ''' </summary>
    Private Sub PowerComboBox3_LostFocus(sender As Object, e As System.EventArgs) Handles PowerComboBox3.LostFocus
        Try
            If PowerComboBox3.Tag IsNot Nothing Then Return
            DVMoney.Rows(DVMoney.CurrentCell.RowIndex).Cells(DVMoney.CurrentCell.ColumnIndex).Value = PowerComboBox3.Text

            PowerComboBox3.Visible = False

        Catch ex As Exception
        End Try
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Try
            If DateTimePicker1.Tag IsNot Nothing Then Return
            ' Writes the picked date as yyyy-MM-dd, the same format the rows are created and
            ' loaded with, and hides the picker.
            DVMoney.Rows(DVMoney.CurrentCell.RowIndex).Cells(DVMoney.CurrentCell.ColumnIndex).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd")
            DateTimePicker1.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Totals rows by their type column: a trimmed 收入 adds to income, and everything else adds to
    ''' expense. For example, rows 收入 100.00, 支出 30.50 and 支出 0.00 give TextBox6 "100.00" and
    ''' TextBox4 "30.50".
    ''' </summary>
    Private Sub sumMoney()
        Try
            Dim sumIn As Single = 0
            Dim sumOut As Single = 0
            For i As Integer = 0 To DVMoney.RowCount - 1
                If DVMoney.Rows(i).Cells(2).Value.ToString.Trim = "收入" Then
                    ' CSng parses the cell text with the current culture. A non-numeric amount
                    ' throws and is reported through ShowStandardError, leaving the previous
                    ' totals in place.
                    sumIn += CSng(DVMoney.Rows(i).Cells(5).Value.ToString())
                Else
                    sumOut += CSng(DVMoney.Rows(i).Cells(5).Value.ToString())
                End If
            Next

            TextBox6.Text = Format(sumIn, "0.00")
            TextBox4.Text = Format(sumOut, "0.00")
        Catch ex As Exception
            ShowStandardError(ex, "sumMoney")
        End Try

    End Sub

    ''' <summary>
    ''' Updates the remark cell on every keystroke rather than on focus loss. The text box stays
    ''' visible until the grid's overlay controls are cleared.
    ''' </summary>
    Private Sub TextBoxRemark_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxRemark.TextChanged
        Try
            If TextBoxRemark.Tag IsNot Nothing Then Return
            DVMoney.Rows(DVMoney.CurrentCell.RowIndex).Cells(DVMoney.CurrentCell.ColumnIndex).Value = TextBoxRemark.Text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on LostFocus. It commits the pay type and appends a new trimmed
    ''' value to Bak7 and to the dropdown, the same way categories are handled.
    ''' </summary>
    Private Sub ComboBoxPay_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxPay.LostFocus
        Try
            If ComboBoxPay.Tag IsNot Nothing Then Return
            DVMoney.Rows(DVMoney.CurrentCell.RowIndex).Cells(DVMoney.CurrentCell.ColumnIndex).Value = ComboBoxPay.Text
            ComboBoxPay.Visible = False

            If Array.IndexOf(My.Settings.Bak7.Split("|"c), ComboBoxPay.Text.Trim()) = -1 Then
                My.Settings.Bak7 = My.Settings.Bak7 & "|" & ComboBoxPay.Text.Trim()
                ComboBoxPay.Items.Add(ComboBoxPay.Text.Trim())
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DV_TBILL_CONTENT_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DVMoney.Controls.Clear()

    End Sub

    Private Sub frmNewMoney_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Selects the first header type item. The header type is later saved as IC_NAME on the
        ' header and on every child row.
        clsIme.SetIme(Me)
        PowerComboBox2.SelectedIndex = 0

        ' Seeds default lists only when a setting is empty. Each default ends with "|", so
        ' splitting yields a trailing blank segment that the fill loops skip.
        If My.Settings.Bak5 = "" Then My.Settings.Bak5 = "工资|奖金|福利|过节费|账户初始余额|其他|"
        If My.Settings.Bak6 = "" Then My.Settings.Bak6 = "业务招待费|打车|礼品|工作餐|食品|公交费|"
        If My.Settings.Bak7 = "" Then My.Settings.Bak7 = "现金|信用卡|工资卡|农行卡|公交卡|"

        ' The category dropdown starts with expense categories (Bak6), matching the 支出 type of the
        ' blank rows. Clicking a category cell refills it for that row's type.
        ComboBoxType.Items.Clear()
        For Each str As String In My.Settings.Bak6.Split("|"c)
            If str.Trim() <> "" Then
                ComboBoxType.Items.Add(str)
            End If
        Next
        ComboBoxPay.Items.Clear()
        For Each str As String In My.Settings.Bak7.Split("|"c)
            If str.Trim() <> "" Then
                ComboBoxPay.Items.Add(str)
            End If
        Next

        ' Starts a new entry with three blank expense rows. getList may replace them when mDS has
        ' rows.
        For k As Integer = 0 To 2
            LinkLabel6_LinkClicked(Nothing, Nothing)
        Next

        DVMoney.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DVMoney.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DVMoney.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Adds an empty item to ComboBox2.
        ComboBox2.Items.Add("")
        getList()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Try
            ' Removes any overlay editor before validating.
            DVMoney.Controls.Clear()
            ' checkDataRight returns True when a row is invalid, so the save stops with the error
            ' markers left on the grid.
            If checkDataRight() Then Return
            ' The button stays disabled through the save and is re-enabled only in the Catch
            ' block. On success the form closes.
            OK.Enabled = False
            ' mParent must be a frmMoney. Otherwise CType throws and the Catch reports it before
            ' anything is written.
            Dim mMon As frmMoney = CType(mParent, frmMoney)

            ' Editing is done by deleting the header and all its children and then reinserting
            ' them. The entry therefore gets a new IC_ID, and the old ID no longer exists
            ' afterwards.
            If mMainID <> "" Then
                '把本条记录的子节点同时删除
                DBBase.AppDB.ExecuteSql(modBas.sysParams, "delete from TIC_CRM where ID_MAIN_ID='" & mMainID.Replace("'", "''") & "' or IC_ID='" & mMainID.Replace("'", "''") & "'")
            End If


            ' Removes the same header and child rows from the cached DataSet held in DVList.Tag.
            ' The same DataSet is then stored in mDS and in the parent's DVList.Tag, so all three
            ' references point to one cache.
            If DVList IsNot Nothing Then
                Dim dsList As DataSet = DirectCast(DVList.Tag, DataSet)
                If dsList IsNot Nothing Then
                    For Each drModify As DataRow In dsList.Tables(0).Select("ID_MAIN_ID='" & mMainID & "' or IC_ID='" & mMainID & "'")
                        dsList.Tables(0).Rows.Remove(drModify)
                    Next
                    DVList.Tag = dsList
                    mDS = DirectCast(DVList.Tag, DataSet)
                    mMon.DVList.Tag = mDS
                End If
            End If

            ' Inserts the header as class "10" with flag "0". Its IC_MONEY is income minus expense
            ' from the total boxes, e.g. 100.00 - 30.50 = 69.5. An empty IC_ID makes TIC_CRM_Add
            ' insert, and the new ID comes back in mUpID.
            mUpID = Me.TIC_CRM_Add(sysParams, "", "", "10", PowerComboBox2.Text, "", "", "", "", "", TextBoxReamark.Text.Trim(), "0", "0", "black", "white", Format(DateTimePicker2.Value, "yyyy-MM-dd"), Now.ToString(), "", "", CSng(TextBox6.Text) - CSng(TextBox4.Text), CInt(NumericUpDown1.Value), "")
            For i = 0 To DVMoney.Rows.Count - 1

                ' Only rows with an amount above zero are saved, so blank "0.00" rows are dropped.
                ' Each saved row becomes a class "11" child linked through ID_MAIN_ID = mUpID,
                ' with flag "1" for 收入 and "-1" otherwise.
                If CSng(DVMoney.Rows(i).Cells(5).Value.ToString()) > 0 Then
                    If DVMoney.Rows(i).Cells(2).Value.ToString() = "收入" Then

                        Me.TIC_CRM_Add(sysParams, "", DVMoney.Rows(i).Cells(3).Value.ToString(), "11", PowerComboBox2.Text, "", "", "", "", "", DVMoney.Rows(i).Cells(4).Value.ToString().Trim(), "1", "0", "black", "white", Format((CDate(DVMoney.Rows(i).Cells(1).Value.ToString())), "yyyy-MM-dd"), Now.ToString(), mUpID, "", CSng(DVMoney.Rows(i).Cells(5).Value.ToString()), 0, DVMoney.Rows(i).Cells(6).Value.ToString())
                    Else
                        Me.TIC_CRM_Add(sysParams, "", DVMoney.Rows(i).Cells(3).Value.ToString(), "11", PowerComboBox2.Text, "", "", "", "", "", DVMoney.Rows(i).Cells(4).Value.ToString().Trim(), "-1", "0", "black", "white", Format((CDate(DVMoney.Rows(i).Cells(1).Value.ToString())), "yyyy-MM-dd"), Now.ToString(), mUpID, "", CSng(DVMoney.Rows(i).Cells(5).Value.ToString()), 0, DVMoney.Rows(i).Cells(6).Value.ToString())
                    End If
                End If
            Next
            ' Reloads the parent list from the database, then selects the row whose IC_ID is the
            ' new header's ID.
            mMon.getMoneyList(sysParams, 0, "")

            For i = 0 To mMon.DVList.RowCount - 1
                If mMon.DVList.Rows(i).Cells("IC_ID").Value.ToString() = mUpID Then
                    mMon.DVList.CurrentCell() = mMon.DVList.Rows(i).Cells(1)
                    Exit For
                End If
            Next
            Me.Close()
        Catch ex As Exception
            ShowStandardError(ex, "")
            OK.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' 检查数据合法性,不合法则自动选择不合法的单元格，并给出提示
    ''' </summary>
    ''' <remarks></remarks>
    Private Function checkDataRight() As Boolean
        ' Returns True when any row with an amount above zero has a blank category, and marks that
        ' category cell with ErrorText. It only marks cells and does not move the selection. If an
        ' amount cannot be parsed, the check stops at that row and keeps whatever was found so
        ' far.
        Dim iserror As Boolean = False

        Try
            For i = 0 To DVMoney.RowCount - 1
                If CSng(DVMoney.Rows(i).Cells(5).Value.ToString()) > 0 Then
                    If DVMoney.Rows(i).Cells(3).Value.ToString().Trim = "" Then
                        DVMoney.Rows(i).Cells(3).ErrorText = "不能为空"
                        iserror = True
                    End If
                End If

            Next
        Catch ex As Exception

        End Try

        Return iserror
    End Function

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            ' Opens the system calculator minimized with focus. LinkLabel4 does the same.
            Shell("calc.exe", AppWinStyle.MinimizedFocus)
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            DVMoney.Controls.Clear()
            ' Deletes the row holding the current cell. If there is no current cell, the exception
            ' is swallowed and nothing happens.
            DVMoney.Rows.RemoveAt(DVMoney.CurrentCell.RowIndex)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes one TIC_CRM record and returns its IC_ID, or "" when the result set is empty or any
    ''' exception occurs. Exceptions are logged to the application log.
    ''' </summary>
    Public Function TIC_CRM_Add(ByVal sysParams As String(), ByVal IC_UP_ID As String, ByVal IC_TYPE As String, ByVal IC_CLASS As String, ByVal IC_NAME As String, ByVal IC_CONTENT As String, ByVal IC_EMAIL As String, ByVal IC_TEL As String, ByVal IC_WEBSITE As String, ByVal IC_ADD As String, ByVal IC_REMARK As String, ByVal IC_FLAG As String, ByVal IC_BOLD As String, ByVal IC_FORECOLOR As String, ByVal IC_BACKCOLOR As String, ByVal IC_DATE As String, ByVal IC_UPDATE As String, ByVal ID_MAIN_ID As String, ByVal IC_ID As String, ByVal IC_MONEY As Single, ByVal IC_VOUCHER As Integer, Optional ByVal IC_PAYTYPE As String = "") As String
        Dim dsView As DataSet = Nothing
        Dim fieldValue As String = ""

        Try

            ' Builds 33 "column〓value" pairs (indexes 0 to 32) in the form the DBBase layer takes.
            ' The creating, owning and updating user all come from sysParams(1).
            Dim UpParam(32) As String
            UpParam(0) = "IC_UP_ID〓" & IC_UP_ID
            UpParam(1) = "IC_TYPE〓" & IC_TYPE
            UpParam(2) = "IC_CLASS〓" & IC_CLASS
            UpParam(3) = "IC_NAME〓" & IC_NAME
            UpParam(4) = "IC_CONTENT〓" & IC_CONTENT
            UpParam(5) = "IC_EMAIL〓" & IC_EMAIL
            UpParam(6) = "IC_TEL〓" & IC_TEL
            UpParam(7) = "IC_WEBSITE〓" & IC_WEBSITE
            UpParam(8) = "IC_ADD〓" & IC_ADD
            UpParam(9) = "IC_REMARK〓" & IC_REMARK
            UpParam(10) = "IC_FLAG〓" & IC_FLAG
            UpParam(11) = "IC_BOLD〓" & IC_BOLD
            UpParam(12) = "IC_FORECOLOR〓" & IC_FORECOLOR
            UpParam(13) = "IC_BACKCOLOR〓" & IC_BACKCOLOR
            UpParam(14) = "IC_DATE〓" & IC_DATE
            UpParam(15) = "IC_UPDATE〓" & IC_UPDATE
            UpParam(16) = "ID_MAIN_ID〓" & ID_MAIN_ID
            UpParam(17) = "IC_CREATE_USER〓" & sysParams(1)
            UpParam(18) = "IC_USER〓" & sysParams(1)
            UpParam(19) = "IC_UPDATE_USER〓" & sysParams(1)
            UpParam(20) = "IC_REMIND_FLAG〓" & "0"
            UpParam(21) = "IC_REMIND〓"
            UpParam(22) = "IC_REMIND_TIME〓"
            UpParam(23) = "IC_ATTACHMENT〓"
            ' The Single is turned into text with the current culture's number format.
            UpParam(24) = "IC_MONEY〓" & IC_MONEY
            UpParam(25) = "IC_VOUCHER〓" & IC_VOUCHER
            UpParam(26) = "IC_PAYTYPE〓" & IC_PAYTYPE

            ' Derives day, month and year keys from IC_DATE and IC_UPDATE as yyyyMMdd, yyyyMM and
            ' yyyy strings. A date string CDate cannot parse throws, so nothing is written and ""
            ' is returned.
            UpParam(27) = "IC_DATE_DAY〓" & Format(CDate(IC_DATE), "yyyyMMdd")
            UpParam(28) = "IC_DATE_MONTH〓" & Format(CDate(IC_DATE), "yyyyMM")
            UpParam(29) = "IC_DATE_YEAR〓" & Format(CDate(IC_DATE), "yyyy")
            UpParam(30) = "IC_UPDATE_DAY〓" & Format(CDate(IC_UPDATE), "yyyyMMdd")
            UpParam(31) = "IC_UPDATE_MONTH〓" & Format(CDate(IC_UPDATE), "yyyyMM")
            UpParam(32) = "IC_UPDATE_YEAR〓" & Format(CDate(IC_UPDATE), "yyyy")

            ' An empty IC_ID inserts a record with "IC_ID" as the key column. Otherwise the record
            ' with that ID is updated, with single quotes in the ID doubled for the filter.
            If IC_ID = "" Then
                dsView = DBBase.AppDB.AddNew(sysParams, "TIC_CRM", "IC_ID", UpParam, True)
            Else
                dsView = DBBase.AppDB.UpdateData(sysParams, "TIC_CRM", "IC_ID='" & IC_ID.Replace("'", "''") & "'", UpParam)
            End If
            If dsView.Tables(0).Rows.Count > 0 Then
                fieldValue = dsView.Tables(0).Rows(0)("IC_ID").ToString()

            End If
        Catch ex As Exception
            DBBase.ApplicationLog.WriteToFile(sysParams, ex, "TIC_CRMAdd New", Nothing)
        End Try
        Return fieldValue
    End Function

    '更新窗口中显示的该条数据
    Public Sub updateShowData(ByVal ds As DataSet)
        Try
            If ds.Tables(0).Rows.Count < 1 Then Return
            Dim dr0 As DataRow = ds.Tables(0).Rows(0)

            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_NAME").Value = dr0("IC_NAME").ToString()
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_ID").Value = dr0("IC_ID").ToString()
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_UP_ID").Value = dr0("IC_UP_ID").ToString()
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_TYPE").Value = dr0("IC_TYPE").ToString()
            ' Image indexes are offsets from the stored values: IC_FLAG n gives image n, IC_BOLD n
            ' gives image n+2, and IC_REMIND_FLAG n gives image n+6. For example, flag "1", bold
            ' "0" and remind "0" show images 1, 2 and 6.
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_FLAG").Value = ImageListFlag.Images(CInt(dr0("IC_FLAG").ToString()))
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_BOLD").Value = ImageListFlag.Images(CInt(dr0("IC_BOLD").ToString()) + 2)
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_CLASS").Value = dr0("IC_CLASS").ToString()
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_DATE").Value = dr0("IC_DATE").ToString()
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_UPDATE").Value = dr0("IC_UPDATE").ToString()
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_REMARK").Value = dr0("IC_REMARK").ToString()
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_FLAG_VALUE").Value = dr0("IC_FLAG").ToString()
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_BOLD_VALUE").Value = dr0("IC_BOLD").ToString()
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("TIMER").Value = ImageListFlag.Images(CInt(dr0("IC_REMIND_FLAG").ToString()) + 6)
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("ID_MAIN_ID").Value = dr0("ID_MAIN_ID").ToString()
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_ATTACHMENT").Value = dr0("IC_ATTACHMENT").ToString()
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_REMIND_TIME").Value = dr0("IC_REMIND_TIME").ToString()
            DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_REMIND").Value = dr0("IC_REMIND").ToString()

            ' The two combined columns show different fields by record type: company shows address
            ' and website, contact shows email and phone, and list shows content and phone. The
            ' money and moneylist types leave both columns unchanged.
            Select Case dr0("IC_TYPE").ToString().ToLower()
                Case "company"
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_EMAIL-IC_WEBSITE").Value = dr0("IC_ADD").ToString()
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_ADD-IC_TEL").Value = dr0("IC_WEBSITE").ToString()
                Case "contact"
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_EMAIL-IC_WEBSITE").Value = dr0("IC_EMAIL").ToString()
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_ADD-IC_TEL").Value = dr0("IC_TEL").ToString()
                Case "list"
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_EMAIL-IC_WEBSITE").Value = dr0("IC_CONTENT").ToString()
                    DVList.Rows(DVList.CurrentCell.RowIndex).Cells("IC_ADD-IC_TEL").Value = dr0("IC_TEL").ToString()
                Case "money"
                Case "moneylist"
            End Select
            Dim dsReturn As DataSet = DirectCast(DVList.Tag, DataSet)
            ' Removes the first cached row with the same IC_ID and appends the new values at the
            ' end of the table. If no cached row matches, indexing (0) throws and the error is
            ' shown.
            dsReturn.Tables(0).Rows.Remove(dsReturn.Tables(0).Select("IC_ID='" & dr0("IC_ID").ToString() & "'")(0))

            dsReturn.Tables(0).Rows.Add(dr0.ItemArray)
            DVList.Tag = dsReturn

        Catch ex As Exception
            ShowStandardError(ex, "updateShowData")
        End Try

    End Sub

    Private Sub insertShowData(ByVal ds As DataSet)
        Try

            If ds.Tables(0).Rows.Count < 1 Then Return
            Dim dr As DataRow = ds.Tables(0).Rows(0)
            Dim dsReturn As DataSet = DirectCast(DVList.Tag, DataSet)

            ' Appends a copy of the first result row to the cached DataSet on DVList.Tag. Nothing
            ' is added when ds is empty.
            dsReturn.Tables(0).Rows.Add(dr.ItemArray)
            DVList.Tag = dsReturn
            Dim lastID As String = dr("ID_MAIN_ID").ToString()
            If lastID = "" Then lastID = dr("IC_ID").ToString()
        Catch ex As Exception
            ShowStandardError(ex, "insertShowData")
        End Try
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            Shell("calc.exe", AppWinStyle.MinimizedFocus)
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            DVMoney.Controls.Clear()
            DVMoney.Rows.RemoveAt(DVMoney.CurrentCell.RowIndex)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DVMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DVMoney.Click
        ' A click on a cell keeps the editor its CellClick placed (Mono raises CellClick before Click).
        If TypeOf e Is MouseEventArgs AndAlso DVMoney.HitTest(CType(e, MouseEventArgs).X, CType(e, MouseEventArgs).Y).Type = DataGridViewHitTestType.Cell Then Return
        ' Clicks outside a cell, and clicks without mouse data, remove the overlay editor.
        DVMoney.Controls.Clear()
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked, LinkLabel7.LinkClicked
        ' Opens the type-list dialog modally and reloads the dropdowns from My.Settings only when
        ' the dialog reports booOK. The form handles both LinkLabel7 and LinkLabel8 here.
        Dim mt As New frmMoneyTye
        mt.ShowDialog()
        If mt.booOK Then
            ComboBoxType.Items.Clear()
            For Each str As String In My.Settings.Bak5.Split("|"c)
                If str.Trim() <> "" Then
                    ComboBoxType.Items.Add(str)
                End If
            Next
            ' This second Clear drops the Bak5 items just added, so ComboBoxType holds only Bak6
            ' entries until a category cell is clicked again.
            ComboBoxType.Items.Clear()
            For Each str As String In My.Settings.Bak6.Split("|"c)
                If str.Trim() <> "" Then
                    ComboBoxType.Items.Add(str)
                End If
            Next
            ComboBoxPay.Items.Clear()
            For Each str As String In My.Settings.Bak7.Split("|"c)
                If str.Trim() <> "" Then
                    ComboBoxPay.Items.Add(str)
                End If
            Next
        End If
        mt.Dispose()
    End Sub

    Private Sub TextBoxMoney_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxMoney.LostFocus
        Try
            If TextBoxMoney.Tag IsNot Nothing Then Return
            ' Normalizes the amount to two decimals (e.g. "12.5" becomes "12.50") and recomputes
            ' the totals. Non-numeric text makes CSng throw, and the exception is discarded,
            ' leaving the cell and totals as they were.
            DVMoney.Rows(DVMoney.CurrentCell.RowIndex).Cells(DVMoney.CurrentCell.ColumnIndex).Value = Format(CSng(TextBoxMoney.Text), "0.00")
            sumMoney()
        Catch ex As Exception

        End Try
    End Sub
End Class
