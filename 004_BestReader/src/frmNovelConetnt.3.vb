' Backs the chapter tab of a novel: DVList lists chapters, and texteditorDetail shows the chosen
' chapter's text. getSearchData rebuilds the grid from a DataSet and keeps it in mDS, so the
' search links can filter it again later. Other handlers take the current grid row and pass it on
' to reader dialogs, a web view, the picture-to-text converter or the database. The grid columns
' are used by index: 1 is the title, 7 the link, 9 the content and 11 the BC_ID, in the order
' getSearchData adds them.
Imports System.Text.RegularExpressions

Partial Public Class frmNovelConetnt
    Inherits WeifenLuo.WinFormsUI.DockContent

    ''' <summary>
    ''' The last DataSet given to getSearchData, stored even when it is Nothing; the search links
    ''' filter it again.
    ''' </summary>
    Dim mDS As DataSet

    ''' <summary>
    ''' Opens the current chapter modally in frmReadBook; a row whose bold cell is "1" is first
    ''' reset to "0", to the regular font and to image 2.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim frmReadBook As frmReadBook = Nothing
        Try
            Dim mFont As Font
            ' An empty grid leaves before CurrentCell is read; frmReadBook is still Nothing then,
            ' so nothing needs disposing.
            If DVList.Rows.Count < 1 Then Exit Sub
            If DVList.Rows(DVList.CurrentCell.RowIndex).Cells("bold").Value = "1" Then
                mFont = New Font(DVList.DefaultCellStyle.Font, Drawing.FontStyle.Regular)
                DVList.Rows(DVList.CurrentCell.RowIndex).Cells("bold").Value = "0"
                DVList.Rows(DVList.CurrentCell.RowIndex).DefaultCellStyle.Font = mFont
                DVList.Rows(DVList.CurrentCell.RowIndex).Cells("  ").Value = ImageListFlag.Images(2) '还原图片
            End If
            texteditorDetail.Text = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(9).Value.ToString
            ' The row index is zero-based, so the third of 10 rows shows "( 2 \ 10 )"; CR and LF
            ' are stripped from the title so the label stays on one line.
            ToolStripLabel1.Text = "  " & DVList.Rows(DVList.CurrentCell.RowIndex).Cells(1).Value.ToString.Replace(Chr(13), "").Replace(Chr(10), "") & "  ( " & DVList.CurrentCell.RowIndex.ToString & " \ " & DVList.RowCount.ToString & " ) "
            frmReadBook = New frmReadBook
            frmReadBook.ReadBook1.BackColor = My.Settings.ReadBackColor
            frmReadBook.booOK = True
            ' The reader gets this form and its own form as back-references, plus the text and the
            ' tab's title.
            frmReadBook.ReadBook1.ReadList1.MainData = Me
            frmReadBook.ReadBook1.ReadList1.Content = texteditorDetail.Text
            frmReadBook.ReadBook1.ReadList1.Title = Me.TabText
            frmReadBook.ReadBook1.ReadList1.FormReadBook = frmReadBook
            frmReadBook.ShowDialog()
        Catch ex As Exception
            ShowStandardError(ex, "ToolStripButton3_Click")
        End Try

        ' Placed after Try so the modal form is disposed whether ShowDialog returned or threw.
        If frmReadBook IsNot Nothing Then frmReadBook.Dispose()
    End Sub

    ''' <summary>
    ''' Hands the whole displayed text and _Title to frmAllRead; Using disposes it after the modal
    ''' dialog closes.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Using frm As New frmAllRead
            frm.mfrmNovelConetnt = Me
            frm.mNovelContent = texteditorDetail.Text
            frm.mNovelTitle = _Title
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Fills DVList with the rows of the first table whose BC_CONTENT or BC_TITLE contains KeyWord,
    ''' sets their icon, bold and red styles, and counts them in the title header.
    ''' </summary>
    Private Sub getSearchData(ByVal ds As DataSet, ByVal KeyWord As String)
        mDS = ds
        Try
            If Me.pictureBox1.Visible Then
                Me.pictureBox1.Visible = False
            End If
            ' A Nothing DataSet leaves the grid as it was; an empty table clears the grid but
            ' leaves the header count unchanged.
            If ds Is Nothing = False Then
                DVList.Rows.Clear()
                If ds.Tables(0).Rows.Count > 0 Then
                    Dim mFont As Font
                    mFont = New Font(DVList.DefaultCellStyle.Font, System.Drawing.FontStyle.Bold)
                    Dim dr As DataRow
                    ' Brackets make [, ], * and % literal in the Select LIKE pattern, and doubled
                    ' quotes keep the string literal closed: "50%" becomes "50[%]" and "it's"
                    ' becomes "it''s". A Nothing or empty keyword leaves the pattern '%%'.
                    Dim safeKeyWord As String = Regex.Replace(If(KeyWord, ""), "[\[\]\*%]", "[$0]").Replace("'", "''")
                    Dim drs() As DataRow = ds.Tables(0).Select("BC_CONTENT like '%" & safeKeyWord & "%' or BC_TITLE like '%" & safeKeyWord & "%'")
                    Dim j As Integer = 0
                    While j < drs.Length
                        dr = drs(j)

                        ' When ToolStripButton1.Tag holds a DataSet, any row whose BC_ID already
                        ' appears in its first table is left out.
                        If ToolStripButton1.Tag IsNot Nothing Then
                            Dim dsAdd As DataSet = CType(ToolStripButton1.Tag, DataSet)
                            If dsAdd.Tables(0).Select("BC_ID='" & dr("BC_ID").ToString.Replace("'", "''") & "'").Length = 0 Then
                                ' On this path an empty chapter gets image 2; otherwise the image
                                ' index is BC_FLAG parsed as an integer.
                                If dr("BC_CONTENT").ToString = "" Then
                                    ' BC_SCROE and BC_FLAG go through CType to Integer; a
                                    ' non-numeric value throws, and the Catch ends the loop with
                                    ' only the earlier rows added.
                                    DVList.Rows.Add(ImageListFlag.Images(2), dr("BC_TITLE").ToString, dr("BC_SIZE").ToString, CType(dr("BC_SCROE").ToString, Integer), dr("BC_DATE").ToString, dr("BC_BOLD").ToString, dr("BC_SORT").ToString, dr("BC_LINK").ToString, dr("BC_STATUS").ToString, dr("BC_CONTENT").ToString, dr("BC_FLAG").ToString, dr("BC_ID").ToString)
                                Else
                                    DVList.Rows.Add(ImageListFlag.Images(CType(dr("BC_FLAG").ToString, Integer)), dr("BC_TITLE").ToString, dr("BC_SIZE").ToString, CType(dr("BC_SCROE").ToString, Integer), dr("BC_DATE").ToString, dr("BC_BOLD").ToString, dr("BC_SORT").ToString, dr("BC_LINK").ToString, dr("BC_STATUS").ToString, dr("BC_CONTENT").ToString, dr("BC_FLAG").ToString, dr("BC_ID").ToString)
                                End If
                                ' Styles go on RowCount - 1, the row just added.
                                If dr("BC_BOLD").ToString <> "0" Then
                                    DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.Font = mFont
                                End If
                                If dr("BC_FLAG").ToString <> "0" Then
                                    DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                                End If
                            End If
                        Else
                            ' On this path content holding the "images:▓" marker shows image 7
                            ' instead of the flag image.
                            If dr("BC_CONTENT").ToString.IndexOf("images:▓") > -1 Then
                                DVList.Rows.Add(ImageListFlag.Images(7), dr("BC_TITLE").ToString, dr("BC_SIZE").ToString, CType(dr("BC_SCROE").ToString, Integer), dr("BC_DATE").ToString, dr("BC_BOLD").ToString, dr("BC_SORT").ToString, dr("BC_LINK").ToString, dr("BC_STATUS").ToString, dr("BC_CONTENT").ToString, dr("BC_FLAG").ToString, dr("BC_ID").ToString)
                            Else
                                DVList.Rows.Add(ImageListFlag.Images(CType(dr("BC_FLAG").ToString, Integer)), dr("BC_TITLE").ToString, dr("BC_SIZE").ToString, CType(dr("BC_SCROE").ToString, Integer), dr("BC_DATE").ToString, dr("BC_BOLD").ToString, dr("BC_SORT").ToString, dr("BC_LINK").ToString, dr("BC_STATUS").ToString, dr("BC_CONTENT").ToString, dr("BC_FLAG").ToString, dr("BC_ID").ToString)
                            End If
                            If dr("BC_BOLD").ToString <> "0" Then
                                DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.Font = mFont
                            End If
                            If dr("BC_FLAG").ToString <> "0" Then
                                DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                            End If
                        End If
                        j += 1
                    End While
                    ' The header counts the rows actually added, after the exclusions above.
                    DVList.Columns(1).HeaderText = "共找到 " & DVList.RowCount.ToString & " 章"
                End If
            End If
        Catch ex As Exception
            ShowStandardError(ex, "getSearchData")
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Filters the stored DataSet again with the trimmed search box text.
        getSearchData(mDS, TextBox2.Text.Trim)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' An empty keyword gives the pattern '%%', which lists the chapters again.
        TextBox2.Text = ""
        getSearchData(mDS, TextBox2.Text.Trim)
    End Sub

    ''' <summary>
    ''' Searches from the end of the current selection to the end of the text, so repeated calls
    ''' step through matches: a selection at 10 with length 3 searches from 13.
    ''' </summary>
    Private Sub TextFind(ByVal Txt As String)
        Try
            ' With no further match the selection returns to 0, so the next search starts from the
            ' top.
            If texteditorDetail.Find(Txt, texteditorDetail.SelectionStart + texteditorDetail.SelectionLength, texteditorDetail.TextLength, RichTextBoxFinds.None) < 0 Then
                texteditorDetail.SelectionStart = 0
                texteditorDetail.SelectionLength = 0
            End If
            texteditorDetail.Focus()
        Catch ex As Exception
            ShowStandardError(ex, "TextFind")
        End Try
    End Sub


    Private Sub TextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Try

            ' Enter runs the same search as the search link.
            If e.KeyCode = Keys.Enter Then
                LinkLabel1_LinkClicked(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    ' 将所有的图片章节转换为文字: each picture chapter is looked up on the book's other sources (SameLink).
    Private Sub AllTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllTextToolStripMenuItem.Click, AllTextToolStripMenuItem1.Click
        ' Each row whose content holds the picture marker gets its own getAllTextChap with that
        ' row's index, title and _SameLink; nothing starts when _SameLink is empty.
        For i As Integer = 0 To DVList.RowCount - 1
            If DVList.Rows(i).Cells(9).Value.ToString.IndexOf("images:▓") > -1 And _SameLink <> "" Then
                Dim g As New getAllTextChap
                g.Row = i
                g.mfrmNovelConetnt = Me
                g.URL = _SameLink
                g.mName = DVList.Rows(i).Cells(1).Value.ToString
                g.getChapList()
            End If
        Next
    End Sub

    ' 开启图片自动转换
    Private Sub CloseImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseImageToolStripMenuItem.Click
        ' Only switching the option on runs the conversion, and only for the rows listed now.
        CloseImageToolStripMenuItem.Checked = Not CloseImageToolStripMenuItem.Checked
        If CloseImageToolStripMenuItem.Checked Then AllTextToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        texteditorDetail.Copy()
    End Sub

    ' Mono's RichTextBox pastes garbage for Chinese text and cuts from read-only text: the clipboard's
    ' text goes in as the selection, and neither changes the text while it is read-only.
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        If Not texteditorDetail.ReadOnly Then texteditorDetail.SelectedText = Clipboard.GetText()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        If Not texteditorDetail.ReadOnly Then texteditorDetail.Cut()
    End Sub

    ' 查看图片: the picture chapter's page opens in WebBrowser1 over the text (Tag "1").
    Private Sub ImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageToolStripMenuItem.Click
        If DVList.CurrentCell Is Nothing Then Return
        ' Tag "1" marks the web view as shown in front of the text; the progress bar click sets it
        ' back to "0".
        WebBrowser1.Tag = "1"
        ToolStripProgressBar1.Visible = True
        WebBrowser1.BringToFront()
        ' Column 7 holds the chapter's link.
        WebBrowser1.Navigate(DVList.Rows(DVList.CurrentCell.RowIndex).Cells(7).Value.ToString)
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' The bar stays visible, and clickable, until the page finishes loading.
        ToolStripProgressBar1.Visible = False
    End Sub

    Private Sub WebBrowser1_NewWindow(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        ' 已限制所有弹出窗口
        e.Cancel = True
    End Sub

    ' A click on the picture progress shows the text again.
    Private Sub ToolStripProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripProgressBar1.Click
        ' Undoes what ImageToolStripMenuItem_Click set up.
        ToolStripProgressBar1.Visible = False
        WebBrowser1.Tag = "0"
        texteditorDetail.BringToFront()
    End Sub

    ' 修改内容 makes the text editable and shows 保存修改.
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        texteditorDetail.ReadOnly = False
        ToolStripButton9.Visible = True
    End Sub

    ' 保存修改: the edited text goes back into the chapter's row and BC_CONTENT.
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        ' The grid cell is updated before the database so later reads of column 9 see the edit;
        ' the row is matched in TBOOK_CONTENT by the BC_ID in column 11.
        Dim iRow As Integer = DVList.CurrentCell.RowIndex
        DVList.Rows(iRow).Cells(9).Value = texteditorDetail.Text
        Database.update_BookTable("TBOOK_CONTENT", "BC_ID", DVList.Rows(iRow).Cells(11).Value.ToString, "BC_CONTENT", texteditorDetail.Text)
        ' Returns the editor to read-only and hides the save button again, undoing
        ' ToolStripMenuItem2_Click.
        texteditorDetail.ReadOnly = True
        ToolStripButton9.Visible = False
    End Sub

    ' 书签 toggles the current chapter's flag, as a click on its flag cell does.
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If DVList.CurrentCell Is Nothing Then Return
        Dim iRow As Integer = DVList.CurrentCell.RowIndex
        ' The current cell moves to column 0 first so the handler sees the same state as a real
        ' click on that cell.
        DVList.CurrentCell = DVList.Rows(iRow).Cells(0)
        DVList_CellClick(DVList, New DataGridViewCellEventArgs(0, iRow))
    End Sub

    ' 快乐阅读: the HTML page reader from the current chapter on.
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        If DVList.CurrentCell Is Nothing Then Return
        ' frmWebRead gets this form to read chapters from; it is disposed after its modal dialog
        ' closes.
        Dim frm As New frmWebRead
        frm.NewfrmNovelConetnt = Me
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub me_DockStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DockStateChanged
        ' As the other tabs: a floating tab is closed.
        If IsFloat Then
            G_Main.Focus()
            ' Hidden before Close so the floating window does not stay on screen while closing.
            Me.Visible = False
            Me.Close()
        End If
    End Sub
End Class
