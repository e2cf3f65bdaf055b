''' <summary>
''' 搜索结果中的一条：LinkLabel1 书名（Tag 为书的地址），Label1 最新章节和更新时间，Label3 简介，
''' LinkLabel2 来源网站（Tag 为网站地址）。PanelForm 是放这一条的 NoteList，PanelName 是这一条的名字。
''' </summary>
Public Class DataList
    ''' <summary>
    ''' This is the key the item has in PanelForm.innerPanel.Controls. RemoveByKey in Label2_Click
    ''' finds the item by its Name, so the two must match; if nothing matches, nothing is removed.
    ''' </summary>
    Public PanelName As String = ""
    Public PanelForm As NoteList = Nothing

    ' 打开这本书的章节列表，同收藏夹一样用连接地址记录打开的窗口
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim url As String = LinkLabel1.Tag.ToString
            Dim frm As Form = Nothing
            ' boo_ShowFormTure activates an open tab whose Tag equals the book address and returns
            ' True. Clicking a book that is already open therefore only brings its tab forward.
            If Not G_Main.boo_ShowFormTure(url, frm) Then
                ' 书名是 “[” 前面的部分
                Dim strTitle As String = LinkLabel1.Text
                ' The title is cut only when "[" comes after the first character. For example,
                ' "Name [Source]" becomes "Name", while a text starting with "[" is kept whole.
                If strTitle.IndexOf("[") > 0 Then
                    strTitle = Microsoft.VisualBasic.Left(strTitle, strTitle.IndexOf("[")).Trim
                End If
                Dim myNew As New frmNovelConetnt
                myNew.URL = url
                myNew.BOOKID = ""
                myNew.Title = strTitle
                myNew.Text = strTitle
                myNew.TabText = strTitle
                myNew.Tag = url
                myNew.DoWith = ""
                myNew.NewChap = ""
                myNew.NewTime = ""
                ' 同名的其他搜索结果是这本书的其他来源，图片章节转换为文字时用
                For Each d As DataList In PanelForm.innerPanel.Controls
                    If d IsNot Me And d.LinkLabel1.Text.Split("[")(0).Trim = strTitle Then myNew.SameLink &= IIf(myNew.SameLink = "", "", "▓") & d.LinkLabel1.Tag.ToString
                Next
                myNew.Type = ""
                myNew.BigType = ""
                myNew.Show(G_Main.DockPanel)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "DataList LinkLabel1_LinkClicked")
        End Try
    End Sub

    ' 在新标签页中打开来源网站
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Dim url As String = LinkLabel2.Tag.ToString
            Dim frm As Form = Nothing
            ' This is the same open-tab lookup as for the book, keyed by the site address.
            If Not G_Main.boo_ShowFormTure(url, frm) Then
                Dim frmM As New frmWeb
                frmM.mURL = url
                frmM.TabText = url
                frmM.Text = url
                frmM.Tag = url
                frmM.Show(G_Main.DockPanel)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "DataList LinkLabel2_LinkClicked")
        End Try
    End Sub

    ' 从结果列表中去掉这一条
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        PanelForm.innerPanel.Controls.RemoveByKey(PanelName)
    End Sub
End Class
