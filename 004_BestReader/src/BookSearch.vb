Imports VIPSearch.clsVIPSearch
Imports VIPSearch.BookGet
Imports BestReader.clsFileFromNet

Public Class BookSearch
    Dim mCount As Integer = 0
    Private Sub BookSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        clsIme.SetIme(Me)
        Call iniSearchXiaoshuo520()
        Call iniSearchPashu8()
        Call iniSearch86zw()
        Call iniSearchzuilu()
        RadioButton2.Tag = ""
    End Sub
    Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each branch opens a new tab only when boo_ShowFormTure returns False. The key passed to
        ' it is also stored in the form's Tag.
        If RadioButton2.Checked = True Then
            If G_Main.boo_ShowFormTure("小说下载搜索：" + TextBoxKey.Text.Trim, Nothing) = False Then
                Dim ffrmTxtSearch As New frmTxtSearch
                ffrmTxtSearch.TabText = "小说下载搜索：" + TextBoxKey.Text.Trim
                ffrmTxtSearch.Text = ffrmTxtSearch.TabText
                ffrmTxtSearch.Tag = "小说下载搜索：" + TextBoxKey.Text.Trim
                ffrmTxtSearch.ToolStripComboBox1.Text = Me.TextBoxKey.Text.Trim
                ffrmTxtSearch.ToolStripComboBox1.Items.Add(Me.TextBoxKey.Text.Trim)
                ffrmTxtSearch.Show(G_Main.DockPanel)
                ' This runs after Show with null arguments, so the search starts on the form that
                ' is already docked.
                ffrmTxtSearch.ToolStripButton1_Click(Nothing, Nothing)
            End If
        ElseIf RadioButton3.Checked Then
            PictureBox2.Visible = True
            ' DoEvents lets the picture box repaint before this handler returns.
            Application.DoEvents()
        Else
            If G_Main.boo_ShowFormTure("搜索：" + TextBoxKey.Text.Trim, Nothing) = False Then
                Dim ffrmNovelSearch As New frmNovelSearch
                ffrmNovelSearch.KeyWord = Me.TextBoxKey.Text.Trim
                ffrmNovelSearch.TabText = "搜索：" + TextBoxKey.Text.Trim
                ffrmNovelSearch.Text = ffrmNovelSearch.TabText
                ffrmNovelSearch.Tag = ffrmNovelSearch.TabText
                ffrmNovelSearch.Show(G_Main.DockPanel)
            End If
        End If

    End Sub

    Private Sub TextBoxKey_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxKey.KeyDown
        Try
            ' Enter runs the same search as Button1. Any exception from that search is swallowed
            ' here.
            If e.KeyCode = Keys.Enter Then
                Button1_Click(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub RadioButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        ' All music tabs share the key "music". While one is open, clicking again with new text
        ' starts no new search.
        If G_Main.boo_ShowFormTure("music", Nothing) = False Then
            Dim ffrmMusicList As New frmMusicList
            ffrmMusicList.TabText = "音乐搜索"
            ffrmMusicList.Text = ffrmMusicList.TabText
            ffrmMusicList.Tag = "music"
            ffrmMusicList.ToolStripComboBox1.Items.Add(Me.TextBoxKey.Text.Trim)
            ffrmMusicList.ToolStripComboBox1.Text = Me.TextBoxKey.Text.Trim
            ffrmMusicList.Show(G_Main.DockPanel)
            ' Selection is reset to title search, so a later Button1 click or Enter does not fall
            ' into the music branch.
            Me.RadioButton1.Checked = True
            ' The query is URL-encoded from the untrimmed text, while the combo box receives the
            ' trimmed text.
            ffrmMusicList.MusicList1.mSearchUrl = "http://mp3.sogou.com/coo/sogoumbox/2008/0124.so?sl=0&filterId=sogouMboxFilter&sorterId=sogouMboxMetaSorter&page=1&query=" + getURLEncode(Me.TextBoxKey.Text)
            ffrmMusicList.MusicList1.startRunBGSearch()
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If G_Main.boo_ShowFormTure("mySkyDrive", Nothing) = False Then
            Dim ff As New SkyDriveManager.mainGUI
            ff.Show(G_Main.DockPanel)
        End If
    End Sub
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Label1.Focus()
        G_Main.getQuip(Nothing)
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If G_Main.boo_ShowFormTure("money", Nothing) = False Then
            Dim ff As New frmMoney
            ff.Show(G_Main.DockPanel)
        End If
    End Sub

    Private Sub TextBoxKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxKey.TextChanged

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Both links go through LinkLabel1_LinkClicked_1, so they share the single "money" tab.
        LinkLabel1_LinkClicked_1(Nothing, Nothing)
    End Sub
#Region "新增搜索"
    Dim mSearchLink As String = ""
#Region " 新增搜索 "
#Region "微软正版小说"
    ''' <summary>
    ''' The four regions below follow one pattern, each with its own worker and URL field. A change
    ''' to one usually has to be repeated in the other three.
    ''' </summary>
    Private m_AWSearchXiaoshuo520 As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker
    Private Sub iniSearchXiaoshuo520()
        m_AWSearchXiaoshuo520.WorkerReportsProgress = True
        m_AWSearchXiaoshuo520.WorkerSupportsCancellation = True
        ' The handlers are attached in Load, so the start methods must not run before Load.
        ' Running this twice would attach each handler twice.
        AddHandler m_AWSearchXiaoshuo520.RunWorkerCompleted, AddressOf bwAWSearchXiaoshuo520_RunWorkerCompleted
        AddHandler m_AWSearchXiaoshuo520.DoWork, AddressOf AWSearchXiaoshuo520_DoWork
    End Sub
    Dim mUrlXiaoshuo520 As String = ""
    Private Sub AWSearchXiaoshuo520_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim bw As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            ' The URL is read on the worker thread, so mUrlXiaoshuo520 must be set before
            ' startAWSearchXiaoshuo520 runs and left alone until completion clears it.
            e.Result = GetSourceHtml(mUrlXiaoshuo520)
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub
    Public Sub startAWSearchXiaoshuo520()
        Try
            ' A call while busy requests cancellation instead of queuing a second fetch, so two
            ' quick calls do not give two results.
            If m_AWSearchXiaoshuo520.IsBusy Then
                m_AWSearchXiaoshuo520.CancelAsync()
            Else
                m_AWSearchXiaoshuo520.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises RunWorkerCompleted on the thread that called RunWorkerAsync, which
    ''' is why PictureBox2 can be touched here when the start came from the UI thread.
    ''' </summary>
    Private Sub bwAWSearchXiaoshuo520_RunWorkerCompleted( _
    ByVal sender As Object, _
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If Not (e.Error Is Nothing) Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then
            Else
                Dim newUrl As String = ""
                Dim Hit As String = "0"
                ' If DoWork caught an exception, e.Result is still Nothing and this ToString
                ' throws. The Catch below then exits before the URL is cleared.
                If e.Result.ToString <> "" Then
                    Dim bookGetter As New VIPSearch.BookGet
                    newUrl = bookGetter.getBookInfo(mUrlXiaoshuo520, e.Result.ToString)
                    If newUrl <> "" Then
                    End If
                End If

                ' Only this success path clears the URL. After an error, a cancellation or an
                ' exception in this handler, the field keeps its value and the picture box stays
                ' visible.
                mUrlXiaoshuo520 = ""
                ' The picture box is hidden only when all four worker URLs are empty. A non-empty
                ' URL marks a fetch still in flight, so any new source needs its own field added
                ' to this test in every handler.
                If mUrlXiaoshuo520 = "" And mUrlPashu8 = "" And mUrlzuilu = "" And mUrl86zw = "" Then
                    PictureBox2.Visible = False
                End If
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub
#End Region


#Region "pashu8"
    Private m_AWSearchPashu8 As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker
    Private Sub iniSearchPashu8()
        m_AWSearchPashu8.WorkerReportsProgress = True
        m_AWSearchPashu8.WorkerSupportsCancellation = True
        AddHandler m_AWSearchPashu8.RunWorkerCompleted, AddressOf bwAWSearchPashu8_RunWorkerCompleted
        AddHandler m_AWSearchPashu8.DoWork, AddressOf AWSearchPashu8_DoWork
    End Sub
    Dim mUrlPashu8 As String = ""
    Private Sub AWSearchPashu8_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim bw As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            e.Result = GetSourceHtml(mUrlPashu8)
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub
    Public Sub startAWSearchPashu8()
        Try
            If m_AWSearchPashu8.IsBusy Then
                m_AWSearchPashu8.CancelAsync()
            Else
                m_AWSearchPashu8.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub

    Private Sub bwAWSearchPashu8_RunWorkerCompleted( _
    ByVal sender As Object, _
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If Not (e.Error Is Nothing) Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then
            Else
                Dim newUrl As String = ""
                Dim Hit As String = "0"
                If e.Result.ToString <> "" Then
                    Dim bookGetter As New VIPSearch.BookGet
                    newUrl = bookGetter.getBookInfo(mUrlPashu8, e.Result.ToString)
                    If newUrl <> "" Then
                    End If
                End If

                mUrlPashu8 = ""
                If mUrlXiaoshuo520 = "" And mUrlPashu8 = "" And mUrlzuilu = "" And mUrl86zw = "" Then
                    PictureBox2.Visible = False
                End If
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub
#End Region

#Region "86zw"
    Private m_AWSearch86zw As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker
    Private Sub iniSearch86zw()
        m_AWSearch86zw.WorkerReportsProgress = True
        m_AWSearch86zw.WorkerSupportsCancellation = True
        AddHandler m_AWSearch86zw.RunWorkerCompleted, AddressOf bwAWSearch86zw_RunWorkerCompleted
        AddHandler m_AWSearch86zw.DoWork, AddressOf AWSearch86zw_DoWork
    End Sub
    Dim mUrl86zw As String = ""
    Private Sub AWSearch86zw_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim bw As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            e.Result = GetSourceHtml(mUrl86zw)
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub
    Public Sub startAWSearch86zw()
        Try
            If m_AWSearch86zw.IsBusy Then
                m_AWSearch86zw.CancelAsync()
            Else
                m_AWSearch86zw.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub

    Private Sub bwAWSearch86zw_RunWorkerCompleted( _
    ByVal sender As Object, _
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If Not (e.Error Is Nothing) Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then
            Else
                Dim newUrl As String = ""
                Dim Hit As String = "0"
                If e.Result.ToString <> "" Then
                    Dim bookGetter As New VIPSearch.BookGet
                    newUrl = bookGetter.getBookInfo(mUrl86zw, e.Result.ToString)
                    If newUrl <> "" Then
                    End If
                End If

                mUrl86zw = ""
                If mUrlXiaoshuo520 = "" And mUrlPashu8 = "" And mUrlzuilu = "" And mUrl86zw = "" Then
                    PictureBox2.Visible = False
                End If
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub
#End Region

#Region "zuilu"
    Private m_AWSearchzuilu As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker
    Private Sub iniSearchzuilu()
        m_AWSearchzuilu.WorkerReportsProgress = True
        m_AWSearchzuilu.WorkerSupportsCancellation = True
        AddHandler m_AWSearchzuilu.RunWorkerCompleted, AddressOf bwAWSearchzuilu_RunWorkerCompleted
        AddHandler m_AWSearchzuilu.DoWork, AddressOf AWSearchzuilu_DoWork
    End Sub
    Dim mUrlzuilu As String = ""
    Private Sub AWSearchzuilu_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim bw As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            e.Result = GetSourceHtml(mUrlzuilu)
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub
    Public Sub startAWSearchzuilu()
        Try
            If m_AWSearchzuilu.IsBusy Then
                m_AWSearchzuilu.CancelAsync()
            Else
                m_AWSearchzuilu.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub

    Private Sub bwAWSearchzuilu_RunWorkerCompleted( _
    ByVal sender As Object, _
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If Not (e.Error Is Nothing) Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then
            Else
                Dim newUrl As String = ""
                Dim Hit As String = "0"
                If e.Result.ToString <> "" Then
                    Dim bookGetter As New VIPSearch.BookGet
                    newUrl = bookGetter.getBookInfo(mUrlzuilu, e.Result.ToString)
                    If newUrl <> "" Then
                    End If
                End If

                mUrlzuilu = ""
                If mUrlXiaoshuo520 = "" And mUrlPashu8 = "" And mUrlzuilu = "" And mUrl86zw = "" Then
                    PictureBox2.Visible = False
                End If
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub
#End Region
#End Region
#End Region
End Class
