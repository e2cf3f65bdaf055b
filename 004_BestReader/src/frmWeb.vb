''' <summary>
''' 在标签页中打开正文里点击的链接 mURL。
''' </summary>
Public Class frmWeb
    Public mURL As String = ""

    Private Sub frmWeb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' An exception from Navigate is logged rather than stopping the form load.
            WebBrowser1.Navigate(mURL)
        Catch ex As Exception
            ShowStandardError(ex, "frmWeb_Load")
        End Try
    End Sub
End Class
