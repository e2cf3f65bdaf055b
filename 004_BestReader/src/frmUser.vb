''' <summary>
''' Shows a ranked user list built from a table cached on the main window, and highlights and
''' reports the current user's rank. Loading the form or clicking the link rebuilds the grid, and
''' loading also fills an embedded list that is hidden when it returns no rows. Clicking a non-empty
''' remark cell opens a search tab docked in the main window, unless the main window's check reports
''' one for that title. Menu items close this form, all forms, or all but this one through the main
''' window.
''' </summary>
Public Class frmUser

    Private Sub CloseallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseallToolStripMenuItem.Click
        G_Main.CloseAllForm()
    End Sub
    Private Sub CloseallotherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseallotherToolStripMenuItem.Click
        ' This form's Tag is passed as its key, so Tag must be set when the form is opened, or
        ' ToString fails on Nothing.
        G_Main.CloseOtherForm(Me.Tag.ToString)
    End Sub
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub me_DockStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DockStateChanged
        ' A floating form is not kept: it is hidden, closed and disposed, and focus is given back
        ' to the main window before and after.
        If Me.IsFloat Then
            G_Main.Focus()
            Me.Visible = False
            Me.Close()
            Me.Dispose()
            G_Main.Focus()
        End If
    End Sub
    Private Sub getTopUser()
        Try
            Label1.Text = My.Settings.Bak2
            ' The status bar text, with the current user name removed, is used as the detail text.
            Label2.Text = G_Main.ToolStripStatusLabel1.Text.Replace(My.Settings.Bak2, "").Trim
            If Not G_Main.mZuiAi Is Nothing Then
                If G_Main.mZuiAi.Tables(0).Rows.Count > 0 Then
                    DVList.Rows.Clear()
                    Dim ix As Integer = 1
                    Dim iPMN As Integer = 0
                    For Each dr As DataRow In G_Main.mZuiAi.Tables(0).Rows
                        Dim cengji As String = ""
                        ' Thresholds are tested from highest down with strict greater-than, so
                        ' 1000 falls to the fifth label and 0 or below gets an empty label; a
                        ' non-numeric credit throws here and the Catch abandons the remaining
                        ' rows.
                        If CInt(dr.Item("USER_CREDIT2").ToString) > 9000 Then
                            cengji = " 九级 独孤求败 )"
                        ElseIf CInt(dr.Item("USER_CREDIT2").ToString) > 6000 Then
                            cengji = " 八级 武林盟主 )"
                        ElseIf CInt(dr.Item("USER_CREDIT2").ToString) > 3000 Then
                            cengji = " 七级 一代宗师 )"
                        ElseIf CInt(dr.Item("USER_CREDIT2").ToString) > 1000 Then
                            cengji = " 六级 一派掌门 )"
                        ElseIf CInt(dr.Item("USER_CREDIT2").ToString) > 800 Then
                            cengji = " 五级 江湖豪侠 )"
                        ElseIf CInt(dr.Item("USER_CREDIT2").ToString) > 300 Then
                            cengji = " 四级 江湖大侠 )"
                        ElseIf CInt(dr.Item("USER_CREDIT2").ToString) > 100 Then
                            cengji = " 三级 江湖少侠 )"
                        ElseIf CInt(dr.Item("USER_CREDIT2").ToString) > 30 Then
                            cengji = " 二级 江湖新秀 )"
                        ElseIf CInt(dr.Item("USER_CREDIT2").ToString) > 0 Then
                            cengji = " 一级 初入江湖 )"
                        Else
                        End If

                        ' Column order is image, name, rank, level, credit, remark; setDVWidth and
                        ' the click handler depend on the remark being column 5.
                        Me.DVList.Rows.Add(ImageList1.Images.Item(0), dr.Item("USER_NAME").ToString, ix.ToString, cengji, CLng(dr.Item("USER_CREDIT2").ToString), dr.Item("USER_REMARK").ToString)
                        ' Holds the 1-based rank of the current user's row, and stays 0 if the
                        ' user is not listed, so nothing is selected and the rank shows 0.
                        If dr.Item("USER_NAME").ToString = My.Settings.Bak2 Then
                            iPMN = ix
                        End If
                        ix += 1
                        ' Rows stop being added once rank 1000 is reached.
                        If ix > 1000 Then
                            Exit For
                        End If
                    Next
                    setDVWidth()
                    If iPMN > 0 Then
                        ' Rank is 1-based, so rank 3 selects row index 2.
                        Me.DVList.CurrentCell = Me.DVList.Rows(iPMN - 1).Cells(1)
                    End If
                    Label2.Text = Label2.Text + vbCrLf + vbCrLf + "江湖排名: " + iPMN.ToString
                End If
            End If
        Catch ex As Exception
            ShowStandardError(ex, "getTopUser")
        End Try

    End Sub
    Private Sub setDVWidth()
        With Me.DVList
            .Columns(0).Width = 80
            ' The remark column gets a fifth of the grid width, so a 600-pixel grid gives 120.
            .Columns(5).Width = .Width / 5
        End With
    End Sub

    Private Sub frmUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getTopUser()
        Me.ZuiAiNovel1.getZuiAiBang()
        If Me.ZuiAiNovel1.DVList.RowCount = 0 Then
            Me.ZuiAiNovel1.Visible = False
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        getTopUser()
    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
            ' Header clicks report row -1.
            If e.RowIndex = -1 Then
                Exit Sub
            End If
            If e.ColumnIndex = 5 Then
                ' An empty remark opens nothing.
                If Me.DVList.CurrentCell.Value.ToString.Trim = "" Then
                    Exit Sub
                End If
                ' The new form's title, tab text and Tag share the value passed to this check, and
                ' errors in this handler are ignored.
                If Not G_Main.boo_ShowFormTure("搜索：" & Me.DVList.CurrentCell.Value.ToString.Trim, Nothing) Then
                    Dim p1 As New frmNovelSearch
                    p1.KeyWord = Me.DVList.CurrentCell.Value.ToString.Trim
                    p1.TabText = "搜索：" & Me.DVList.CurrentCell.Value.ToString.Trim
                    p1.Text = p1.TabText
                    p1.Tag = p1.TabText
                    p1.Show(G_Main.DockPanel)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
