''' <summary>
''' Shows novel text full-screen as a two-page spread and turns the pages by hand, on a timer, or by
''' a sentence-by-sentence highlight. Load fills RichTextBox0, either from mNovelContent or from the
''' editor form's text after its caret. NextPage then presses page keys in RichTextBox0 and copies
''' the text between caret positions into RichTextBox1 and RichTextBox2. Timer3 calls NextPage at a
''' fixed interval. Timer1 instead walks the punctuation-split segments of the current page and
''' turns the page after the second box. mPage, mIC, mIMove and mSContent are shared by
''' ToolStripStatusLabel3_Click and Timer1_Tick, and they are reset together whenever the highlight
''' moves to another page box.
''' </summary>
Public Class frmAllRead
    ''' <summary>
    ''' Editor form that supplies the text when mNovelContent is empty. Load copies its text from
    ''' the caret onward, and Timer1_Tick moves that caret to follow the highlighted segment.
    ''' </summary>
    Public mfrmNovelConetnt As frmNovelConetnt = Nothing
    ''' <summary>
    ''' When non-empty, Load shows this text and mNovelTitle instead of reading the editor, and
    ''' NextPage never goes back to the editor for more.
    ''' </summary>
    Public mNovelContent As String = ""
    Public mNovelTitle As String = ""
    Public mStart As Long = 0
    ''' <summary>
    ''' Start index, inside the current page box, of the highlighted segment, found with IndexOf so
    ''' it is the first occurrence of that text.
    ''' </summary>
    Dim mIMove As Integer = 1
    ''' <summary>
    ''' Index into mSContent of the segment now highlighted; it is not reset on pause, so resuming
    ''' continues from the same segment.
    ''' </summary>
    Dim mIC As Integer = 0
    Dim mSContent() As String
    ''' <summary>
    ''' 0 means the highlight is on RichTextBox1, 1 means RichTextBox2.
    ''' </summary>
    Dim mPage As Integer = 0
    ''' <summary>
    ''' Rises by one on each NextPage call, is shown in Label3, and Timer2 replays it as screen
    ''' turns.
    ''' </summary>
    Public mSavePage As Integer = 0
    ''' <summary>
    ''' Set by Timer2 so the position replay runs once per form instance.
    ''' </summary>
    Dim mBooPage As Boolean = False
    Private Sub ToolStripStatusLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel2.Click
        Me.Close()
    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        NextPage()
    End Sub
    Public Sub NextPage()
        ' Styles are reapplied from My.Settings on every turn because highlight mode repaints the
        ' page boxes Silver and Black; this restores the stored colours.
        AllRead1.RichTextBox0.Font = My.Settings.DefaultFont
        AllRead1.RichTextBox0.BackColor = My.Settings.TextBack
        AllRead1.RichTextBox0.ForeColor = My.Settings.TextColor
        AllRead1.RichTextBox1.Font = My.Settings.DefaultFont
        AllRead1.RichTextBox1.BackColor = My.Settings.TextBack
        AllRead1.RichTextBox1.ForeColor = My.Settings.TextColor
        AllRead1.RichTextBox2.Font = My.Settings.DefaultFont
        AllRead1.RichTextBox2.BackColor = My.Settings.TextBack
        AllRead1.RichTextBox2.ForeColor = My.Settings.TextColor
        AllRead1.Panel1.BackColor = My.Settings.TextBack
        AllRead1.Panel2.BackColor = My.Settings.TextBack
        Application.DoEvents()
        mSavePage += 1
        AllRead1.Label3.Text = mSavePage.ToString
        '不加此句点“下一页”不能加载 “自动阅读”可隐藏此句（“下一页”也能加载）
        If mNovelContent = "" Then
            ' Only once the caret has reached the end of the loaded text is the editor's
            ' ToolStripButton4_Click invoked; with highlight mode off, Load then reloads
            ' RichTextBox0 from the editor's caret.
            If AllRead1.RichTextBox0.SelectionStart >= AllRead1.RichTextBox0.TextLength Then
                mfrmNovelConetnt.ToolStripButton4_Click(Nothing, Nothing)
                If Me.Timer1.Enabled = False Then frmAllRead_Load(Nothing, Nothing)
            End If
        End If
        AllRead1.RichTextBox0.Focus()
        ' RichTextBox0 is the page source. Each PGDN moves its caret one screen, and the text
        ' between the caret positions before and after becomes one page. Mid is 1-based, hence
        ' the + 1 to the 0-based caret position.
        Dim iStart As Integer = AllRead1.RichTextBox0.SelectionStart
        ' Example: caret 0 moves to 850, so RichTextBox1 gets Mid(text, 1, 850), the characters 0
        ' to 849. The next key moves it to 1700, so RichTextBox2 gets 850 characters from position
        ' 851.
        PageKey(AllRead1.RichTextBox0, 1)
        Application.DoEvents()
        Dim iEnd As Integer = AllRead1.RichTextBox0.SelectionStart
        ' If the caret never left 0, iEnd is forced to 1, so the page holds the first character
        ' rather than nothing.
        If iEnd = 0 Then iEnd = 1

        AllRead1.RichTextBox1.Text = Mid(AllRead1.RichTextBox0.Text, iStart + 1, iEnd - iStart)
        iStart = iEnd
        PageKey(AllRead1.RichTextBox0, 1)
        Application.DoEvents()
        iEnd = AllRead1.RichTextBox0.SelectionStart
        If iEnd = 0 Then iEnd = 1

        AllRead1.RichTextBox2.Text = Mid(AllRead1.RichTextBox0.Text, iStart + 1, iEnd - iStart)
    End Sub

    Private Sub frmAllRead_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' All three timers are stopped so none ticks against a form that is closing.
        Me.Timer1.Enabled = False
        Me.Timer3.Enabled = False
        Me.Timer2.Enabled = False
    End Sub

    Private Sub frmAllRead_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AllRead1.mfrmAllRead = Me
        ' Empty settings get defaults of 100 for the highlight speed and 200 for the page-turn
        ' delay.
        If My.Settings.Bak8 = "" Then My.Settings.Bak8 = 100
        If My.Settings.bak9 = "" Then My.Settings.bak9 = 200
        TextBox1.Text = My.Settings.bak9
        ' Timer3 runs in milliseconds, so the stored value is multiplied by 100; 200 gives 20000
        ' ms, or 20 seconds per turn.
        Timer3.Interval = CInt(My.Settings.bak9) * 100
        AllRead1.RichTextBox0.Font = My.Settings.DefaultFont
        AllRead1.RichTextBox0.BackColor = My.Settings.TextBack
        AllRead1.RichTextBox0.ForeColor = My.Settings.TextColor
        AllRead1.RichTextBox1.Font = My.Settings.DefaultFont
        AllRead1.RichTextBox1.BackColor = My.Settings.TextBack
        AllRead1.RichTextBox1.ForeColor = My.Settings.TextColor
        AllRead1.RichTextBox2.Font = My.Settings.DefaultFont
        AllRead1.RichTextBox2.BackColor = My.Settings.TextBack
        AllRead1.RichTextBox2.ForeColor = My.Settings.TextColor
        AllRead1.Panel1.BackColor = My.Settings.TextBack
        AllRead1.Panel2.BackColor = My.Settings.TextBack
        If mNovelContent = "" Then
            ' Takes everything after the editor's caret. With a text length of 1000 and
            ' SelectionStart 300, the last 700 characters become the reading text.
            AllRead1.RichTextBox0.Text = Microsoft.VisualBasic.Right(mfrmNovelConetnt.texteditorDetail.Text, mfrmNovelConetnt.texteditorDetail.Text.Length - mfrmNovelConetnt.texteditorDetail.SelectionStart)
            ToolStripStatusLabel4.Text = mfrmNovelConetnt.ToolStripLabel1.Text
        Else
            AllRead1.RichTextBox0.Text = mNovelContent
            ToolStripStatusLabel4.Text = mNovelTitle
        End If
        ' The form covers the screen's working area, which leaves the taskbar visible.
        Me.Top = My.Computer.Screen.WorkingArea.Top
        Me.Left = My.Computer.Screen.WorkingArea.Left
        Me.Width = My.Computer.Screen.WorkingArea.Width
        Me.Height = My.Computer.Screen.WorkingArea.Height
    End Sub

    Private Sub ToolStripStatusLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel3.Click
        ' Enters highlight mode: the stop label appears, the speed labels become usable, and this
        ' start label is disabled until ToolStripStatusLabel10 pauses.
        Me.ToolStripStatusLabel10.Visible = True
        Me.ToolStripStatusLabel5.Enabled = True
        Me.ToolStripStatusLabel6.Enabled = True
        Me.ToolStripStatusLabel3.Enabled = False
        Me.Timer1.Enabled = True
        ' Both pages are dimmed to Silver, then only the current segment is painted Black.
        AllRead1.RichTextBox1.ForeColor = Color.Silver
        AllRead1.RichTextBox2.ForeColor = Color.Silver
        Dim sContent As String = ""
        If mPage = 0 Then
            sContent = AllRead1.RichTextBox1.Text
        Else
            sContent = AllRead1.RichTextBox2.Text
        End If

        ' Full-width and ASCII punctuation, plus backslash, all become "|". Example: "ab,cd."
        ' becomes "ab|cd|", which splits into "ab", "cd" and a trailing empty string.
        sContent = sContent.Replace("，", "|")
        sContent = sContent.Replace("。", "|")
        sContent = sContent.Replace("：", "|")
        sContent = sContent.Replace("；", "|")
        sContent = sContent.Replace("？", "|")
        sContent = sContent.Replace("！", "|")
        sContent = sContent.Replace("、", "|")
        sContent = sContent.Replace(",", "|")
        sContent = sContent.Replace(".", "|")
        sContent = sContent.Replace(":", "|")
        sContent = sContent.Replace(";", "|")
        sContent = sContent.Replace("?", "|")
        sContent = sContent.Replace("!", "|")

        sContent = sContent.Replace("\", "|")
        mSContent = sContent.Split("|")
        If mPage = 0 Then
            ' The selection is one character longer than the segment, so the punctuation mark that
            ' followed it is highlighted too.
            mIMove = AllRead1.RichTextBox1.Text.IndexOf(mSContent(mIC))
            AllRead1.RichTextBox1.Select(mIMove, mSContent(mIC).Length + 1)
            AllRead1.RichTextBox1.SelectionColor = Color.Black

        Else
            mIMove = AllRead1.RichTextBox2.Text.IndexOf(mSContent(mIC))
            AllRead1.RichTextBox2.Select(mIMove, mSContent(mIC).Length + 1)
            AllRead1.RichTextBox2.SelectionColor = Color.Black

        End If
        ' Speed comes from Bak8. With Bak8 = 100, a 15-character segment waits 15*80 = 1200 ms,
        ' while a 6-character one waits 6*160 = 960 ms, so short segments get twice the time per
        ' character.
        If mSContent(mIC).Length > 10 Then
            Me.Timer1.Interval = mSContent(mIC).Length * (CInt(My.Settings.Bak8) - 20)
        Else
            Me.Timer1.Interval = mSContent(mIC).Length * (2 * CInt(My.Settings.Bak8) - 40)
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If mPage = 0 Then
                ' The segment that has just been read goes back to Silver before the next one is
                ' painted.
                AllRead1.RichTextBox1.Select(mIMove, mSContent(mIC).Length + 1)
                AllRead1.RichTextBox1.SelectionColor = Color.Silver
            Else
                AllRead1.RichTextBox2.Select(mIMove, mSContent(mIC).Length + 1)
                AllRead1.RichTextBox2.SelectionColor = Color.Silver
            End If
            mIC += 1
            ' The last element of mSContent is never highlighted. For "ab,cd.", indexes 0 and 1
            ' are shown, and reaching index 2 (the empty trailing piece) switches the page.
            If mIC >= mSContent.Length - 1 Then

                ' After the second box the spread is turned and the highlight restarts on
                ' RichTextBox1; after the first box it moves to RichTextBox2 on the same spread.
                If mPage = 1 Then
                    NextPage()
                    mPage = 0
                    mIMove = 1
                    mIC = 0
                    ' Re-splits the new page box into mSContent, so the lookups below use the new
                    ' segments.
                    ToolStripStatusLabel3_Click(Nothing, Nothing)
                Else
                    mPage = 1
                    mIMove = 1
                    mIC = 0
                    ToolStripStatusLabel3_Click(Nothing, Nothing)
                End If
            End If
            If mSContent(mIC).Length > 10 Then
                Me.Timer1.Interval = mSContent(mIC).Length * (CInt(My.Settings.Bak8) - 20)
            Else
                Me.Timer1.Interval = mSContent(mIC).Length * (2 * CInt(My.Settings.Bak8) - 40)
            End If
            If mPage = 0 Then
                mIMove = AllRead1.RichTextBox1.Text.IndexOf(mSContent(mIC))
                AllRead1.RichTextBox1.Select(mIMove, mSContent(mIC).Length + 1)
                AllRead1.RichTextBox1.SelectionColor = Color.Black

            Else
                mIMove = AllRead1.RichTextBox2.Text.IndexOf(mSContent(mIC))
                AllRead1.RichTextBox2.Select(mIMove, mSContent(mIC).Length + 1)
                AllRead1.RichTextBox2.SelectionColor = Color.Black

            End If
            Try
                ' Keeps the editor caret at the current segment, which is where Load reads from
                ' when it reloads the editor text. A failed lookup is ignored and the highlight
                ' goes on.
                mfrmNovelConetnt.texteditorDetail.SelectionStart = mfrmNovelConetnt.texteditorDetail.Text.IndexOf(mSContent(mIC))
            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Runs once per enabling: it disables itself first, and mBooPage limits the screen replay
        ' to the first run.
        Timer2.Enabled = False
        If mBooPage = False Then
            mBooPage = True
            ' Restores the saved position: mSavePage screens, e.g. mSavePage = 3 turns three
            ' screens before NextPage shows the following spread, and a fresh open turns none.
            For i = 1 To mSavePage
                AllRead1.RichTextBox0.Focus()
                PageKey(AllRead1.RichTextBox0, 1)
                Application.DoEvents()
            Next
        End If
        NextPage()
    End Sub

    Private Sub ToolStripStatusLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel5.Click
        ' Lower Bak8 means faster highlighting. Steps of 5 stop once the value is below 30, so
        ' starting from 100 the lowest reached is 25.
        If CInt(My.Settings.Bak8) < 30 Then
            Return
        End If
        My.Settings.Bak8 = CInt(My.Settings.Bak8) - 5
    End Sub

    Private Sub ToolStripStatusLabel6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel6.Click
        ' Steps of 5 stop once the value is above 300, so starting from 100 the highest reached is
        ' 305.
        If CInt(My.Settings.Bak8) > 300 Then
            Return
        End If
        My.Settings.Bak8 = CInt(My.Settings.Bak8) + 5
    End Sub

    Private Sub ToolStripStatusLabel10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel10.Click
        ' Pauses highlight mode without resetting mIC or mPage, so ToolStripStatusLabel3_Click
        ' resumes at the same segment.
        Me.ToolStripStatusLabel5.Enabled = False
        Me.ToolStripStatusLabel6.Enabled = False
        Me.ToolStripStatusLabel3.Enabled = True
        Me.Timer1.Enabled = False
        Me.ToolStripStatusLabel10.Visible = False
    End Sub

    Public Sub ToolStripStatusLabel12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel12.Click
        ' Four screens back and then NextPage's two forward leave the previous spread showing.
        ' mSavePage still rises by one, since NextPage increments it.
        For i = 0 To 3
            AllRead1.RichTextBox0.Focus()
            PageKey(AllRead1.RichTextBox0, -1)
            Application.DoEvents()
        Next
        NextPage()

    End Sub

    Private Sub BackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackToolStripMenuItem.Click
        Try
            ' The dialog opens on the current page background.
            Using bc As New ColorDialog
                bc.Color = Me.AllRead1.RichTextBox1.BackColor
                If bc.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    AllRead1.RichTextBox1.BackColor = bc.Color
                    AllRead1.RichTextBox2.BackColor = bc.Color
                    ' The colour is stored in My.Settings because NextPage reapplies the settings
                    ' on every turn; otherwise the next turn would undo the choice.
                    My.Settings.TextBack = AllRead1.RichTextBox1.BackColor
                    AllRead1.Panel1.BackColor = My.Settings.TextBack
                    AllRead1.Panel2.BackColor = My.Settings.TextBack
                End If

            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error")
        End Try
    End Sub

    Private Sub TextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextToolStripMenuItem.Click
        Try
            Using bc As New ColorDialog
                bc.Color = Me.AllRead1.RichTextBox1.ForeColor
                If bc.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    AllRead1.RichTextBox1.ForeColor = bc.Color
                    AllRead1.RichTextBox2.ForeColor = bc.Color
                    ' Stored in My.Settings for the same reason as the background: NextPage
                    ' reapplies it on each turn.
                    My.Settings.TextColor = AllRead1.RichTextBox1.ForeColor
                End If

            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "Error")
        End Try


    End Sub

    Private Sub TestFontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestFontToolStripMenuItem.Click
        fd.ShowColor = False
        If fd.ShowDialog(Me) = DialogResult.OK Then
            ' The chosen font goes to both page boxes and to My.Settings.DefaultFont, which
            ' NextPage reapplies, and the settings are saved at once.
            Me.AllRead1.RichTextBox1.Font = fd.Font
            AllRead1.RichTextBox2.Font = fd.Font
            My.Settings.DefaultFont = fd.Font
            My.Settings.Save()
        End If
    End Sub

    Private Sub DefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultToolStripMenuItem.Click
        ' Resets both page boxes to a 12-point regular font, black text and the light background
        ' FromArgb(237, 245, 253), and stores the colours and TextSize 1.
        Me.AllRead1.RichTextBox1.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        My.Settings.DefaultFont = fd.Font
        Me.AllRead1.RichTextBox1.ForeColor = System.Drawing.Color.Black
        My.Settings.TextColor = AllRead1.RichTextBox1.ForeColor
        Me.AllRead1.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(253, Byte), Integer))
        My.Settings.TextBack = AllRead1.RichTextBox1.BackColor
        AllRead1.RichTextBox2.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        AllRead1.RichTextBox2.ForeColor = System.Drawing.Color.Black
        AllRead1.RichTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(253, Byte), Integer))
        My.Settings.TextSize = 1
        My.Settings.Save()
    End Sub

    Private Sub ZoombigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoombigToolStripMenuItem.Click
        Try
            My.Settings.TextSize += 0.1
        Catch ex As Exception

        End Try
        My.Settings.TextSize = AllRead1.RichTextBox1.ZoomFactor
    End Sub

    Private Sub ZoomsmallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomsmallToolStripMenuItem.Click
        Try
            My.Settings.TextSize -= 0.1
        Catch ex As Exception

        End Try
        My.Settings.TextSize = AllRead1.RichTextBox1.ZoomFactor
    End Sub

    Private Sub ToolStripStatusLabel7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel7.Click

        ' Toggles timed page turning. A numeric TextBox1 value updates the interval first;
        ' otherwise the previous interval stays. The caption shows which action a click will take
        ' next.
        If IsNumeric(TextBox1.Text) Then Me.Timer3.Interval = CInt(TextBox1.Text) * 100
        Me.Timer3.Enabled = Not Timer3.Enabled
        If Me.Timer3.Enabled Then
            Me.ToolStripStatusLabel7.Text = "停止翻页      /秒"
        Else
            Me.ToolStripStatusLabel7.Text = "自动翻页      /秒"
        End If

    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        NextPage()
    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        If IsNumeric(Me.TextBox1.Text) Then
            ' The value is multiplied by 100 into milliseconds. Non-numeric text is replaced with
            ' "200", and the value that remains is saved to bak9 so Load restores it.
            Me.Timer3.Interval = CInt(Me.TextBox1.Text) * 100
        Else
            Me.TextBox1.Text = "200"
            Me.Timer3.Interval = 200000
        End If
        My.Settings.bak9 = Me.TextBox1.Text

    End Sub

    Private Sub ShowtaskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowtaskToolStripMenuItem.Click
        ' The menu check and ShowInTaskbar are flipped together, so the check follows the taskbar
        ' state as long as both start in agreement.
        Me.ShowtaskToolStripMenuItem.Checked = Not Me.ShowtaskToolStripMenuItem.Checked
        Me.ShowInTaskbar = Not Me.ShowInTaskbar
    End Sub

    Private Sub ToolStripStatusLabel8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
