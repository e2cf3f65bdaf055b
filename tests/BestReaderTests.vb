Imports System.IO
Imports System.Threading
Imports DBBase
Imports WeifenLuo.WinFormsUI
Imports Xunit

' BestReader (004): the program's start (main form, panels, local database through modBas.sysParams)
' and the main form's rules its screens rest on. Each test runs the form on a thread of its own,
' with a temporary database built by the form's own start. Mono's WinForms sends every
' BackgroundWorker completion to the first UI thread of the process, so the form's thread takes
' them through a context of its own, run while the test waits.
Public Class BestReaderTests

    ''' <summary>
    ''' Post only queues the callback, so nothing runs until WaitFor drains Pending on the form's
    ''' thread. BackgroundWorker completions therefore run there, in the order they were posted;
    ''' Send keeps the base behaviour and runs at once on the calling thread.
    ''' </summary>
    Private Class QueueContext
        Inherits SynchronizationContext
        Public ReadOnly Pending As New System.Collections.Concurrent.ConcurrentQueue(Of Action)
        Public Overrides Sub Post(ByVal d As SendOrPostCallback, ByVal state As Object)
            Pending.Enqueue(Sub() d(state))
        End Sub
    End Class

    ''' <summary>
    ''' Checks the condition first, so an already true condition returns at once. Otherwise each
    ''' round runs every queued post, pumps messages and sleeps 20 ms, and returns False once the
    ''' deadline passes. It must run on the thread that installed a QueueContext: on another thread
    ''' the cast or Pending fails.
    ''' </summary>
    Friend Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Dim context As QueueContext = CType(SynchronizationContext.Current, QueueContext)
        Do Until condition()
            If Now > deadline Then Return False
            Dim work As Action = Nothing
            Do While context.Pending.TryDequeue(work)
                work()
            Loop
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    ' Starts the main form on its own thread against a new database file, then runs body there.
    Friend Shared Sub WithMainForm(ByVal body As Action(Of BestReader.frmMain))
        ' Assertions fail on the form's thread, where xUnit cannot see them. The exception is
        ' kept, and after Join it is rethrown on the test's thread with its full text.
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                ' AutoInstall is a shared switch. Turned off before any control
                                ' exists, it keeps WinForms from replacing QueueContext when the
                                ' form is created; Finally turns it back on for other threads.
                                WindowsFormsSynchronizationContext.AutoInstall = False
                                SynchronizationContext.SetSynchronizationContext(New QueueContext)
                                Try
                                    Dim dir As String = Path.Combine(Path.GetTempPath(), "br-" & Guid.NewGuid().ToString("N"))
                                    Directory.CreateDirectory(dir)
                                    ' Index 2 is the Jet OLE DB connection string to a database
                                    ' file in a fresh folder of this run, which the form's start
                                    ' builds. Index 3 is the test's base folder without a trailing
                                    ' separator.
                                    BestReader.modBas.sysParams = {"S0001", "tester", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(dir, "BestReader.db"), AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c), "GB", "HS0002", "0", ""}
                                    Dim f As New BestReader.frmMain
                                    f.Show()
                                    ' The body starts only after both shelf lists have finished
                                    ' their first load.
                                    Assert.True(WaitFor(Function() f.MyCollect1.mDS IsNot Nothing AndAlso f.MyCollect2.mDS IsNot Nothing), "first load of the lists")
                                    body(f)
                                    f.Close()
                                    f.Dispose()
                                    Directory.Delete(dir, True)
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    WindowsFormsSynchronizationContext.AutoInstall = True
                                End Try
                            End Sub)
        ' WinForms controls and dialogs need a single-threaded apartment.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ' Waits two minutes for the whole body, above the tests' own 40-second waits.
        Assert.True(t.Join(120000), "form thread timed out")
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    ''' <summary>
    ''' A bare document tab whose Tag and Text are both the key, so a lookup by either finds it.
    ''' </summary>
    Private Shared Function Doc(ByVal tag As String) As DockContent
        Dim c As New DockContent
        c.Tag = tag
        c.Text = tag
        Return c
    End Function

    <Fact>
    Public Sub StartBuildsTheDatabaseAndShowsThePanelsWithTheShelf()
        WithMainForm(Sub(f)
                         Assert.Same(f, BestReader.modBas.G_Main)
                         Assert.Same(f.SolutionExplorer, BestReader.modBas.G_Music)
                         Dim shown As DockContent() = f.DockPanel.Contents
                         Assert.Contains(f.PropertiesWindow, shown)
                         Assert.Contains(f.SolutionExplorer, shown)
                         Assert.Contains(f.MyCollect1.Parent, shown)
                         Assert.Contains(f.MyCollect2.Parent, shown)
                         Assert.Contains(shown, Function(c) TypeOf c Is BestReader.frmStartNew)
                         ' A book on the shelf (B_STATUS 1) shows in MyCollect1 only.
                         Dim sp As String() = BestReader.modBas.sysParams
                         AppDB.AddNew(sp, "TBOOK", "B_ID", {"B_NAME〓三国演义", "B_TYPE〓历史", "B_LINK〓http://book.example/1/", "B_STATUS〓1", "B_FLAG〓0", "B_DOWITH〓", "B_REMARK〓", "B_CREATE_DATE〓2020-01-02 03:04:05"})
                         f.MyCollect1.startRunBGSearch()
                         ' mDS is cleared so the wait can tell when this reload has finished: it
                         ' is set again only once the search completes.
                         f.MyCollect2.mDS = Nothing
                         f.MyCollect2.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 1 AndAlso f.MyCollect2.mDS IsNot Nothing))
                         Assert.Equal("三国演义", f.MyCollect1.DVList.Rows(0).Cells(1).Value)
                         ' The book has B_STATUS 1, so the second list loads with no rows.
                         Assert.Equal(0, f.MyCollect2.mDS.Tables(0).Rows.Count)
                         ' The type menu of the shelf is rebuilt from the books.
                         Assert.Contains(f.ContextMenuStrip1.Items.Cast(Of ToolStripItem), Function(i) i.Text = "历史")
                     End Sub)
    End Sub

    ' The type menu keeps a type whose last book was deleted; choosing it shows an empty list.
    <Fact>
    Public Sub ShelfTypeWithItsOnlyBookDeletedShowsAnEmptyList()
        WithMainForm(Sub(f)
                         Dim sp As String() = BestReader.modBas.sysParams
                         ' Two books of different types. 三国 has the later B_CREATE_DATE and comes
                         ' first in the list, so row 0 is the one selected and deleted.
                         AppDB.AddNew(sp, "TBOOK", "B_ID", {"B_NAME〓三国", "B_TYPE〓电子书", "B_STATUS〓1", "B_FLAG〓0", "B_CREATE_DATE〓2020-01-02 03:04:05"})
                         AppDB.AddNew(sp, "TBOOK", "B_ID", {"B_NAME〓水浒传", "B_TYPE〓古典", "B_STATUS〓1", "B_FLAG〓0", "B_CREATE_DATE〓2020-01-01 03:04:05"})
                         f.MyCollect1.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 2))
                         f.MyCollect1.DVList.CurrentCell = f.MyCollect1.DVList.Rows(0).Cells(1)
                         ' The confirm box titled 系统提示 is answered Yes by setting its
                         ' DialogResult, which also ends its modal loop.
                         Dim yes As New System.Windows.Forms.Timer With {.Interval = 100}
                         AddHandler yes.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(b) b.Text = "系统提示").ToList().ForEach(Sub(b) b.DialogResult = DialogResult.Yes)
                         yes.Start()
                         f.MyCollect1.DeleteToolStripMenuItem.PerformClick()
                         yes.Dispose()
                         Assert.True(WaitFor(Function() f.MyCollect1.mDS.Tables(0).Rows.Count = 1))
                         Dim ebooks As ToolStripItem = f.ContextMenuStrip1.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "电子书")
                         ' OnItemClicked is called by reflection to raise ItemClicked as a real
                         ' click would. The 电子书 entry is still in the menu after its only book is
                         ' gone, and choosing it empties the list.
                         GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.ContextMenuStrip1, {New ToolStripItemClickedEventArgs(ebooks)})
                         Assert.Equal(0, f.MyCollect1.DVList.RowCount)
                     End Sub)
    End Sub

    ' Only document tabs close on a double click: the side panels stay for 查看 › 下载列表.
    <Fact>
    Public Sub DoubleClickOnASidePanelTabLeavesItForTheViewMenu()
        WithMainForm(Sub(f)
                         For Each panel As Control In {f.PropertiesWindow, f.MyCollect1.Parent}
                             Dim tabs As TabControl = CType(panel.Parent.Parent, TabControl)
                             Dim r As Rectangle = tabs.GetTabRect(tabs.TabPages.IndexOf(CType(panel.Parent, TabPage)))
                             ' A left-button double click (clicks = 2) at 5 px inside the tab's
                             ' header. Neither panel may close, and both must still be docked
                             ' after the 下载列表 menu.
                             GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tabs, {New MouseEventArgs(MouseButtons.Left, 2, r.X + 5, r.Y + 5, 0)})
                         Next
                         f.DownloadToolStripMenuItem.PerformClick()
                         Assert.Contains(f.PropertiesWindow, f.DockPanel.Contents)
                         Assert.Contains(f.MyCollect1.Parent, f.DockPanel.Contents)
                     End Sub)
    End Sub

    <Fact>
    Public Sub ShowFormTureFindsAnOpenTabByItsKeyAndBringsItToTheFront()
        WithMainForm(Sub(f)
                         Dim a As DockContent = Doc("搜索：三国"), b As DockContent = Doc("money")
                         a.Show(f.DockPanel)
                         b.Show(f.DockPanel)
                         ' b was shown last, so it is active until the lookup.
                         Assert.Same(b, f.DockPanel.ActiveDocument)
                         Dim found As Form = Nothing
                         ' A key that matches returns True, hands the tab back through the ByRef
                         ' argument and activates it. An unknown key returns False, and Nothing is
                         ' passed where the tab is not wanted.
                         Assert.True(f.boo_ShowFormTure("搜索：三国", found))
                         Assert.Same(a, found)
                         Assert.Same(a, f.DockPanel.ActiveDocument)
                         Assert.False(f.boo_ShowFormTure("搜索：水浒", Nothing))
                     End Sub)
    End Sub

    <Fact>
    Public Sub CloseOtherAndCloseAllCloseOnlyDocumentTabs()
        WithMainForm(Sub(f)
                         Dim a As DockContent = Doc("a"), b As DockContent = Doc("b")
                         a.Show(f.DockPanel)
                         b.Show(f.DockPanel)
                         ' Keeps only the document keyed "a". CloseAllForm then empties Documents,
                         ' while the side panels stay in Contents.
                         f.CloseOtherForm("a")
                         Assert.DoesNotContain(b, f.DockPanel.Contents)
                         Assert.Contains(a, f.DockPanel.Contents)
                         f.CloseAllForm()
                         Assert.Empty(f.DockPanel.Documents)
                         Assert.Contains(f.PropertiesWindow, f.DockPanel.Contents)
                         Assert.Contains(f.MyCollect1.Parent, f.DockPanel.Contents)
                     End Sub)
    End Sub

    <Fact>
    Public Sub UpdateDowithKeepsTheListsReadingPositionOfThatBookOnly()
        WithMainForm(Sub(f)
                         Dim sp As String() = BestReader.modBas.sysParams
                         ' AddNew returns the inserted row, and its B_ID is used as the key. 红楼梦
                         ' is created later, so it is row 0.
                         Dim id As String = AppDB.AddNew(sp, "TBOOK", "B_ID", {"B_NAME〓红楼梦", "B_TYPE〓古典", "B_LINK〓http://book.example/2/", "B_STATUS〓1", "B_FLAG〓0", "B_DOWITH〓1|0", "B_REMARK〓", "B_CREATE_DATE〓2020-01-02 03:04:05"}).Tables(0).Rows(0)("B_ID").ToString
                         AppDB.AddNew(sp, "TBOOK", "B_ID", {"B_NAME〓水浒传", "B_TYPE〓古典", "B_LINK〓http://book.example/3/", "B_STATUS〓1", "B_FLAG〓0", "B_DOWITH〓2|0", "B_REMARK〓", "B_CREATE_DATE〓2020-01-01 03:04:05"})
                         f.MyCollect1.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 2))
                         ' Only the row with this B_ID changes: its grid cell 6 and its mDS row
                         ' get "12|3480", while 水浒传 keeps "2|0".
                         f.updateDowith(id, "12|3480")
                         Assert.Equal("12|3480", f.MyCollect1.DVList.Rows(0).Cells(6).Value)
                         Assert.Equal("2|0", f.MyCollect1.DVList.Rows(1).Cells(6).Value)
                         Assert.Equal("12|3480", f.MyCollect1.mDS.Tables(0).Select("B_ID='" & id & "'")(0)("B_DOWITH"))
                     End Sub)
    End Sub

    ' A first start (no user.config yet, in a folder of the test's own), a save as 阅读设置's 确定 makes,
    ' and the next start's read: the settings the save did not touch come back with their defaults.
    <Fact>
    Public Sub SettingsKeepTheirDefaultsAfterASaveAndARestart()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim dataHome As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        ' XDG_DATA_HOME is pointed at a new random folder, so the save and the reload use a config
        ' there rather than the user's.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", dir)
        Try
            ' A new MySettings instance is used, so the shared My.Settings object is not changed.
            Dim s As New BestReader.My.MySettings
            s.ReadShowTitle = False
            s.Save()
            ' Reload reads the saved file again. The one changed value comes back False, and each
            ' untouched setting keeps its default: 16, 宋体, 2 and Black.
            s.Reload()
            Assert.Equal("16", s.HRSize)
            Assert.Equal("宋体", s.HRFont)
            Assert.Equal("2", s.ImageModel)
            Assert.Equal(Color.Black, s.TextColor)
            Assert.False(s.ReadShowTitle)
        Finally
            ' The old value is put back, even when it was Nothing, which removes the variable
            ' again.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", dataHome)
            Directory.Delete(dir, True)
        End Try
    End Sub
End Class
