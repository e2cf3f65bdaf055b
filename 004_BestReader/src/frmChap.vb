''' <summary>
''' 章节选择：调用方把章节（序号、名称、链接、时间、字数）放进 DVList，确定后 booOK 为 True，
''' 调用方取 DVList 中被选中的行下载。
''' </summary>
Public Class frmChap
    ''' <summary>
    ''' The caller reads this after the dialog closes; only OK sets it to True.
    ''' </summary>
    Public booOK As Boolean = False
    ''' <summary>
    ''' The row where the last from-here-on selection began. -1 means none; frmChap_Shown reapplies
    ''' any other value.
    ''' </summary>
    Dim mStartRow As Integer = -1

    '选择当前及以后的章节
    Public Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' With no current cell, nothing is changed and mStartRow keeps its old value.
        If DVList.CurrentCell Is Nothing Then Return
        DVList.ClearSelection()
        mStartRow = DVList.CurrentCell.RowIndex
        For i As Integer = mStartRow To DVList.RowCount - 1
            DVList.Rows(i).Selected = True
        Next
    End Sub

    '显示时表格会把当前行重置到第一行，这里恢复调用方打开前所做的选择
    Private Sub frmChap_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If mStartRow > -1 Then
            ' Making a cell in that row current lets the handler below read the start row again
            ' and reselect from there.
            DVList.CurrentCell = DVList.Rows(mStartRow).Cells(1)
            LinkLabel1_LinkClicked(Nothing, Nothing)
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        DVList.SelectAll()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' The dialog stays open until at least one chapter is selected.
        If DVList.SelectedRows.Count = 0 Then
            MsgBox("请选择需要下载的章节！", MsgBoxStyle.Information, "系统提示")
            Return
        End If
        booOK = True
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        booOK = False
        Me.Close()
    End Sub
End Class
