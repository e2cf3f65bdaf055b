''' <summary>
''' Searches by query text: the search button saves the typed text in the combo box list, points
''' BookGetDown1 at a search URL built from the encoded text, clears its row and type, starts its
''' search and shows PictureBoxTxt. When BookGetDown1 loads, it is handed a reference back to this
''' form.
''' </summary>
Public Class frmTxtSearch

    Private Sub CloseallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseallToolStripMenuItem.Click
        G_Main.CloseAllForm()
    End Sub

    Private Sub CloseallotherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseallotherToolStripMenuItem.Click
        ' Me.Tag must be set here, because ToString on a Nothing tag throws.
        G_Main.CloseOtherForm(Me.Tag.ToString)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    ' 搜索
    Public Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The text is added on every search, so a repeated query appears in the list more than
        ' once.
        ToolStripComboBox1.Items.Add(ToolStripComboBox1.Text)
        Me.BookGetDown1.URL = "http://book.gougou.com/search?search=" & modFunction.getURLEncode(Me.ToolStripComboBox1.Text) & "&restype=3&id=2"

        Me.BookGetDown1.mRow = 0
        Me.BookGetDown1.mType = ""

        Me.BookGetDown1.startRunBGSearch()
        Me.PictureBoxTxt.Visible = True

    End Sub

    Private Sub BookGetDown1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BookGetDown1.Load
        BookGetDown1.mfrmTxtSearch = Me
    End Sub
End Class
