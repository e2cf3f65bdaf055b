''' <summary>
''' Fills RichTextBox1 with GetHtml's result for TextBox1's trimmed text whenever Button1 is
''' clicked.
''' </summary>
Public Class WebGetTest

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RichTextBox1.Text = GetHtml(TextBox1.Text.Trim)

    End Sub


End Class
