Imports VIPSearch.clsVIPSearch
Imports VIPSearch.BookGet
Imports BestReader.clsFileFromNet

''' <summary>
''' Form whose code handles two link labels, both of which lead to the frmMoney window.
''' </summary>
Public Class BookSearch



    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' A new frmMoney is created only when boo_ShowFormTure("money", Nothing) returns False, so
        ' a True result opens nothing further.
        If G_Main.boo_ShowFormTure("money", Nothing) = False Then
            Dim ff As New frmMoney
            ' Passing G_Main.DockPanel to Show places the new window in the main form's dock
            ' panel.
            ff.Show(G_Main.DockPanel)
        End If
    End Sub

    Private Sub TextBoxKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxKey.TextChanged

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Both links go through LinkLabel1_LinkClicked_1, so they share the single "money" tab.
        LinkLabel1_LinkClicked_1(Nothing, Nothing)
    End Sub
#Region "新增搜索"
#Region " 新增搜索 "
#Region "微软正版小说"

#End Region


#Region "pashu8"

#End Region

#Region "86zw"

#End Region

#Region "zuilu"

#End Region
#End Region
#End Region
End Class
