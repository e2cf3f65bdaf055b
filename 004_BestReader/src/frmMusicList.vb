''' <summary>
''' Docked music-search window: its menu items close this form or others through G_Main, and
''' floating it closes and disposes it. The search box text, sent by button, Enter or dropdown
''' close, becomes a search address on MusicList1, which then runs a background search. On load the
''' form hands itself to MusicList1 and its BaiduMusic1 so both can refer back to it.
''' </summary>
Public Class frmMusicList


    Private Sub CloseallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseallToolStripMenuItem.Click
        G_Main.CloseAllForm()
    End Sub

    Private Sub CloseallotherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseallotherToolStripMenuItem.Click
        ' Tag is passed as text to identify this form, so it must be set by now or ToString
        ' throws.
        G_Main.CloseOtherForm(Me.Tag.ToString)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub me_DockStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DockStateChanged
        ' This form is never left floating: once undocked it is hidden, closed and disposed, and
        ' focus goes back to G_Main.
        If Me.IsFloat Then
            G_Main.Focus()
            Me.Visible = False
            Me.Close()
            Me.Dispose()
            G_Main.Focus()
        End If
    End Sub

    Public Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The trimmed box text is URL-encoded and appended as the query value. The address is set
        ' first so the search that follows uses the new query.
        Me.MusicList1.mSearchUrl = "http://mp3.sogou.com/coo/sogoumbox/2008/0124.so?sl=0&filterId=sogouMboxFilter&sorterId=sogouMboxMetaSorter&page=1&query=" & modFunction.getURLEncode(ToolStripComboBox1.Text.Trim)

        Me.MusicList1.startRunBGSearch()
    End Sub

    Private Sub ToolStripComboBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.Click

    End Sub

    Private Sub ToolStripComboBox1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.DropDownClosed
        ' Choosing an item from the list searches at once. Nothing is passed because the handler
        ' never reads its arguments.
        ToolStripButton1_Click(Nothing, Nothing)
    End Sub

    Private Sub ToolStripComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripComboBox1.KeyDown
        Try
            ' Enter runs the same search, and any exception it raises is swallowed here.
            If e.KeyCode = Windows.Forms.Keys.Enter Then
                ToolStripButton1_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmMusicList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The back-references are set on Load, before any search can start.
        MusicList1.BaiduMusic1.MusicList = Me
        MusicList1.mfrmMusicList = Me

    End Sub
End Class
