Imports System.IO
Imports System.Reflection
Imports Xunit

' BestReader (004): the maker's remote server (sign-in, registration, ranking, points, online desk),
' ads, the quip, manual and automatic update, and the boss key, each through the main form as the
' program runs it (BestReaderTests.WithMainForm). The remote server's connection comes from the
' hidden status-bar Tags, which are not decoded, so it refuses (SqlClient gives up after its 15 s
' connect timeout): the remote paths run together in one test.
Public Class AccountTests
    ''' <summary>
    ''' Instance plus NonPublic lets Run and Field reach private event handlers and the
    ''' underscore-prefixed fields behind WithEvents controls. Public or shared members are not
    ''' found with these flags: GetMethod or GetField then returns Nothing, and the Invoke or
    ''' GetValue call throws NullReferenceException.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ''' <summary>
    ''' Fires a handler such as Timer1_Tick or LinkLabel_Click directly with (sender, EventArgs), so
    ''' a test need not wait for a real timer or click. An exception thrown inside the handler
    ''' reaches the test wrapped in TargetInvocationException.
    ''' </summary>
    Private Shared Sub Run(ByVal target As Object, ByVal name As String, ParamArray args As Object())
        target.GetType().GetMethod(name, Flags).Invoke(target, args)
    End Sub

    ''' <summary>
    ''' Reads a non-public field by name; the update test uses it to get frmUpdate's buttons and
    ''' status label behind their WithEvents properties.
    ''' </summary>
    Private Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, Flags).GetValue(target)
    End Function

    ''' <summary>
    ''' The start page is looked up by type among the docked contents. First throws if the main
    ''' form's start did not dock one, so a test fails here rather than on a Nothing later.
    ''' </summary>
    Private Shared Function StartPage(ByVal f As BestReader.frmMain) As BestReader.frmStartNew
        Return f.DockPanel.Contents.OfType(Of BestReader.frmStartNew)().First()
    End Function

    ''' <summary>
    ''' Sign-in, registration, points, ranking and desk run in one body because each remote query
    ''' ends only on the refused connection. The two final waits allow 40 seconds each, which leaves
    ''' room for queries that each give up after 15 seconds.
    ''' </summary>
    <Fact>
    Public Sub RefusingServerLeavesTheUserSignedOutWithNoRankingsNoDesksAndExitStillEnds()
        ' Sign-in writes the user name and hash and the desk save writes MyDesk, all into the
        ' shared My.Settings. They are kept here and saved back in Finally, so the user's own
        ' config is not left holding the test's values.
        Dim s As BestReader.My.MySettings = BestReader.My.Settings
        Dim oldUser As String = s.Bak2, oldPass As String = s.Bak3, oldDesk As String = s.MyDesk
        Try
            BestReaderTests.WithMainForm(
                Sub(f)
                    Dim login As New BestReader.frmLogin
                    login.Show()
                    login.TextBox1.Text = "tester"
                    login.TextBox3.Text = "secret"
                    login.OK.PerformClick()
                    ' The signing-in text and both stored values appear at once on the click,
                    ' before the refused connection answers.
                    Assert.Equal("正在登录...", f.ToolStripStatusLabel1.Text)
                    Assert.Equal("tester", s.Bak2)
                    Assert.Equal(32, s.Bak3.Length) ' MD5 of the password, never the password

                    Dim reg As New BestReader.frmReg
                    reg.Show()
                    reg.TextBox1.Text = "newuser" : reg.TextBox2.Text = "pw" : reg.TextBox3.Text = "pw"
                    reg.OK.PerformClick()
                    Assert.Equal("正在检查用户名...", reg.Label5.Text)

                    ' Points: the FenShu link (shown to a signed-in user) and then closing the program.
                    Dim closer As New Timer With {.Interval = 200}
                    ' A 200 ms timer runs on this thread's message loop, so it also fires while a
                    ' modal box is pumping messages. It closes any open form titled 系统提示 and
                    ' records that it did; the last wait depends on this flag.
                    Dim tipClosed As Boolean = False
                    AddHandler closer.Tick, Sub()
                                                ' OpenForms is copied with ToArray first, because
                                                ' closing a form changes that collection while it is
                                                ' being enumerated.
                                                For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                                    If box.Text = "系统提示" Then box.Close() : tipClosed = True
                                                Next
                                            End Sub
                    closer.Start()
                    ' The link is made visible by hand, as for a signed-in user. After the click
                    ' and f.Close the form is checked to be still alive and the link hidden;
                    ' disposal is awaited only at the end.
                    f.FenShu.Visible = True
                    f.FenShu.PerformClick()
                    f.Close()
                    Assert.False(f.IsDisposed)
                    Assert.False(f.FenShu.Visible)

                    ' Ranking and desk screens open and stay empty; the desk keeps its SVG locally.
                    f.TopUserToolStripMenuItem.PerformClick()
                    ' The ranking screen docks as a frmUser. It shows the signed-in name but no
                    ' rows, since its query was refused.
                    Dim user As BestReader.frmUser = f.DockPanel.Contents.OfType(Of BestReader.frmUser)().First()
                    Assert.Equal("tester", user.Label1.Text)
                    Assert.Equal(0, user.DVList.RowCount)
                    Assert.False(user.ZuiAiNovel1.Visible)
                    Dim desk As BestReader.MyDesk = StartPage(f).MyDesk1
                    ' The desk is SVG text. Its save writes that text to MyDesk exactly as loaded,
                    ' with no server involved.
                    desk.vectorControl1.LoadSVG("<svg><text>desk</text></svg>")
                    desk.SaveToolStripMenuItem.PerformClick()
                    Assert.Equal("<svg><text>desk</text></svg>", s.MyDesk)

                    ' Both refusals must land: the status returns to 未登录, and the registration
                    ' label leaves its checking text. The wait drains queued completions
                    ' meanwhile, so the asserts that follow see the finished state.
                    Assert.True(BestReaderTests.WaitFor(Function() f.ToolStripStatusLabel1.Text = "未登录" AndAlso reg.Label5.Text <> "正在检查用户名...", 40))
                    Assert.Equal("无法连接注册服务器，请稍后再试！", reg.Label5.Text)
                    Assert.True(reg.OK.Enabled)
                    ' The refused sign-in leaves no favourite data, no VIP flag and an empty
                    ' online desk.
                    Assert.Null(f.mZuiAi)
                    Assert.False(BestReader.modBas.G_VIP)
                    Assert.Equal(0, desk.OnlineDesk1.DVList.RowCount)
                    reg.Close()
                    ' The manual update's message shows once its (refused) query is done; the exit's
                    ' update then ends the program.
                    Assert.True(BestReaderTests.WaitFor(Function() tipClosed AndAlso f.IsDisposed, 40))
                    ' The timer is disposed only after the form is gone, since it must keep
                    ' closing prompts until then.
                    closer.Dispose()
                End Sub)
        Finally
            ' Saved again so that restoring the old values also reaches the config file on disk.
            s.Bak2 = oldUser : s.Bak3 = oldPass : s.MyDesk = oldDesk
            s.Save()
        End Try
    End Sub

    <Fact>
    Public Sub AdServerAnswersNoAdsAndNothingIsShown()
        Using sites As New WebSites()
            BestReaderTests.WithMainForm(
                Sub(f)
                    Dim search As BestReader.BookSearch = StartPage(f).BookSearch1
                    Dim status As String = f.ToolStripStatusLabel.Text
                    ' The status text is kept first, so the last assert can prove no ad text
                    ' reached the status bar. The tick handler is run once by hand, with a Nothing
                    ' sender.
                    Run(search, "Timer1_Tick", Nothing, EventArgs.Empty) ' the start page's one-shot ad load
                    ' The Flash ad is asked for at start, the text and picture ads by the tick.
                    Assert.True(BestReaderTests.WaitFor(Function() sites.Log.Split(CChar(vbLf)).Count(Function(l) l.StartsWith("404 GET http://sdkexa.ads.example/")) = 3))
                    ' A condition that is never true makes a one-second pause that still runs
                    ' queued completions and pumps messages. Any late ad result is therefore
                    ' applied before the checks; the False result is ignored.
                    BestReaderTests.WaitFor(Function() False, 1)
                    ' The ad server answered 404 to all three requests, so nothing ad-related is
                    ' shown: no text, no panel, no picture and no ADFlash form.
                    Assert.False(search.AdText1.Visible)
                    Assert.False(search.Panel1.Visible)
                    Assert.Null(search.AdPicture1.Image)
                    Assert.Equal(status, f.ToolStripStatusLabel.Text)
                    Assert.Empty(Application.OpenForms.OfType(Of BestReader.ADFlash)())
                End Sub)
        End Using
    End Sub

    ' Of two ads each pick can show either; 申请VIP then opens the status-bar ad's link, which
    ' under Mono fails into the error log.
    <Fact>
    Public Sub TextAdShowsEitherOfTwoAdsAndApplyVipOpensItsLink()
        BestReaderTests.WithMainForm(
            Sub(f)
                Dim ad As BestReader.ADText = StartPage(f).BookSearch1.AdText1
                Dim shown As New HashSet(Of String)
                For i As Integer = 1 To 30
                    ' The same two-ad XML is given 30 times, and each call puts one ad into both
                    ' the label and the status bar.
                    ad.getXmdate("<presult><ads><ad><content>甲</content><linkurl>http://ad.example/1</linkurl></ad><ad><content>乙</content><linkurl>http://ad.example/2</linkurl></ad></ads></presult>")
                    shown.Add("label " & ad.Text) : shown.Add("status " & f.ToolStripStatusLabel.Text)
                    Threading.Thread.Sleep(10)
                Next
                ' The label and status prefixes keep the two kinds of text apart in one set.
                ' Sorting removes the order in which they first appeared, so the test passes only
                ' if each ad showed in both places at least once.
                Assert.Equal({"label 乙", "label 甲", "status 乙", "status 甲"}, shown.OrderBy(Function(x) x).ToArray())
                ' The click must not let an exception escape, even though opening the link fails.
                f.ToolStripStatusLabel5.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub AdClickCountsOncePerLinkPerDayUpToTen()
        Dim s As BestReader.My.MySettings = BestReader.My.Settings
        Dim oldClicks As String = s.ADClick
        Try
            ' The click record is emptied so that clicks from earlier today cannot suppress the
            ' first count. The old value returns in Finally.
            s.ADClick = ""
            BestReaderTests.WithMainForm(
                Sub(f)
                    Dim ad As BestReader.ADText = StartPage(f).BookSearch1.AdText1
                    ad.Tag = "ad-0"
                    ' Two clicks on the same Tag on one day count once. The record holds Tag,
                    ' yyyyMMdd date and "|", e.g. "ad-0" plus today's date and "|".
                    Run(ad, "LinkLabel_Click", ad, EventArgs.Empty)
                    Run(ad, "LinkLabel_Click", ad, EventArgs.Empty)
                    Assert.Equal("+1", f.ToolStripStatusLabel6.Text)
                    Assert.Equal("ad-0" & Format(Now, "yyyyMMdd") & "|", s.ADClick)
                    ' Eleven new Tags bring the clicks to 1 + 11 = 12, yet the counter stops at
                    ' 10: its Tag reads "10" and its text "+10".
                    For i As Integer = 1 To 11
                        ad.Tag = "ad-" & i
                        Run(ad, "LinkLabel_Click", ad, EventArgs.Empty)
                    Next
                    Assert.Equal("10", f.ToolStripStatusLabel6.Tag.ToString)
                    Assert.Equal("+10", f.ToolStripStatusLabel6.Text)
                End Sub)
        Finally
            s.ADClick = oldClicks
        End Try
    End Sub

    <Fact>
    Public Sub QuipShowsTheLatestBookNewsFromTheLocalDatabase()
        BestReaderTests.WithMainForm(
            Sub(f)
                Dim sp As String() = BestReader.modBas.sysParams
                ' Rows are given as "column〓value" pairs. Both books are on the shelf, and the one
                ' with the later B_UPDATE_DATE (2021-06-01 against 2020-01-01) decides the quip:
                ' its name, a space, then its newest chapter.
                DBBase.AppDB.AddNew(sp, "TBOOK", "B_ID", {"B_NAME〓旧书", "B_NEW_CHAP〓第一章", "B_UPDATE_DATE〓2020-01-01 00:00:00", "B_STATUS〓1"})
                DBBase.AppDB.AddNew(sp, "TBOOK", "B_ID", {"B_NAME〓新书", "B_NEW_CHAP〓第九章", "B_UPDATE_DATE〓2021-06-01 00:00:00", "B_STATUS〓1"})
                f.getQuip(Nothing)
                Assert.True(BestReaderTests.WaitFor(Function() f.ToolStripStatusLabel.Text = "新书 第九章"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ManualUpdateShowsBothVersionsDownloadsThePackageHidesToTrayAndCancels()
        ' A 20000-byte package, so the saved file can be compared byte for byte with what was
        ' served.
        Dim package As Byte() = System.Text.Encoding.ASCII.GetBytes(New String("z"c, 20000))
        Dim saveTo As String = Path.Combine(Path.GetTempPath(), "upd-" & Guid.NewGuid().ToString("N") & ".zip")
        Using sites As New WebSites()
            ' The package sits at the URL built from the version 2.5 set below, under the vip
            ' folder.
            sites.AddBytes("http://updates.example/vip/2.5.txt", package)
            Try
                BestReaderTests.WithMainForm(
                    Sub(f)
                        ' G_Version is the newest version known to the program. The update form's
                        ' text names it next to the version shown in the status bar.
                        BestReader.modBas.G_Version = "2.5"
                        Dim u As New BestReader.frmUpdate
                        u.Show()
                        Assert.Equal("软件最新版本是 V2.5 ,你现在使用的版本是 " & f.ToolStripStatusLabel3.Text & " ,如果需要手动升级请点击开始下载！", u.Label5.Text)
                        ' The timer finds the save dialog by its type name, types the temp path
                        ' into the combo box holding the .zip name, and clicks Save. It stops
                        ' itself first, so a second tick cannot answer again.
                        Dim answer As New Timer With {.Interval = 100}
                        AddHandler answer.Tick, Sub()
                                                    For Each d As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "DialogForm").ToArray()
                                                        answer.Stop()
                                                        d.Controls.OfType(Of ComboBox).First(Function(c) c.Text.EndsWith(".zip")).Text = saveTo
                                                        d.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                                                    Next
                                                End Sub
                        answer.Start()
                        ' The first click on this button starts the download, which the test then
                        ' waits on until the status reads 下载完成!.
                        CType(Field(u, "_btnPause"), Button).PerformClick()
                        Assert.True(BestReaderTests.WaitFor(Function() CType(Field(u, "_lblStatusMessage"), Label).Text = "下载完成!"))
                        Assert.Equal(package, File.ReadAllBytes(saveTo))
                        ' Closing only hides the form to the tray: it stays undisposed. A double
                        ' click on the tray icon shows it again, and only Abort disposes it.
                        u.Close()
                        Assert.False(u.Visible)
                        Assert.False(u.IsDisposed)
                        Run(u, "NotifyIcon1_MouseDoubleClick", Nothing, Nothing)
                        Assert.True(u.Visible)
                        CType(Field(u, "_btnAbort"), Button).PerformClick()
                        Assert.True(u.IsDisposed)
                    End Sub)
            Finally
                ' G_Version is shared module state, so it is cleared for the next test, and the
                ' downloaded file is removed.
                BestReader.modBas.G_Version = ""
                File.Delete(saveTo)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NewerVersionWritesTheDownloadLineAndStartsAutoUpdate()
        Dim app As String = Path.Combine(Path.GetTempPath(), "app-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(app)
        ' AutoUpdate.exe here is a script that only records that it was started.
        File.WriteAllText(Path.Combine(app, "AutoUpdate.exe"), "#!/bin/sh" & vbLf & "echo started > """ & Path.Combine(app, "started.txt") & """" & vbLf)
        ' The executable bit lets Process.Start run the script directly, by its "#!/bin/sh" line.
        Process.Start("chmod", "+x """ & Path.Combine(app, "AutoUpdate.exe") & """").WaitForExit()
        Try
            BestReaderTests.WithMainForm(
                Sub(f)
                    ' Index 3 of sysParams is the program folder, so the update log and the
                    ' AutoUpdate.exe it starts are both looked for in the temp folder.
                    BestReader.modBas.sysParams(3) = app
                    ' With 0.1 as the newest version nothing is newer than the running one: no log
                    ' is written. With 99.1 the log holds the "|"-separated line for that
                    ' version's package, and the script is started.
                    BestReader.modBas.G_Version = "0.1"
                    f.autoUpdate()
                    Assert.False(File.Exists(Path.Combine(app, "updatelog.txt")))
                    BestReader.modBas.G_Version = "99.1"
                    f.autoUpdate()
                    Assert.Equal("0|http://updates.example/vip/99.1.txt|最爱小说阅读器升级包V99.1|BestReader.exe|BestReader", File.ReadAllText(Path.Combine(app, "updatelog.txt")))
                    Assert.True(BestReaderTests.WaitFor(Function() File.Exists(Path.Combine(app, "started.txt"))))
                End Sub)
        Finally
            BestReader.modBas.G_Version = ""
            Directory.Delete(app, True)
        End Try
    End Sub

    <Fact>
    Public Sub BossKeySavedAsCtrlTInConfigIniIsReadBackAndRegistered()
        ' config.ini lives beside the test assembly and is deleted before and after, so defaults
        ' are written fresh and none are left behind.
        Dim ini As String = AppDomain.CurrentDomain.BaseDirectory & "config.ini"
        Try
            BestReaderTests.WithMainForm(
                Sub(f)
                    ' As at the program's start, with the exe's folder the test's own.
                    File.Delete(ini)
                    BestReader.GlobalVar.Startup_path = AppDomain.CurrentDomain.BaseDirectory
                    ' Builds the default config, as the program's start would: Ctrl with G, as the
                    ' first dialog then shows.
                    BestReader.IOA.load_default_if_needed()
                    Dim k As New BestReader.frmKeyConfig
                    k.Show()
                    Assert.True(k.Ctrl_chk.Checked)
                    Assert.Equal("G", k.hotVkey_lst.Text)
                    ' Ctrl alone with T is saved as modifier 2 (the Win32 control flag) and key 84
                    ' (the virtual-key code of T, equal to its ASCII code). The same pair is set
                    ' in GlobalVar for registration.
                    k.Alt_chk.Checked = False : k.Shift_chk.Checked = False : k.Ctrl_chk.Checked = True
                    k.hotVkey_lst.SelectedItem = "T"
                    k.Save_btn.PerformClick()
                    Assert.Contains("hotfsModifiers = 2", File.ReadAllText(ini))
                    Assert.Contains("hotVkey = 84", File.ReadAllText(ini))
                    Assert.Equal(84, BestReader.GlobalVar.hotVkey_reg)
                    Assert.Equal(2, BestReader.GlobalVar.hotfsModifiers_reg)
                    ' A new dialog reads the file back, which proves the saved values rather than
                    ' the first dialog's state.
                    Dim again As New BestReader.frmKeyConfig
                    again.Show()
                    Assert.Equal("T", again.hotVkey_lst.Text)
                    Assert.True(again.Ctrl_chk.Checked)
                    Assert.False(again.Alt_chk.Checked)
                    again.Close()
                End Sub)
        Finally
            File.Delete(ini)
        End Try
    End Sub
End Class
