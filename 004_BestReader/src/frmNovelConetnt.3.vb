Imports System.Text.RegularExpressions

Partial Public Class frmNovelConetnt
    Inherits WeifenLuo.WinFormsUI.DockContent

    Dim mDS As DataSet

    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim frmReadBook As frmReadBook = Nothing
        Try
            Dim mFont As Font
            If DVList.Rows.Count < 1 Then Exit Sub
            ' A bold value of "1" marks an unread chapter. Opening it clears the mark, the bold
            ' font and the icon.
            If DVList.Rows(DVList.CurrentCell.RowIndex).Cells("bold").Value = "1" Then
                mFont = New Font(DVList.DefaultCellStyle.Font, Drawing.FontStyle.Regular)
                DVList.Rows(DVList.CurrentCell.RowIndex).Cells("bold").Value = "0"
                DVList.Rows(DVList.CurrentCell.RowIndex).DefaultCellStyle.Font = mFont
                DVList.Rows(DVList.CurrentCell.RowIndex).Cells("  ").Value = ImageListFlag.Images(2) '还原图片
            End If
            ' Column 9 is BC_CONTENT and column 1 is BC_TITLE, by the order of the Rows.Add calls
            ' below.
            texteditorDetail.Text = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(9).Value.ToString
            ' CR/LF are removed to keep the label on one line. The position is zero-based, so the
            ' first of 12 rows shows "0 \ 12".
            ToolStripLabel1.Text = "  " & DVList.Rows(DVList.CurrentCell.RowIndex).Cells(1).Value.ToString.Replace(Chr(13), "").Replace(Chr(10), "") & "  ( " & DVList.CurrentCell.RowIndex.ToString & " \ " & DVList.RowCount.ToString & " ) "
            frmReadBook = New frmReadBook
            frmReadBook.ReadBook1.BackColor = My.Settings.ReadBackColor
            frmReadBook.booOK = True
            frmReadBook.ReadBook1.ReadList1.MainData = Me
            frmReadBook.ReadBook1.ReadList1.Content = texteditorDetail.Text
            frmReadBook.ReadBook1.ReadList1.Title = Me.TabText
            frmReadBook.ReadBook1.ReadList1.FormReadBook = frmReadBook
            frmReadBook.ShowDialog()
        Catch ex As Exception
            ShowStandardError(ex, "ToolStripButton3_Click")
        End Try

        ' Outside the Try, so the dialog is disposed even when showing it failed.
        If frmReadBook IsNot Nothing Then frmReadBook.Dispose()
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim frm As New frmAllRead
        frm.mfrmNovelConetnt = Me
        frm.mNovelContent = texteditorDetail.Text
        frm.mNovelTitle = _Title
        frm.ShowDialog()
    End Sub

    Private Sub getSearchData(ByVal ds As DataSet, ByVal KeyWord As String)
        ' Kept so the link and Enter handlers can search the same data again.
        mDS = ds
        Try
            If Me.pictureBox1.Visible Then
                Me.pictureBox1.Visible = False
            End If
            If ds Is Nothing = False Then
                ' The grid is cleared only when a dataset is given. With Nothing, the old rows
                ' stay.
                DVList.Rows.Clear()
                If ds.Tables(0).Rows.Count > 0 Then
                    Dim mFont As Font
                    mFont = New Font(DVList.DefaultCellStyle.Font, System.Drawing.FontStyle.Bold)
                    Dim dr As DataRow
                    ' Bracket-wraps LIKE wildcards and brackets and doubles quotes so the keyword
                    ' is matched literally, e.g. "50%" becomes "50[%]". A Nothing or empty keyword
                    ' gives "%%", which keeps every row with non-null title or content.
                    Dim safeKeyWord As String = Regex.Replace(If(KeyWord, ""), "[\[\]\*%]", "[$0]").Replace("'", "''")
                    Dim drs() As DataRow = ds.Tables(0).Select("BC_CONTENT like '%" & safeKeyWord & "%' or BC_TITLE like '%" & safeKeyWord & "%'")
                    Dim j As Integer = 0
                    While j < drs.Length
                        dr = drs(j)

                        ' The Tag holds a DataSet of chapters to hide. Rows whose BC_ID appears in
                        ' it are skipped.
                        If ToolStripButton1.Tag IsNot Nothing Then
                            Dim dsAdd As DataSet = CType(ToolStripButton1.Tag, DataSet)
                            If dsAdd.Tables(0).Select("BC_ID='" & dr("BC_ID").ToString.Replace("'", "''") & "'").Length = 0 Then
                                ' A chapter with empty content always gets icon 2, whatever its
                                ' BC_FLAG.
                                If dr("BC_CONTENT").ToString = "" Then
                                    DVList.Rows.Add(ImageListFlag.Images(2), dr("BC_TITLE").ToString, dr("BC_SIZE").ToString, CType(dr("BC_SCROE").ToString, Integer), dr("BC_DATE").ToString, dr("BC_BOLD").ToString, dr("BC_SORT").ToString, dr("BC_LINK").ToString, dr("BC_STATUS").ToString, dr("BC_CONTENT").ToString, dr("BC_FLAG").ToString, dr("BC_ID").ToString)
                                Else
                                    ' BC_FLAG is used directly as the icon index. A non-integer
                                    ' value throws, and the outer Catch leaves the grid holding
                                    ' only the rows added so far.
                                    DVList.Rows.Add(ImageListFlag.Images(CType(dr("BC_FLAG").ToString, Integer)), dr("BC_TITLE").ToString, dr("BC_SIZE").ToString, CType(dr("BC_SCROE").ToString, Integer), dr("BC_DATE").ToString, dr("BC_BOLD").ToString, dr("BC_SORT").ToString, dr("BC_LINK").ToString, dr("BC_STATUS").ToString, dr("BC_CONTENT").ToString, dr("BC_FLAG").ToString, dr("BC_ID").ToString)
                                End If
                                If dr("BC_BOLD").ToString <> "0" Then
                                    DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.Font = mFont
                                End If
                                If dr("BC_FLAG").ToString <> "0" Then
                                    DVList.Rows(DVList.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                                End If
                            End If
                        Else
                            ' Content containing this marker gets icon 7 instead of the flag icon.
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
                    ' Header text reports how many chapters passed the filter.
                    DVList.Columns(1).HeaderText = "共找到 " & DVList.RowCount.ToString & " 章"
                End If
            End If
        Catch ex As Exception
            ShowStandardError(ex, "getSearchData")
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        getSearchData(mDS, TextBox2.Text.Trim)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' An empty keyword restores the full list.
        TextBox2.Text = ""
        getSearchData(mDS, TextBox2.Text.Trim)
    End Sub

    Private Sub TextFind(ByVal Txt As String)
        Try
            ' Searches from the end of the current selection. When nothing more is found, the
            ' caret returns to the start so the next search wraps around.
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

            If e.KeyCode = Keys.Enter Then
                ' Enter runs the same search as the search link.
                LinkLabel1_LinkClicked(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub
End Class
