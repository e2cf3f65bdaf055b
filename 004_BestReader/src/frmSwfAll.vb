''' <summary>
''' 全屏欣赏：铺满屏幕播放 frmSwf 的幻灯片 mImagePath（swf\&lt;id&gt;\monoslideshow.swf），Esc 退出。
''' </summary>
Public Class frmSwfAll
    Public mImagePath As String = ""

    Private Sub frmSwfAll_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setting Movie makes the Flash control load the path the caller put in mImagePath before
        ' showing the form.
        AxShockwaveFlash1.Movie = mImagePath
    End Sub

    Private Sub frmSwfAll_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
