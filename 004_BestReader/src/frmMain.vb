Public Class frmMain
    Public mZuiAi As DataSet = Nothing
    Public mZuiAiBang As DataSet = Nothing
    Public Sub New()
        InitializeComponent()
        G_Main = Me
        G_Music = SolutionExplorer
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IOA.get_Startup_path()
        IOA.load_default_if_needed()
        createDatabase()
        Hotkey_Load()
        ToolStripStatusLabel3.Text = My.Application.Info.Version.ToString
        autoUpdate()
        CollectWindow1.Show(DockPanel, WeifenLuo.WinFormsUI.DockState.DockLeft)
        CollectWindow2.Show(DockPanel, WeifenLuo.WinFormsUI.DockState.DockLeft)
        CollectWindow1.Activate()
        SolutionExplorer.Show(DockPanel, WeifenLuo.WinFormsUI.DockState.DockRight)
        PropertiesWindow.Show(DockPanel, WeifenLuo.WinFormsUI.DockState.DockRight)
        StartToolStripMenuItem_Click(Nothing, Nothing)
        MyCollect1.startRunBGSearch()
        MyCollect2.startRunBGSearch()
        If My.Settings.Bak2 <> "" Then autoLogin()
        getQuip(Nothing)
        If Not G_VIP Then ADGetFlash.getADFlash()
    End Sub
    ''' <summary>
    ''' When G_Version (the latest version) is newer than this one, AutoUpdate.exe beside the exe
    ''' downloads the package frmUpdate offers (updatelog.txt state 0) and installs it.
    ''' </summary>
    Public Sub autoUpdate()
        If G_Version = "" OrElse New Version(G_Version) <= New Version(ToolStripStatusLabel3.Text) Then Exit Sub
        My.Computer.FileSystem.WriteAllText(IO.Path.Combine(sysParams(3), "updatelog.txt"), "0|http://updates.example/vip/" & G_Version & ".txt|最爱小说阅读器升级包V" & G_Version & "|BestReader.exe|BestReader", False, System.Text.Encoding.Default)
        Process.Start(IO.Path.Combine(sysParams(3), "AutoUpdate.exe"))
    End Sub
    ''' <summary>
    ''' Builds the local database from BestReader.sql (beside the exe) when its file is absent.
    ''' </summary>
    Private Sub createDatabase()
        Dim strFile As String = Mid(sysParams(2), InStr(sysParams(2), "Data Source=") + 12)
        If IO.File.Exists(strFile) Then Exit Sub
        For Each strSql As String In IO.File.ReadAllText(IO.Path.Combine(sysParams(3), "BestReader.sql")).Split(";"c)
            If strSql.Trim <> "" Then AppDB.ExecuteSql(sysParams, strSql)
        Next
    End Sub
    ''' <summary>
    ''' True when a tab whose Tag is strKey is open: it is brought to the front and handed back in frm.
    ''' </summary>
    Public Function boo_ShowFormTure(ByVal strKey As String, ByRef frm As Form) As Boolean
        For Each content As WeifenLuo.WinFormsUI.DockContent In DockPanel.Contents
            If content.Tag IsNot Nothing AndAlso content.Tag.ToString = strKey Then
                content.Activate()
                frm = content
                Return True
            End If
        Next
        Return False
    End Function
    Public Sub CloseOtherForm(ByVal strTag As String)
        For Each content As WeifenLuo.WinFormsUI.DockContent In DockPanel.Documents
            If content.Tag Is Nothing OrElse content.Tag.ToString <> strTag Then content.Close()
        Next
    End Sub
    Public Sub CloseAllForm()
        For Each content As WeifenLuo.WinFormsUI.DockContent In DockPanel.Documents
            content.Close()
        Next
    End Sub
    ''' <summary>
    ''' Keeps the collection lists' copy of a book's reading position (B_DOWITH) in step with the database.
    ''' </summary>
    Public Sub updateDowith(ByVal strBookID As String, ByVal strDowith As String)
        For Each myList As myCollect In New myCollect() {MyCollect1, MyCollect2}
            If myList.mDS IsNot Nothing Then
                For Each ro As DataRow In myList.mDS.Tables(0).Select("B_ID='" & strBookID.Replace("'", "''") & "'")
                    ro("B_DOWITH") = strDowith
                Next
            End If
            For Each ro As DataGridViewRow In myList.DVList.Rows
                If ro.Cells(3).Value IsNot Nothing AndAlso ro.Cells(3).Value.ToString = strBookID Then ro.Cells(6).Value = strDowith
            Next
        Next
    End Sub
    ''' <summary>
    ''' Nothing starts a fetch of the latest book news; a DataSet shows its first row in the status bar.
    ''' </summary>
    Public Sub getQuip(ByVal ds As DataSet)
        If ds Is Nothing Then
            Dim mBack As New DatabaseBackDo
            mBack.mType = "getQuipDS"
            mBack.mSql = "SELECT TOP 1 B_NAME, B_NEW_CHAP FROM TBOOK ORDER BY B_UPDATE_DATE DESC"
            mBack.startRunBGSearch()
        ElseIf ds.Tables(0).Rows.Count > 0 Then
            ToolStripStatusLabel.Text = ds.Tables(0).Rows(0)("B_NAME").ToString & " " & ds.Tables(0).Rows(0)("B_NEW_CHAP").ToString
        End If
    End Sub
    ''' <summary>
    ''' The signed-in user's row (name Bak2, password hash Bak3) shows in the status bar; without it the user stays signed out.
    ''' </summary>
    Public Sub getUserInfo(ByVal ds As DataSet)
        ToolStripStatusLabel1.Text = "未登录"
        FenShu.Visible = False
        If ds Is Nothing Then Exit Sub
        For Each ro As DataRow In ds.Tables(0).Select("USER_NAME='" & My.Settings.Bak2.Replace("'", "''") & "' AND USER_PASSWORD='" & My.Settings.Bak3.Replace("'", "''") & "'")
            ToolStripStatusLabel1.Text = My.Settings.Bak2 & " 积分:" & ro("USER_CREDIT2").ToString
            FenShu.Visible = True
        Next
    End Sub
    ''' <summary>
    ''' Signs in with Bak2/Bak3 against the remote user table, whose connection comes from the
    ''' encrypted status-bar Tags.
    ''' </summary>
    Public Sub autoLogin()
        Dim mBack As New DatabaseBackDo
        mBack.mType = "getRemoteXiaoshuo"
        mBack.sysParamsRe = sysParamsRe()
        mBack.mSql = "SELECT USER_NAME, USER_CREDIT2, USER_REMARK, USER_PASSWORD FROM T_USER ORDER BY USER_CREDIT2 DESC"
        mBack.startRunBGSearch()
    End Sub
    Private Function sysParamsRe() As String()
        Dim mSysPara() As String = {"S0001", My.Settings.Bak2, "", "", "GB", "HS0002", "0", ""}
        mSysPara(2) = "server=" + DecryptContent(ToolStripStatusLabel.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";Enlist=False;uid=" + DecryptContent(ToolStripStatusLabel2.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";pwd=" + DecryptContent(ToolStripStatusLabel1.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";database=" + DecryptContent(ToolStripStatusLabel2.Tag.ToString, "YOUR_DECRYPTION_KEY")
        Return mSysPara
    End Function
    ''' <summary>
    ''' Adds this session's ad-click points (ToolStripStatusLabel6.Tag) to the signed-in user's
    ''' credit: "ShouGong_addFenShu" from the FenShu link, "addFenShu" on exit, which then ends the program.
    ''' </summary>
    Private Sub addFenShu(ByVal strType As String)
        Dim mBack As New DatabaseBackDo
        mBack.mType = strType
        mBack.sysParamsRe = sysParamsRe()
        mBack.mSql = "UPDATE T_USER SET USER_CREDIT2 = USER_CREDIT2 + " & CInt(ToolStripStatusLabel6.Tag.ToString) & " WHERE USER_NAME = '" & My.Settings.Bak2.Replace("'", "''") & "'"
        mBack.startRunBGSearch()
    End Sub
    Private Sub FenShu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FenShu.Click
        addFenShu("ShouGong_addFenShu")
    End Sub
    ''' <summary>
    ''' While signed in with points not yet updated (FenShu shown), closing first credits them.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If FenShu.Visible And e.CloseReason <> CloseReason.ApplicationExitCall Then
            e.Cancel = True
            FenShu.Visible = False
            addFenShu("addFenShu")
        End If
    End Sub
    ''' <summary>
    ''' The boss key (config.ini, default Ctrl+G) hides the window from anywhere and shows it again
    ''' (RegisterHotKey, Windows only); where it cannot be registered the failure is logged.
    ''' </summary>
    Public Sub Hotkey_Load()
        IOA.get_Config(Startup_path + "config.ini")
        hotVkey_reg = hotVkey
        hotfsModifiers_reg = hotfsModifiers
        Try
            hotListener = New GlobalHotkeyListener(hotId, hotfsModifiers_reg, hotVkey_reg, New Threading.ManualResetEvent(False))
        Catch ex As Exception
            ShowStandardError(ex, "Hotkey_Load")
        End Try
    End Sub
    Public Sub hotkey_unload()
        If hotListener IsNot Nothing Then hotListener.DestroyHandle()
        hotVkey_reg = 0
        hotfsModifiers_reg = 0
    End Sub
    Private WithEvents hotListener As GlobalHotkeyListener
    Private Sub hotListener_HotkeyPressed(ByVal sender As Object, ByVal e As HotkeyEventArgs) Handles hotListener.HotkeyPressed
        Visible = Not Visible
    End Sub
    Public Sub ToolStripStatusLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel5.Click
        Try
            If ToolStripStatusLabel5.Tag.ToString <> "" Then Process.Start(ToolStripStatusLabel5.Tag.ToString)
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
    End Sub
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        MyCollect1.getColletcList("B_TYPE='" & e.ClickedItem.Text.Replace("'", "''") & "'")
    End Sub

    Private Sub StartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartToolStripMenuItem.Click
        If Not boo_ShowFormTure("start", Nothing) Then
            Dim frm As New frmStartNew
            frm.Tag = "start"
            frm.Show(DockPanel)
        End If
    End Sub
    Private Sub DownloadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadToolStripMenuItem.Click
        PropertiesWindow.Show(DockPanel, WeifenLuo.WinFormsUI.DockState.DockRight)
    End Sub
    Private Sub MusicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MusicToolStripMenuItem.Click
        SolutionExplorer.Show(DockPanel, WeifenLuo.WinFormsUI.DockState.DockRight)
    End Sub
    Private Sub LoginToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoginToolStripMenuItem.Click, ToolStripStatusLabel1.Click
        Dim frm As New frmLogin
        frm.ShowDialog()
    End Sub
    Private Sub TopUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopUserToolStripMenuItem.Click
        If Not boo_ShowFormTure("user", Nothing) Then
            Dim frm As New frmUser
            frm.Show(DockPanel)
        End If
    End Sub
    Private Sub MoneyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoneyToolStripMenuItem.Click
        If Not boo_ShowFormTure("money", Nothing) Then
            Dim frm As New frmMoney
            frm.Show(DockPanel)
        End If
    End Sub
    Private Sub DiaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiaryToolStripMenuItem.Click
        If Not boo_ShowFormTure("diary", Nothing) Then
            Dim frm As New WeifenLuo.WinFormsUI.DockContent
            Dim myDiary As New Diary
            myDiary.Dock = DockStyle.Fill
            frm.Controls.Add(myDiary)
            frm.Text = DiaryToolStripMenuItem.Text
            frm.Tag = "diary"
            frm.Show(DockPanel)
        End If
    End Sub
    Private Sub KeyConfigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyConfigToolStripMenuItem.Click
        Dim frm As New frmKeyConfig
        frm.ShowDialog()
    End Sub
    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        Dim frm As New frmUpdate
        frm.Show()
    End Sub
End Class
