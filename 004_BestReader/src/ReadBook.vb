''' <summary>
''' 全屏阅读的底板：ReadList 是固定大小的两页版面，总放在中间，四周露出底色（My.Settings.ReadBackColor）。
''' </summary>
Public Class ReadBook

    Private Sub ReadBook_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres ReadList1. When the form is smaller than it, Math.Max pins it to the top or left
        ' edge.
        ReadList1.Left = Math.Max(0, (Me.Width - ReadList1.Width) \ 2)
        ReadList1.Top = Math.Max(0, (Me.Height - ReadList1.Height) \ 2)
    End Sub
End Class
