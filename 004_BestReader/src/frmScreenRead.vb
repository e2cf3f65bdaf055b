''' <summary>
''' 自动阅读：在背景窗体 mBackForm 中间显示 mContent，按标点分句，逐句由灰变黑，
''' 每句停留的时间与句子长短成正比（同章节窗口的自动阅读）。
''' </summary>
Public Class frmScreenRead
    Public mBackForm As Form = Nothing
    Public mContent As String = ""
    Dim mSContent() As String
    Dim mIC As Integer = 0
    Dim mIMove As Integer = 0

    Private Sub frmScreenRead_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If mBackForm IsNot Nothing Then
            ' For a back form 1200 wide at Left 0, the text spans x 200 to 1000, starting 30 px
            ' below its top and 60 px shorter.
            Me.Bounds = New Rectangle(mBackForm.Left + mBackForm.Width \ 6, mBackForm.Top + 30, mBackForm.Width * 2 \ 3, mBackForm.Height - 60)
        End If
        RichTextBox1.Font = My.Settings.DefaultFont
        RichTextBox1.BackColor = My.Settings.TextBack
        RichTextBox1.Text = mContent
        Dim fs As String = mContent
        ' Each punctuation mark and line feed becomes "|", so "你好，世界。" splits into "你好", "世界" and
        ' ""; RichTextBox1 still shows the marks.
        For Each strMark As String In New String() {"，", "。", "：", "；", "？", "！", "、", ",", ".", ":", ";", "?", "!", vbLf}
            fs = fs.Replace(strMark, "|")
        Next
        mSContent = fs.Split("|")
        showNext()
        Timer1.Enabled = True
    End Sub

    '当前句变黑，并按句子长短设定停留时间
    Private Sub showNext()
        If mIC >= mSContent.Length Then
            Timer1.Enabled = False
            Return
        End If
        ' The search starts at mIMove, so a repeated phrase matches its next occurrence; if none
        ' is found it falls back to 0.
        mIMove = RichTextBox1.Text.IndexOf(mSContent(mIC), mIMove)
        If mIMove < 0 Then mIMove = 0
        ' Length + 1 also colours the mark that ended the sentence.
        RichTextBox1.Select(mIMove, mSContent(mIC).Length + 1)
        RichTextBox1.SelectionColor = My.Settings.TextColor
        RichTextBox1.ScrollToCaret()
        ' Long pieces get 100 ms per character and short ones 200 ms, for example 15 characters
        ' give 1500 ms, 5 give 1000 ms, and an empty piece gives 200 ms.
        If mSContent(mIC).Length > 10 Then
            Timer1.Interval = mSContent(mIC).Length * 100
        Else
            Timer1.Interval = Math.Max(mSContent(mIC).Length, 1) * 200
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The sentence just read turns silver and the search position moves past it; once the
        ' pieces run out, showNext stops the timer.
        RichTextBox1.Select(mIMove, mSContent(mIC).Length + 1)
        RichTextBox1.SelectionColor = Color.Silver
        mIMove += mSContent(mIC).Length
        mIC += 1
        showNext()
    End Sub

    Private Sub frmScreenRead_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Space Then
            ' Space pauses or resumes the reading without closing the form.
            Timer1.Enabled = Not Timer1.Enabled
            e.Handled = True
        End If
    End Sub

    Private Sub frmScreenRead_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Enabled = False
    End Sub
End Class
