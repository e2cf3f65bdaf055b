' Runs a book search panel that opens result tabs, keeps a search history and drives four
' background page fetches. Load wires each BackgroundWorker to its DoWork and completion handlers
' and fills ListBox1 from a pipe-separated settings string. Each fetch reads its own URL field,
' downloads the HTML with GetSourceHtml and passes it to VIPSearch.BookGet.getBookInfo. Each
' completion clears its URL field, and PictureBox2 is hidden only once all four URL fields are
' empty, so those fields double as "still pending" flags. A URL field must be set before its start
' method runs, because the worker reads it on the background thread.
Imports System.ComponentModel
Public Class BookSearch
  Private mCount As Integer = 0
  Private mSearchLink As String = ""

  Private mUrlXiaoshuo520 As String = ""
  ''' <summary>
  ''' Fetches the page at mUrlXiaoshuo520; its handlers are attached by iniSearchXiaoshuo520, which
  ''' Load calls before any start method can run.
  ''' </summary>
  Private m_AWSearchXiaoshuo520 As New BackgroundWorker
  ''' <summary>
  ''' Form whose DVList grid getZuiAiBang fills and toggles; it must be assigned through
  ''' NewfrmStartNew before Label1 is clicked.
  ''' </summary>
  Private _frmStartNew As frmStartNew
  Private mUrlPashu8 As String = ""
  Private m_AWSearchPashu8 As New BackgroundWorker
  Private mUrl86zw As String = ""
  Private m_AWSearch86zw As New BackgroundWorker
  Private mUrlzuilu As String = ""
  Private m_AWSearchzuilu As New BackgroundWorker

  ''' <summary>
  ''' Without this wiring, RunWorkerAsync would run no work and no completion handler, so
  ''' PictureBox2 would never be hidden.
  ''' </summary>
  Private Sub iniSearchXiaoshuo520()
    m_AWSearchXiaoshuo520.WorkerReportsProgress = True
    m_AWSearchXiaoshuo520.WorkerSupportsCancellation = True
    AddHandler m_AWSearchXiaoshuo520.RunWorkerCompleted, AddressOf bwAWSearchXiaoshuo520_RunWorkerCompleted
    AddHandler m_AWSearchXiaoshuo520.DoWork, AddressOf AWSearchXiaoshuo520_DoWork
  End Sub

  Public Property NewfrmStartNew() As frmStartNew
    Get
      Return _frmStartNew
    End Get
    Set(ByVal value As frmStartNew)
      _frmStartNew = value
    End Set
  End Property
  ''' <summary>
  ''' Runs on a worker thread; a download error is shown and turned into an empty result, so the
  ''' completion handler sees "" rather than e.Error.
  ''' </summary>
  Private Sub AWSearchXiaoshuo520_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
    Try
      Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
      e.Result = (GetSourceHtml(mUrlXiaoshuo520))
    Catch ex As Exception
      ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
      e.Result = ""
    End Try
  End Sub

  ''' <summary>
  ''' Acts as a toggle: a call while the worker is busy only requests cancellation and does not
  ''' queue a new fetch for the current URL.
  ''' </summary>
  Public Sub startAWSearchXiaoshuo520()
    Try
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
  ''' Runs on the UI thread, so it may touch PictureBox2. An error returns before the URL is
  ''' cleared, leaving the indicator visible; an empty result skips parsing but still clears the
  ''' URL.
  ''' </summary>
  Private Sub bwAWSearchXiaoshuo520_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
    Try
      If Not e.Error Is Nothing Then
        MessageBox.Show(e.Error.Message)
        Return
      End If

      ' Check to see if the background process was cancelled? 
      If e.Cancelled Then
      Else
        Dim msg As String = ""
        Dim From As String = "0"
        If e.Result.ToString <> "" Then
          Dim mBookGet = New VIPSearch.BookGet
          msg = mBookGet.getBookInfo(mUrlXiaoshuo520, e.Result.ToString)

          If msg <> "" Then
          End If
        End If
        mUrlXiaoshuo520 = ""
        ' The And of four string tests hides the indicator only when this was the last of the four
        ' fetches still holding a URL.
        If (mUrlXiaoshuo520 = "" And mUrlPashu8 = "" And mUrlzuilu = "" And mUrl86zw = "") Then

          PictureBox2.Visible = False
        End If
      End If
    Catch ee As Exception
      ' On any exception the URL is still cleared, so the pending check can still reach zero.
      mUrlXiaoshuo520 = ""
      If (mUrlXiaoshuo520 = "" And mUrlPashu8 = "" And mUrlzuilu = "" And mUrl86zw = "") Then
        PictureBox2.Visible = False
      End If
    End Try
  End Sub

  ''' <summary>
  ''' Same wiring as iniSearchXiaoshuo520, for the mUrlPashu8 worker.
  ''' </summary>
  Private Sub iniSearchPashu8()
    m_AWSearchPashu8.WorkerReportsProgress = True
    m_AWSearchPashu8.WorkerSupportsCancellation = True
    AddHandler m_AWSearchPashu8.RunWorkerCompleted, AddressOf bwAWSearchPashu8_RunWorkerCompleted
    AddHandler m_AWSearchPashu8.DoWork, AddressOf AWSearchPashu8_DoWork
  End Sub
  Private Sub AWSearchPashu8_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
    Try
      Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
      e.Result = (GetSourceHtml(mUrlPashu8))
    Catch ex As Exception
      ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
      e.Result = ""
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

  ''' <summary>
  ''' Unlike the first handler, an exception here leaves mUrlPashu8 set, so PictureBox2 stays
  ''' visible.
  ''' </summary>
  Private Sub bwAWSearchPashu8_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
    Try
      If Not e.Error Is Nothing Then
        MessageBox.Show(e.Error.Message)
        Return
      End If

      ' Check to see if the background process was cancelled? 
      If e.Cancelled Then
      Else
        Dim msg As String = ""
        Dim From As String = "0"
        If e.Result.ToString <> "" Then
          Dim mBookGet = New VIPSearch.BookGet
          msg = mBookGet.getBookInfo(mUrlPashu8, e.Result.ToString)

          If msg <> "" Then
          End If
        End If
        mUrlPashu8 = ""
        If (mUrlXiaoshuo520 = "" And mUrlPashu8 = "" And mUrlzuilu = "" And mUrl86zw = "") Then

          PictureBox2.Visible = False
        End If
      End If
    Catch ee As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Same wiring as iniSearchXiaoshuo520, for the mUrl86zw worker.
  ''' </summary>
  Private Sub iniSearch86zw()
    m_AWSearch86zw.WorkerReportsProgress = True
    m_AWSearch86zw.WorkerSupportsCancellation = True
    AddHandler m_AWSearch86zw.RunWorkerCompleted, AddressOf bwAWSearch86zw_RunWorkerCompleted
    AddHandler m_AWSearch86zw.DoWork, AddressOf AWSearch86zw_DoWork
  End Sub
  Private Sub AWSearch86zw_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
    Try
      Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
      e.Result = (GetSourceHtml(mUrl86zw))
    Catch ex As Exception
      ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
      e.Result = ""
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

  Private Sub bwAWSearch86zw_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
    Try
      If Not e.Error Is Nothing Then
        MessageBox.Show(e.Error.Message)
        Return
      End If

      ' Check to see if the background process was cancelled? 
      If e.Cancelled Then
      Else
        Dim msg As String = ""
        Dim From As String = "0"
        If e.Result.ToString <> "" Then
          Dim mBookGet = New VIPSearch.BookGet
          msg = mBookGet.getBookInfo(mUrl86zw, e.Result.ToString)

          If msg <> "" Then
          End If
        End If
        mUrl86zw = ""
        If (mUrlXiaoshuo520 = "" And mUrlPashu8 = "" And mUrlzuilu = "" And mUrl86zw = "") Then

          PictureBox2.Visible = False
        End If
      End If
    Catch ee As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Same wiring as iniSearchXiaoshuo520, for the mUrlzuilu worker.
  ''' </summary>
  Private Sub iniSearchzuilu()
    m_AWSearchzuilu.WorkerReportsProgress = True
    m_AWSearchzuilu.WorkerSupportsCancellation = True
    AddHandler m_AWSearchzuilu.RunWorkerCompleted, AddressOf bwAWSearchzuilu_RunWorkerCompleted
    AddHandler m_AWSearchzuilu.DoWork, AddressOf AWSearchzuilu_DoWork
  End Sub
  Private Sub AWSearchzuilu_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
    Try
      Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
      e.Result = (GetSourceHtml(mUrlzuilu))
    Catch ex As Exception
      ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
      e.Result = ""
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

  Private Sub bwAWSearchzuilu_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
    Try
      If Not e.Error Is Nothing Then
        MessageBox.Show(e.Error.Message)
        Return
      End If

      ' Check to see if the background process was cancelled? 
      If e.Cancelled Then
      Else
        Dim msg As String = ""
        Dim From As String = "0"
        If e.Result.ToString <> "" Then
          Dim mBookGet = New VIPSearch.BookGet
          msg = mBookGet.getBookInfo(mUrlzuilu, e.Result.ToString)

          If msg <> "" Then
          End If
        End If
        mUrlzuilu = ""
        If (mUrlXiaoshuo520 = "" And mUrlPashu8 = "" And mUrlzuilu = "" And mUrl86zw = "") Then

          PictureBox2.Visible = False
        End If
      End If
    Catch ee As Exception

    End Try
  End Sub
  ''' <summary>
  ''' The four ini calls must run before any start method, since each worker gets its handlers only
  ''' here.
  ''' </summary>
  Private Sub BookSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    clsIme.SetIme(Me)
    iniSearchXiaoshuo520()
    iniSearchPashu8()
    iniSearch86zw()
    iniSearchzuilu()

    Dim mSH As String = My.Settings.SearchHistory
    Dim sitem As String
    ' History is stored as "|a|b"; the leading separator yields an empty first element, which the
    ' Trim test below skips.
    Dim ssSH() As String = mSH.Split(New [Char]() {"|"c})
    For Each sitem In ssSH
      If sitem.Trim <> "" Then
        ListBox1.Items.Add(sitem.Trim)
      End If
    Next


  End Sub
  '搜索小说
  Public Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    ' Text from the first "(" onward is dropped, so "Title (Author)" searches for "Title".
    Dim mTextBoxKey As String = TextBoxKey.Text.Trim
    If mTextBoxKey.IndexOf("(") > -1 Then
      mTextBoxKey = Microsoft.VisualBasic.Left(mTextBoxKey, mTextBoxKey.IndexOf("(")).Trim
    End If

    ' A new result tab opens only when boo_ShowFormTure returns False for this title; history is
    ' recorded only on that path.
    If G_Main.boo_ShowFormTure("搜索：" & mTextBoxKey, Nothing) = False Then
      setSearchHistory(mTextBoxKey)
      Dim da As New frmNovelSearch
      da.KeyWord = mTextBoxKey
      ' RadioButton4 switches the search to author mode; otherwise mSearchType is left at
      ' frmNovelSearch's default.
      If RadioButton4.Checked Then da.mSearchType = "author"
      da.TabText = "搜索：" & mTextBoxKey
      da.Text = da.TabText
      da.Tag = da.TabText
      da.Show(G_Main.DockPanel)
    End If


  End Sub
  ''' <summary>
  ''' Appends to both the list and the settings string, keeping them in step; names already listed
  ''' are not added again.
  ''' </summary>
  Private Sub setSearchHistory(ByVal Name As String)
    If Name.Trim = "" Then
    Else
      If ListBox1.Items.IndexOf(Name) = -1 Then
        ListBox1.Items.Add(Name)
        My.Settings.SearchHistory = My.Settings.SearchHistory & "|" & Name
      End If
      ' The clear-all entry is added once, on the first saved search, and is then stored in
      ' history like any other item.
      If ListBox1.Items.IndexOf("清空所有") = -1 Then
        ListBox1.Items.Add("清空所有")
        My.Settings.SearchHistory = My.Settings.SearchHistory & "|" & "清空所有"
      End If
    End If
  End Sub

  ''' <summary>
  ''' Enter runs the same path as Button1, passing Nothing for sender and arguments, which
  ''' Button1_Click does not read.
  ''' </summary>
  Private Sub TextBoxKey_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxKey.KeyDown
    Try
      If e.KeyCode = Keys.Enter Then

        Button1_Click(Nothing, Nothing)
      End If
    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Opens a music list tab for the current key unless one tagged "music" is already shown, then
  ''' resets the option to RadioButton1.
  ''' </summary>
  Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If G_Main.boo_ShowFormTure("music", Nothing) = False Then
      Dim frmMusicList As New frmMusicList
      frmMusicList.TabText = "音乐搜索"
      frmMusicList.Text = frmMusicList.TabText
      frmMusicList.Tag = "music"
      frmMusicList.ToolStripComboBox1.Items.Add(TextBoxKey.Text.Trim)
      frmMusicList.ToolStripComboBox1.Text = TextBoxKey.Text.Trim
      frmMusicList.Show(G_Main.DockPanel)
      RadioButton1.Checked = True
      ' The key is URL-encoded before it is appended as the query value, so spaces and non-ASCII
      ' text survive in the link.
      frmMusicList.MusicList1.mSearchUrl = "http://mp3.sogou.com/coo/sogoumbox/2008/0124.so?sl=0&filterId=sogouMboxFilter&sorterId=sogouMboxMetaSorter&page=1&query=" & getURLEncode(TextBoxKey.Text)
      frmMusicList.MusicList1.startRunBGSearch()
    End If

  End Sub

  Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    If G_Main.boo_ShowFormTure("mySkyDrive", Nothing) = False Then
      Dim da As New SkyDriveManager.mainGUI()
      da.Show(G_Main.DockPanel)
    End If


  End Sub


  ''' <summary>
  ''' Disabling the label and calling DoEvents repaints it before the list is built, and blocks
  ''' repeat clicks while that work runs.
  ''' </summary>
  Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
    Label1.Enabled = False
    Application.DoEvents()

    getZuiAiBang()
    Label1.Enabled = True
  End Sub

  ''' <summary>
  ''' Shows nothing if the shared table is missing or has no rows.
  ''' </summary>
  Private Sub getZuiAiBang()
    If G_Main.mZuiAiBang Is Nothing Then
      Exit Sub
    Else
      If G_Main.mZuiAiBang.Tables(0).Rows.Count > 0 Then

      Else
        Exit Sub
      End If
    End If

    ' The grid is built only on its first use; later clicks only toggle its visibility.
    If _frmStartNew.DVList.Rows.Count = 0 Then
      Dim mUserRemark As String = ""
      Dim drv As DataRow
      For Each drv In G_Main.mZuiAiBang.Tables(0).Rows
        ' A row is added each time USER_REMARK differs from the previous row's; its first column
        ' is the count of all rows with that remark.
        If mUserRemark <> drv("USER_REMARK").ToString Then
          mUserRemark = drv("USER_REMARK").ToString
          ' Single quotes are doubled for the Select filter, so a remark of O'Neil becomes the
          ' literal 'O''Neil'.
          _frmStartNew.DVList.Rows.Add(G_Main.mZuiAiBang.Tables(0).Select("USER_REMARK = '" & drv("USER_REMARK").ToString.Replace("'", "''") & "'").Length, drv("USER_REMARK").ToString.Trim)
        End If
      Next
      ' Column 0 holds the counts, so the most frequent remark comes first.
      _frmStartNew.DVList.Sort(_frmStartNew.DVList.Columns(0), System.ComponentModel.ListSortDirection.Descending)
    End If
    _frmStartNew.DVList.Visible = Not _frmStartNew.DVList.Visible
    If _frmStartNew.DVList.Visible Then
      _frmStartNew.DVList.Focus()
    End If

  End Sub

  ''' <summary>
  ''' The history list acts as a drop-down: it hides as soon as it loses focus.
  ''' </summary>
  Private Sub ListBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.LostFocus
    ListBox1.Visible = False
  End Sub

  Private Sub Off_button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Off_button1.Click
    ' Focus is set so that clicking elsewhere fires LostFocus and hides the list again.
    If ListBox1.Visible = False Then
      ListBox1.Visible = True
      ListBox1.Focus()
    End If
  End Sub

  Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
    ' Choosing the clear-all entry empties both the list and the saved history; any other
    ' selection runs a search for it at once.
    If ListBox1.Text = "清空所有" Then
      ListBox1.Items.Clear()
      My.Settings.SearchHistory = ""
      ListBox1.Visible = False

    ElseIf ListBox1.SelectedIndex <> -1 Then
      TextBoxKey.Text = ListBox1.Text
      Button1_Click(Nothing, Nothing)
    End If

  End Sub

  ''' <summary>
  ''' Disabling the timer first makes this a one-shot: ads are requested at most once, and only when
  ''' ads are on and the user is not VIP.
  ''' </summary>
  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    Timer1.Enabled = False
    If G_AD_Open = True Then
      If G_VIP = True Then

      Else
        AdText1.mBookSearch = Me
        AdText1.getADText()
        AdPicture1.mBookSearch = Me
        AdPicture1.getAD()
      End If
    End If
  End Sub
End Class
