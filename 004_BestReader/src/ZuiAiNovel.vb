' Counts how many rows in G_Main.mZuiAiBang share each USER_REMARK and shows the counts in DVList,
' highest first, toggling the grid's visibility on each call; clicking a remark opens a search
' form for it.
Option Explicit On

Public Class ZuiAiNovel

    Public Sub getZuiAiBang()
        If G_Main.mZuiAiBang Is Nothing Then Exit Sub
        If G_Main.mZuiAiBang.Tables(0).Rows.Count <= 0 Then Exit Sub
        ' The grid is filled only on the first call, and later calls just toggle it.
        If DVList.Rows.Count = 0 Then
            Dim tmp As String = ""
            For Each dr As DataRow In G_Main.mZuiAiBang.Tables(0).Rows
                ' A row is added only when the remark differs from the previous data row's, so
                ' grouping depends on the table's row order.
                If tmp <> dr.Item("USER_REMARK").ToString Then
                    tmp = dr.Item("USER_REMARK").ToString
                    ' Doubling quotes keeps a remark like O'Neil a valid filter literal.
                    DVList.Rows.Add(G_Main.mZuiAiBang.Tables(0).Select("USER_REMARK = '" & dr.Item("USER_REMARK").ToString.Replace("'", "''") & "'").Length, dr.Item("USER_REMARK").ToString.Trim)
                End If
            Next
            DVList.Sort(DVList.Columns(0), System.ComponentModel.ListSortDirection.Descending)
        End If

        DVList.Visible = Not DVList.Visible
        If DVList.Visible Then DVList.Focus()
    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
            ' Clicks on the header row report RowIndex -1.
            If e.RowIndex = -1 Then Exit Sub
            If e.ColumnIndex = 1 Then
                If DVList.CurrentCell.Value.ToString.Trim = "" Then Exit Sub
                ' A new search form is created only when boo_ShowFormTure returns False for this
                ' title.
                If G_Main.boo_ShowFormTure("搜索：" & DVList.CurrentCell.Value.ToString.Trim, Nothing) = False Then
                    Dim f As New frmNovelSearch
                    f.KeyWord = DVList.CurrentCell.Value.ToString.Trim
                    f.TabText = "搜索：" & DVList.CurrentCell.Value.ToString.Trim
                    f.Text = f.TabText
                    f.Tag = f.TabText
                    f.Show(G_Main.DockPanel)
                End If
                Exit Sub
            End If
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub

End Class
