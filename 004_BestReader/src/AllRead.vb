''' <summary>
''' 双页阅读：RichTextBox0 装全部文字，和左页一样大、压在左页下面，frmAllRead 每次把它的光标下移一屏（PageKey），
''' 把翻过的一屏抄到左页 RichTextBox1、再一屏抄到右页 RichTextBox2；Label3 显示翻到第几次。
''' </summary>
Public Class AllRead
    ''' <summary>
    ''' Set by the owning frmAllRead. While it is Nothing the key handler ignores every key.
    ''' </summary>
    Public mfrmAllRead As frmAllRead = Nothing

    ' 两页并排居中，页码在下方
    Private Sub AllRead_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The two pages share the width left after three 20-pixel gaps. For example, a 1000-pixel
        ' form gives (1000-60)\2 = 470 per page, and the right page starts at 490. Math.Max keeps
        ' both sizes at least 1.
        Dim iWidth As Integer = Math.Max(1, (Me.Width - 60) \ 2)
        Dim iHeight As Integer = Math.Max(1, Me.Height - 50)
        Panel1.SetBounds(20, 20, iWidth, iHeight)
        Panel2.SetBounds(40 + iWidth, 20, iWidth, iHeight)
        Label3.Location = New Point((Me.Width - Label3.Width) \ 2, Me.Height - 24)
    End Sub

    ' 方向键、空格翻页，Esc 退出；按键不交给文本框，免得移动 RichTextBox0 的光标（它记着读到哪里）
    Private Sub RichTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox0.KeyDown, RichTextBox1.KeyDown, RichTextBox2.KeyDown
        If mfrmAllRead Is Nothing Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Right, Keys.Down, Keys.Space
                e.SuppressKeyPress = True
                mfrmAllRead.NextPage()
            Case Keys.Left, Keys.Up
                e.SuppressKeyPress = True
                ' Paging back reuses frmAllRead's status-label click handler instead of a separate
                ' method.
                mfrmAllRead.ToolStripStatusLabel12_Click(Nothing, Nothing)
            Case Keys.Escape
                e.SuppressKeyPress = True
                mfrmAllRead.Close()
        End Select
    End Sub
End Class
