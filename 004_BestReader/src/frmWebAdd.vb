''' <summary>
''' 分享：调用方先把选中的正文放进剪贴板并设置 mTitle，这里显示两者，点击站点后在浏览器中打开其分享页。
''' </summary>
Public Class frmWebAdd
    Public mTitle As String = ""

    Private Sub frmWebAdd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TextBox1.Text = mTitle
        ' The body comes from whatever the clipboard holds at load time; only the title goes into
        ' the share links.
        RichTextBox1.Text = Clipboard.GetText()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' UrlEncode without an encoding argument gives UTF-8 escapes, unlike the GB2312 encoding
        ' the search pages use.
        openShare("http://v.t.sina.com.cn/share/share.php?title=" & System.Web.HttpUtility.UrlEncode(TextBox1.Text.Trim))
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        openShare("http://sns.qzone.qq.com/cgi-bin/qzshare/cgi_qzshare_onekey?title=" & System.Web.HttpUtility.UrlEncode(TextBox1.Text.Trim))
    End Sub

    Private Sub openShare(ByVal strUrl As String)
        Try
            ' Starting a URL opens it in the default browser; a failure is logged.
            Process.Start(strUrl)
        Catch ex As Exception
            ShowStandardError(ex, "openShare frmWebAdd")
        End Try
    End Sub
End Class
