Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports DBBase
Imports Xunit

' BestReader's start-page lists, the TXT e-book search and the music screens, each from the
' program's start (main form on its own thread, temporary database) against pages the test makes
' in the shapes the screens' parsers read, served by the web stand-in (tests/WebSites.vb).
Public Class SiteListsTests

    ''' <summary>
    ''' Replaces the form thread's synchronization context. Post does not run anything: it only
    ''' queues the callback, and nothing in the queue runs until Run is called on the form thread.
    ''' Work that posts back through SynchronizationContext.Current therefore lands on that thread
    ''' only at points the test controls. Send is not overridden, so it keeps the base class's
    ''' behaviour.
    ''' </summary>
    Private Class QueueContext
        Inherits SynchronizationContext
        ''' <summary>
        ''' A concurrent queue, because Post can be called from background threads while Run
        ''' dequeues on the form thread.
        ''' </summary>
        Public ReadOnly Pending As New System.Collections.Concurrent.ConcurrentQueue(Of Action)
        Public Overrides Sub Post(ByVal d As SendOrPostCallback, ByVal state As Object)
            ' Wraps the callback and its state in one Action so the queue needs only a single item
            ' type.
            Pending.Enqueue(Sub() d(state))
        End Sub
        ''' <summary>
        ''' Runs every queued callback in order on the calling thread. The loop checks the queue
        ''' again after each item, so callbacks posted while Run is running are also run before it
        ''' returns. An exception from a callback stops the drain and leaves the rest queued for a
        ''' later Run or timer tick.
        ''' </summary>
        Public Sub Run()
            Dim work As Action = Nothing
            Do While Pending.TryDequeue(work)
                work()
            Loop
        End Sub
    End Class

    ''' <summary>
    ''' Polls a condition on the form thread. Each round drains the posted callbacks, lets Windows
    ''' messages run through DoEvents, then sleeps 20 ms. The condition is checked first, so if it
    ''' already holds the method returns True without pumping. It returns False once the deadline
    ''' has passed: with the default 20 seconds that is at most about a thousand rounds. It must run
    ''' only where the current context is a QueueContext; anywhere else the cast or the Run call
    ''' throws.
    ''' </summary>
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > deadline Then Return False
            ' Runs the callbacks that background work has posted since the last round, so results
            ' reach the form before the condition is checked again.
            CType(SynchronizationContext.Current, QueueContext).Run()
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    ' Starts the main form (and with it the start page's lists) on its own thread against a new
    ' database, with the pages already served; a timer drains the thread's queue inside dialogs.
    Private Shared Sub WithMainForm(ByVal sites As WebSites, ByVal body As Action(Of BestReader.frmMain))
        ' Exceptions thrown on the form thread, including failed asserts, would not reach the test
        ' runner. They are kept here and rethrown after Join.
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                ' Stops the first control created on this thread from installing a
                                ' WindowsFormsSynchronizationContext over the QueueContext set on
                                ' the next lines. The Finally block sets it back to True.
                                WindowsFormsSynchronizationContext.AutoInstall = False
                                Dim context As New QueueContext
                                SynchronizationContext.SetSynchronizationContext(context)
                                ' A Windows Forms timer ticks through the thread's message loop.
                                ' It therefore also drains the queue inside modal loops such as
                                ' ShowDialog, and during DoEvents, when WaitFor is not looping.
                                Dim pump As New System.Windows.Forms.Timer With {.Interval = 50}
                                AddHandler pump.Tick, Sub() context.Run()
                                pump.Start()
                                ' A new folder with a 32-hex-digit GUID name for each run, so
                                ' every test starts with a database file of its own.
                                Dim dir As String = Path.Combine(Path.GetTempPath(), "br-" & Guid.NewGuid().ToString("N"))
                                Try
                                    Directory.CreateDirectory(dir)
                                    ' The program reads its settings from this eight-item array.
                                    ' Item 2 is a Jet OLE DB connection string to a database file
                                    ' in the temporary folder. Item 3 is the base directory with
                                    ' any trailing slash or backslash removed.
                                    BestReader.modBas.sysParams = {"S0001", "tester", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(dir, "BestReader.db"), AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c), "GB", "HS0002", "0", ""}
                                    Dim f As New BestReader.frmMain
                                    f.Show()
                                    ' The start page fills its lists in the background;
                                    ' MyCollect1.mDS being set is the sign that the first load has
                                    ' finished and the body can begin.
                                    Assert.True(WaitFor(Function() f.MyCollect1.mDS IsNot Nothing), "first load of the lists")
                                    body(f)
                                    ' ToArray takes a snapshot first, because closing a tab
                                    ' changes the Documents collection while the loop walks it.
                                    For Each tab As Form In f.DockPanel.Documents.ToArray()
                                        tab.Close()
                                        tab.Dispose()
                                    Next
                                    f.Close()
                                    f.Dispose()
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    ' Runs whether or not the body failed. Any error while
                                    ' deleting the folder is swallowed, so cleanup cannot hide the
                                    ' real result.
                                    pump.Dispose()
                                    WindowsFormsSynchronizationContext.AutoInstall = True
                                    Try
                                        Directory.Delete(dir, True)
                                    Catch
                                    End Try
                                End Try
                            End Sub)
        ' Windows Forms and the ActiveX Flash player used in the slide-show tests need a
        ' single-threaded apartment.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ' Waits two minutes (120000 ms). On timeout the assert fails, but the form thread may
        ' still be running.
        Assert.True(t.Join(120000), "form thread timed out")
        If failure IsNot Nothing Then Throw New Exception(failure.ToString() & vbCrLf & sites.Log)
    End Sub

    Private Shared Function StartPage(ByVal f As BestReader.frmMain) As BestReader.frmStartNew
        ' First throws if the main form has not docked a start page.
        Return f.DockPanel.Contents.OfType(Of BestReader.frmStartNew)().First()
    End Function

    ' A click on a grid cell as the user makes it: the cell becomes current, then CellContentClick.
    Private Shared Sub Click(ByVal grid As DataGridView, ByVal row As Integer, ByVal col As Integer)
        ' Setting CurrentCell to a hidden column throws, so hidden columns are only clicked, never
        ' made current. The protected OnCellContentClick is then called through reflection, which
        ' raises CellContentClick with the given column and row.
        If grid.Columns(col).Visible Then grid.CurrentCell = grid.Rows(row).Cells(col)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(col, row)})
    End Sub

    ' "<i>v1<i>v2…<i>vN": after the opening tag, the n-th ">…<" run of the regex ">.*?<" is vn.
    Private Shared Function Runs(ByVal count As Integer, ByVal values As Dictionary(Of Integer, String)) As String
        ' Worked example: Runs(3, {2: "A"}) gives "<i>x1<i>A<i>x3". Every slot the test does not
        ' fill gets a distinct filler, so a parser that reads the wrong run returns a visibly
        ' wrong value.
        Dim sb As New Text.StringBuilder
        For n As Integer = 1 To count
            sb.Append("<i>").Append(If(values.ContainsKey(n), values(n), "x" & n))
        Next
        Return sb.ToString()
    End Function

    Private Shared Function Requested(ByVal sites As WebSites, ByVal status As String, ByVal url As String) As Boolean
        ' A plain substring test on the log line "status GET url". A URL that is a prefix of
        ' another logged URL also matches, for example a check on "…pn=2" would also be satisfied
        ' by "…pn=20".
        Return sites.Log.Contains(status & " GET " & url)
    End Function

    <Fact>
    Public Sub QiDianRankingShowsEachListUnderItsHeading()
        Using sites As New WebSites()
            ' One ranked book in the row shape the QiDian list reads: title in run 11, author in
            ' 30, clicks in 24, latest chapter in 6, category in 14, date in 33, out of 34 runs.
            Dim book = Function(title As String, author As String, cls As String) "<div class=""" & cls & """>" &
                Runs(34, New Dictionary(Of Integer, String) From {{11, title}, {30, author}, {24, "8888"}, {6, "第十章"}, {14, "历史"}, {33, "2009-07-07"}}) & "</div>        </div>"
            ' Only the first ranking (OrderId=1) is served. The next one gets a 404, which the
            ' test uses as the sign that the first list has been handled.
            sites.Add("http://www.qidian.com/Book/BookStore.aspx?ChannelId=-1&SubCategoryId=-1&PageIndex=1&OrderId=1&P=All",
                      "<html><body>" & vbCrLf & book("三国演义", "罗贯中", "sw1") & vbCrLf & book("水浒传", "施耐庵", "sw2") & vbCrLf & "</body></html>")
            WithMainForm(sites, Sub(f)
                                    Dim q As BestReader.QiDianNew = StartPage(f).QiDianNew1
                                    ' The chain moves on to the monthly list, which the site lacks, and stops there.
                                    Assert.True(WaitFor(Function() Requested(sites, "404", "http://www.qidian.com/Book/BookStore.aspx?ChannelId=-1&SubCategoryId=-1&PageIndex=1&OrderId=2&P=All")), sites.Log)
                                    ' Three rows: one heading row for the list, then the two
                                    ' books.
                                    Assert.True(WaitFor(Function() q.DVListTree.RowCount = 3))
                                    Assert.Equal("起点总点击榜 ( Top2 )", q.DVListTree.Rows(0).Cells(1).Value)
                                    ' Cell 6 of the heading row holds the number of books found
                                    ' under it.
                                    Assert.Equal(2, q.DVListTree.Rows(0).Cells(6).Value)
                                    ' Columns 1 to 5 of a book row, in order: numbered title,
                                    ' clicks, latest chapter, date, author. The category in run 14
                                    ' is not shown in any of them.
                                    Assert.Equal({"1  三国演义", "8888", "第十章", "2009-07-07", "罗贯中"}, Enumerable.Range(1, 5).Select(Function(c) CStr(q.DVListTree.Rows(1).Cells(c).Value)).ToArray())
                                    Assert.Equal("2  水浒传", q.DVListTree.Rows(2).Cells(1).Value)
                                    ' Book rows start collapsed under their heading. Clicking
                                    ' column 0 of the heading row shows them.
                                    Assert.False(q.DVListTree.Rows(1).Visible)
                                    Click(q.DVListTree, 0, 0)
                                    Assert.True(q.DVListTree.Rows(1).Visible AndAlso q.DVListTree.Rows(2).Visible)
                                    ' A book's title searches for it.
                                    Click(q.DVListTree, 2, 1)
                                    ' The test treats a True result as meaning that a tab titled
                                    ' with the searched book is open.
                                    Assert.True(f.boo_ShowFormTure("搜索：水浒传", Nothing))
                                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SinaRankingShowsTitlesFourToARow()
        Using sites As New WebSites()
            ' Five cover links numbered 0 to 4. The title is taken from the alt attribute, not
            ' from the link text.
            Dim links As String = String.Join(vbCrLf, {"三国演义", "水浒传", "西游记", "红楼梦", "聊斋志异"}.Select(Function(t, i) "<a href=""/book/" & i & ".html"" target=""_blank"" alt=""" & t & """><img src=""/c/" & i & ".jpg""></a>"))
            sites.Add("http://vip.book.sina.com.cn/book_lib.php?pub=1&s=list&order=rc&dpc=1", "<html><body>" & vbCrLf & links & vbCrLf & "</body></html>")
            WithMainForm(sites, Sub(f)
                                    Dim s As BestReader.Sina = StartPage(f).Sina1
                                    ' The second Sina list (lib=004003) is not served; its 404
                                    ' marks the first list as done.
                                    Assert.True(WaitFor(Function() Requested(sites, "404", "http://vip.book.sina.com.cn/book_lib.php?pub=1&lib=004003&s=list&order=rc&dpc=1")), sites.Log)
                                    ' One heading row, then four titles to a row: five titles need
                                    ' two rows, so three rows in all.
                                    Assert.True(WaitFor(Function() s.DVList.RowCount = 3))
                                    Dim cells = Function(r As Integer) Enumerable.Range(0, 4).Select(Function(c) CStr(s.DVList.Rows(r).Cells(c).Value)).ToArray()
                                    Assert.Equal({"新浪书库大全热门排行", "", "", ""}, cells(0))
                                    Assert.Equal({"1  三国演义", "2  水浒传", "3  西游记", "4  红楼梦"}, cells(1))
                                    ' The last row is padded with empty cells after the fifth
                                    ' title.
                                    Assert.Equal({"5  聊斋志异", "", "", ""}, cells(2))
                                    ' Row 1, column 2 is the third title. Its cell reads "3  西游记",
                                    ' but the search uses only the bare title.
                                    Click(s.DVList, 1, 2)
                                    Assert.True(f.boo_ShowFormTure("搜索：西游记", Nothing))
                                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SohuRankingStartsWithTheClickList()
        Using sites As New WebSites()
            ' A Sohu ranking row of 23 runs: title in 10, author in 19, clicks in 22, category in
            ' 5, latest chapter in 15.
            Dim row = Function(title As String) "<tr><td align=""center"" width=""75"">" &
                Runs(23, New Dictionary(Of Integer, String) From {{10, title}, {19, "作者" & title}, {22, "321"}, {5, "都市"}, {15, "第九章"}}) & "</td>" & vbTab & vbTab & "</tr>"
            ' The first served row, "表头", is not a book; the expected rows leave it out, so only
            ' two books are numbered.
            sites.Add("http://lz.book.sohu.com/lz_top.php?ptp=0&stp=0&page=1&pagesize=80&px=0&ctp=1",
                      "<table>" & vbCrLf & row("表头") & vbCrLf & row("明朝那些事") & vbCrLf & row("鬼吹灯") & vbCrLf & "</table>")
            WithMainForm(sites, Sub(f)
                                    Dim s As BestReader.Sohu = StartPage(f).Sohu1
                                    Assert.True(WaitFor(Function() Requested(sites, "404", "http://lz.book.sohu.com/lz_top.php?ptp=0&stp=0&page=1&pagesize=80&px=0&ctp=2")), sites.Log)
                                    Assert.True(WaitFor(Function() s.DVList.RowCount = 3))
                                    ' The heading text carries "Top80", the same as the pagesize
                                    ' in the requested URL.
                                    Assert.Equal("搜狐按点击量 ( Top80 )", s.DVList.Rows(0).Cells(1).Value)
                                    Assert.Equal(2, s.DVList.Rows(0).Cells(6).Value)
                                    ' Sohu's column order differs from QiDian's: title, clicks,
                                    ' latest chapter, category, author.
                                    Assert.Equal({"1  明朝那些事", "321", "第九章", "都市", "作者明朝那些事"}, Enumerable.Range(1, 5).Select(Function(c) CStr(s.DVList.Rows(1).Cells(c).Value)).ToArray())
                                    Assert.Equal("2  鬼吹灯", s.DVList.Rows(2).Cells(1).Value)
                                    ' The heading row is clicked first, then the second book's
                                    ' title, which opens that book's search.
                                    Click(s.DVList, 0, 1)
                                    Click(s.DVList, 2, 1)
                                    Assert.True(f.boo_ShowFormTure("搜索：鬼吹灯", Nothing))
                                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub BaiduTiebaRankingNumbersTheBars()
        Using sites As New WebSites()
            ' Nine bar links. The first one, "网络小说", is expected to be left out, which leaves
            ' eight bars to number.
            Dim bars As String = String.Join(vbCrLf, {"网络小说", "斗破苍穹", "凡人修仙传", "盘龙", "星辰变", "诛仙", "恶魔法则", "神墓", "佣兵天下"}.Select(Function(t) "<tr><td><a href=""/f?kw=" & t & """ target=_blank>" & t & "</a></td></tr>"))
            sites.Add("http://tieba.baidu.com/f?ct=536870912&sn=%CE%C4%D1%A7%D2%D5%CA%F5&bs=%CD%F8%C2%E7%D0%A1%CB%B5&rn=200&cm=1101&tn=simpleCategory&pn=0", "<table>" & vbCrLf & bars & vbCrLf & "</table>")
            WithMainForm(sites, Sub(f)
                                    Dim b As BestReader.BaiduBook = StartPage(f).BaiduBook1
                                    ' The page with pn=2 is not served; its 404 marks the end of
                                    ' the bar list.
                                    Assert.True(WaitFor(Function() Requested(sites, "404", "http://tieba.baidu.com/f?ct=536870912&sn=%CE%C4%D1%A7%D2%D5%CA%F5&bs=%CD%F8%C2%E7%D0%A1%CB%B5&rn=200&cm=1101&tn=simpleCategory&pn=2")), sites.Log)
                                    ' Eight bars at four to a row make two rows; the failure
                                    ' message reports the count actually reached.
                                    Assert.True(WaitFor(Function() b.DVList.RowCount = 2), "rows " & b.DVList.RowCount)
                                    ' Unlike the other lists, the count appears in the column
                                    ' header, not in a heading row.
                                    Assert.Equal("百度贴吧排名 ( 2 )", b.DVList.Columns(0).HeaderText)
                                    Assert.Equal({"5  诛仙", "6  恶魔法则", "7  神墓", "8  佣兵天下"}, Enumerable.Range(0, 4).Select(Function(c) CStr(b.DVList.Rows(1).Cells(c).Value)).ToArray())
                                    ' Row 0, column 1 is bar 2, "凡人修仙传"; bar 1 is "斗破苍穹".
                                    Click(b.DVList, 0, 1)
                                    Assert.True(f.boo_ShowFormTure("搜索：凡人修仙传", Nothing), "search tab")
                                End Sub)
        End Using
    End Sub

    ' The slide show's folder, AppDomain.CurrentDomain.BaseDirectory & "swf\" as frmSwf builds it
    ' (the test runner's base folder has no trailing separator), with the player file and the mode
    ' templates that ship in swf\ beside the program.
    Private Shared Function SlideShowFolder() As String
        ' With the base directory lacking a trailing separator, this path is a sibling folder
        ' whose name ends in "swf", not the swf folder under the program.
        Dim swf As String = AppDomain.CurrentDomain.BaseDirectory & "swf\"
        Directory.CreateDirectory(swf)
        For Each name As String In {"monoslideshow.swf", "1.xml", "2.xml"}
            ' The files are copied only when missing, so repeated runs reuse the folder; they come
            ' from the real swf folder beside the program.
            If Not File.Exists(swf & name) Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "swf", name), swf & name)
        Next
        Return swf
    End Function

    <Fact>
    Public Sub TianyaRankingOpensABoardAndAThreadWithTheAuthorsPosts()
        SlideShowFolder()
        Using sites As New WebSites()
            Dim board As String = "http://www.tianya.cn/publicforum/articleslist/0/culture.shtml"
            Dim thread As String = "http://www.tianya.cn/publicforum/content/culture/1/302366.shtml"
            ' The rank page is served as UTF-8. Its third list holds a single row: position, board
            ' link, and today's post count.
            sites.Add("http://main.tianya.cn/bbs/rank/1.shtml", "<ul><li>导航</li></ul><ul><li>排行</li></ul>" & vbCrLf &
                      "<ul><li>1</li><li><a href=""" & board & """>煮酒论史</a></li><li>今日 120 帖</li></ul>", "utf-8")
            ' One thread row in a board's list: title link, thread author, 120, 5, and a date.
            Dim threadRow = Function(title As String, link As String) "<table width=640 border=0 cellspacing=0><tr><td>L</td><td><a href='" & link & "'>" & title & "</a></td><td>楼主甲</td><td>120</td><td>5</td><td>2009-7-7</td></table>"
            ' The board's first page has a "上一页" link back to itself and a "下一页" link to page 1.
            ' The second page has no "下一页", so following the links ends there.
            sites.Add(board, threadRow("说三国", thread) & vbCrLf &
                      "<a href=http://www.tianya.cn/publicforum/articleslist/0/culture.shtml>上一页</a> <a href=http://www.tianya.cn/publicforum/articleslist/1/culture.shtml>下一页</a>")
            sites.Add("http://www.tianya.cn/publicforum/articleslist/1/culture.shtml", threadRow("说水浒", "http://www.tianya.cn/publicforum/content/culture/1/302367.shtml"))
            ' A post: the author's name in a link, the reply time, then the text in a div.
            Dim post = Function(who As String, time As String, text As String) "<table><tr><td><font>作者：</font><a href=""/browse/" & who & """>" & who & "</a> 回复日期：2009-7-7 " & time & "</td></tr></table><div>" & text & "</div>"
            ' The thread's author is given in chrAuthorName; posts by that name are the ones shown
            ' in red and copied into the text.
            Dim head As String = "<html><head><TITLE>说三国</TITLE><script>var chrAuthorName = ""楼主甲"";</script></head><body>" & vbCrLf
            ' The first page of the thread links to a "_2" page, so the content view must fetch
            ' both pages.
            sites.Add(thread, head & "<table><tr><td>分页链接：<a href=""/publicforum/content/culture/1/302366.shtml"">1</a> <a href=""/publicforum/content/culture/1/302366_2.shtml"">下一页</a></td></tr></TABLE>" & vbCrLf &
                      post("楼主甲", "19:35:47", "话说天下大势<img src=""http://laiba.tianya.cn/laiba/images/1.jpg"">") & vbCrLf & post("路人乙", "20:01:02", "顶") & vbCrLf & "<div>网页搜索 站内搜索</div></body></html>")
            sites.Add("http://www.tianya.cn/publicforum/content/culture/1/302366_2.shtml", head & post("楼主甲", "21:00:00", "分久必合") & vbCrLf & "<div>网页搜索</div></body></html>")
            ' The picture is served as three raw bytes; only the request for it is checked, not
            ' its content.
            sites.AddBytes("http://laiba.tianya.cn/laiba/images/1.jpg", {1, 2, 3})
            WithMainForm(sites, Sub(f)
                                    Dim list As BestReader.TianyaList = StartPage(f).TianyaList1
                                    ' rank/2.shtml is not served; its 404 marks the end of the
                                    ' rank list.
                                    Assert.True(WaitFor(Function() Requested(sites, "404", "http://main.tianya.cn/bbs/rank/2.shtml")), sites.Log)
                                    Assert.Equal(1, list.DVList.RowCount)
                                    Assert.Equal({"1", "煮酒论史", "今日 120 帖", board}, Enumerable.Range(0, 4).Select(Function(c) CStr(list.DVList.Rows(0).Cells(c).Value)).ToArray())
                                    Click(list.DVList, 0, 1)
                                    ' Single also checks that exactly one board tab was opened.
                                    Dim boardTab As BestReader.frmTianYa = f.DockPanel.Contents.OfType(Of BestReader.frmTianYa)().Single()
                                    Dim chap As BestReader.TianYaChap = boardTab.TianYaChap1
                                    ' The board's thread list follows "下一页" to its second page.
                                    Assert.True(WaitFor(Function() chap.DVList.RowCount = 2), sites.Log)
                                    ' Columns 1 to 6 of a thread row: title, author, the two
                                    ' numbers, the date, and the thread link.
                                    Assert.Equal({"说三国", "楼主甲", "120", "5", "2009-7-7", thread}, Enumerable.Range(1, 6).Select(Function(c) CStr(chap.DVList.Rows(0).Cells(c).Value)).ToArray())
                                    Assert.Equal("说水浒", chap.DVList.Rows(1).Cells(1).Value)
                                    Click(chap.DVList, 0, 1)
                                    Dim content As BestReader.frmTianYaContent = f.DockPanel.Contents.OfType(Of BestReader.frmTianYaContent)().Single()
                                    ' Both pages of the thread: three posts, the author's two in red and in the text.
                                    Assert.True(WaitFor(Function() content.DVList.RowCount = 3 AndAlso Not content.ProgressBar1.Visible), sites.Log)
                                    Assert.Equal({"话说天下大势", "顶", "分久必合"}, Enumerable.Range(0, 3).Select(Function(r) CStr(content.DVList.Rows(r).Cells(1).Value).Trim()).ToArray())
                                    Assert.Equal(Color.Red, content.DVList.Rows(0).Cells(1).Style.ForeColor)
                                    ' Row 1 is the reply by the other user; its cell 8 holds "0".
                                    Assert.Equal("0", content.DVList.Rows(1).Cells(8).Value)
                                    Assert.Contains("话说天下大势", content.texteditorDetail.Text)
                                    Assert.Contains("分久必合", content.texteditorDetail.Text)
                                    ' The other user's reply "顶" stays in the grid but is not
                                    ' copied into the text.
                                    Assert.DoesNotContain("顶", content.texteditorDetail.Text)
                                    ' The post's picture goes to a slide show, whose downloader fetches it.
                                    Dim show As BestReader.frmSwf = f.DockPanel.Contents.OfType(Of BestReader.frmSwf)().Single()
                                    ' The picture list is URLs, each followed by "|"; here one
                                    ' picture, found in the author's post.
                                    Assert.Equal("http://laiba.tianya.cn/laiba/images/1.jpg|", show.mImage)
                                    Assert.True(WaitFor(Function() Requested(sites, "200", "http://laiba.tianya.cn/laiba/images/1.jpg")), sites.Log)
                                End Sub)
        End Using
        ' The slide-show folder is shared by the tests, so value.xml is deleted once the test
        ' ends.
        File.Delete(SlideShowFolder() & "value.xml")
    End Sub

    <Fact>
    Public Sub DaqiGalleryCollectsItsPicturesAndDownloadsThem()
        ' The gallery folder is named after the page id, 70123, inside the slide-show folder.
        Dim gallery As String = SlideShowFolder() & "70123\"
        Using sites As New WebSites()
            ' One gallery in the list: the link to its page, a cover image, and its title in a
            ' span.
            sites.Add("http://pic.daqi.com/editor/piclist/pic_pic/6837/1.html", "<ul>" & vbCrLf &
                      "<li><div><a href=""http://ent.daqi.com/editor/huandeng/ent_huandeng/70123.html"" target=""_blank""><img src=""http://img.daqi.com/s/70123.jpg""></a></div><span>海边写真</span></a></p></li>" & vbCrLf & "</ul>")
            For n As Integer = 1 To 2
                ' Picture pages 1 and 2 each hold one image and a "下一张" link to the next page;
                ' page 3 has none, so the collection stops there.
                sites.Add("http://ent.daqi.com/editor/huandeng/ent_huandeng/70123/" & n & ".html", "<div><img src=""http://img.daqi.com/pic/a" & n & ".jpg"" border=""0""></div><div><a href=""" & n + 1 & ".html"">下一张</a></div>")
                ' Each image's first byte is its page number, so the saved files can be told
                ' apart.
                sites.AddBytes("http://img.daqi.com/pic/a" & n & ".jpg", {CByte(n), 9, 9})
            Next
            sites.Add("http://ent.daqi.com/editor/huandeng/ent_huandeng/70123/3.html", "<div>没有了</div>")
            WithMainForm(sites, Sub(f)
                                    Dim d As BestReader.DaQiImage = StartPage(f).DaQiImage1
                                    ' Page 2 of the list is not served; its 404 marks the list as
                                    ' loaded.
                                    Assert.True(WaitFor(Function() Requested(sites, "404", "http://pic.daqi.com/editor/piclist/pic_pic/6837/2.html")), sites.Log)
                                    Assert.Equal(1, d.DVList.RowCount)
                                    ' The third cell, "图说世界", is not on the served page.
                                    Assert.Equal({"海边写真", "http://ent.daqi.com/editor/huandeng/ent_huandeng/70123.html", "图说世界"}, Enumerable.Range(0, 3).Select(Function(c) CStr(d.DVList.Rows(0).Cells(c).Value)).ToArray())
                                    Click(d.DVList, 0, 0)
                                    Dim show As BestReader.frmSwf = f.DockPanel.Contents.OfType(Of BestReader.frmSwf)().Single()
                                    ' The page id is taken from the file name of the gallery link.
                                    Assert.Equal("70123", show.mDaQiPageID)
                                    ' The request for page 3 shows the "下一张" chain was followed to
                                    ' its end; a2.jpg shows both downloads ran.
                                    Assert.True(WaitFor(Function() File.Exists(gallery & "images\a2.jpg") AndAlso Requested(sites, "200", "http://ent.daqi.com/editor/huandeng/ent_huandeng/70123/3.html")), sites.Log)
                                    Assert.Equal("http://img.daqi.com/pic/a1.jpg|http://img.daqi.com/pic/a2.jpg|", show.mImage)
                                    ' Bytes {1, 9, 9} show a1.jpg holds the first page's image.
                                    Assert.Equal({1, 9, 9}, File.ReadAllBytes(gallery & "images\a1.jpg").Select(Function(b) CInt(b)).ToArray())
                                    Assert.True(File.Exists(gallery & "monoslideshow.swf"))
                                    ' Each mode (白底, 黑底) fills its template into the gallery's monoslideshow.xml and gives the player its movie.
                                    For Each mode As ToolStripItem In {show.ToolStripMenuItem2, show.ToolStripMenuItem3}
                                        ' The old file is deleted first, so the Contains check
                                        ' proves that this click wrote a new one.
                                        File.Delete(gallery & "monoslideshow.xml")
                                        mode.PerformClick()
                                        Assert.Contains("<img src=""a2.jpg""", File.ReadAllText(gallery & "monoslideshow.xml"))
                                        Assert.Equal(gallery & "monoslideshow.swf", show.Panel1.Controls.OfType(Of AxShockwaveFlashObjects.AxShockwaveFlash)().Single().Movie)
                                    Next
                                End Sub)
        End Using
        ' The gallery is removed from the shared slide-show folder after the test.
        Directory.Delete(gallery, True)
    End Sub

    <Fact>
    Public Sub TxtSearchResolvesTheLinksAndDownloadsTheChosenBook()
        ' The downloader is expected to save the book in Download under the base directory, named
        ' after its title.
        Dim saved As String = AppDomain.CurrentDomain.BaseDirectory & "Download\三国演义.txt"
        Using sites As New WebSites()
            ' A search-result row: title link, size, format, date, and a count link whose text is
            ' ten times the id.
            Dim row = Function(id As Integer, title As String) "<tr><td><a href=""http://book.gougou.com/link?id=" & id & """ target=""_blank"">" & title & "</a></td><td>1.2m</td><td>txt</td><td>2009-07-07</td><td><a href=""/c?id=" & id & """>" & id * 10 & "条</a></td></tr>"
            ' The query is encoded with the program's own getURLEncode, so the served URL matches
            ' the one the screen builds.
            sites.Add("http://book.gougou.com/search?search=" & BestReader.modFunction.getURLEncode("三国") & "&restype=3&id=2", "<table>" & vbCrLf & row(1, "三国演义") & vbCrLf & row(2, "三国志") & vbCrLf & "</table>")
            ' Link 1 resolves through a furlArr script array to the actual file. Link 2's page has
            ' none, so its row gets no Tag.
            sites.Add("http://book.gougou.com/link?id=1", "<script>var furlArr=[""http://down.example.com/txt/sanguo.txt""];</script>")
            sites.Add("http://book.gougou.com/link?id=2", "<p>文件已失效</p>")
            sites.Add("http://down.example.com/txt/sanguo.txt", "滚滚长江东逝水")
            WithMainForm(sites, Sub(f)
                                    Dim search As New BestReader.frmTxtSearch
                                    search.ToolStripComboBox1.Text = "三国"
                                    search.Show(f.DockPanel)
                                    search.ToolStripButton1_Click(Nothing, Nothing)
                                    Dim g As DataGridView = search.BookGetDown1.DVList
                                    ' Waiting for link 2's request and link 1's Tag ensures both
                                    ' link pages have been handled before checking.
                                    Assert.True(WaitFor(Function() Requested(sites, "200", "http://book.gougou.com/link?id=2") AndAlso g.RowCount = 2 AndAlso g.Rows(0).Cells("link").Tag IsNot Nothing), sites.Log)
                                    ' Size and format are expected in upper case, and the count as
                                    ' "10" taken from "10条". Column 7 is not checked.
                                    Assert.Equal({"三国演义", "下载", "1.2M", "TXT", "10", "2009-07-07", "http://book.gougou.com/link?id=1"}, {1, 2, 3, 4, 5, 6, 8}.Select(Function(c) CStr(g.Rows(0).Cells(c).Value)).ToArray())
                                    Assert.Equal("http://down.example.com/txt/sanguo.txt", g.Rows(0).Cells("link").Tag)
                                    Assert.Null(g.Rows(1).Cells("link").Tag)
                                    ' Clicking the title of the resolved row starts its download
                                    ' into the properties window's download list.
                                    Click(g, 0, 1)
                                    Dim down As BestReader.Download = f.PropertiesWindow.Download1
                                    ' The list gains one row, and status cell 6 reaches "2"; the
                                    ' database row below holds the same status.
                                    Assert.True(WaitFor(Function() down.DVList.RowCount = 1 AndAlso CStr(down.DVList.Rows(0).Cells(6).Value) = "2"), sites.Log)
                                    ' The file is read as GB2312 and must match the served text.
                                    Assert.Equal("滚滚长江东逝水", File.ReadAllText(saved, Text.Encoding.GetEncoding("gb2312")))
                                    ' The table is read through the same sysParams, so it is the
                                    ' test's temporary database.
                                    Dim rows As DataTable = AppDB.getDataSet(BestReader.modBas.sysParams, "SELECT D_NAME, D_FORMAT, D_LINK, D_STATUS, D_FILE FROM TDOWNLOAD").Tables(0)
                                    Assert.Equal({"三国演义", "TXT", "http://down.example.com/txt/sanguo.txt", "2"}, {0, 1, 2, 3}.Select(Function(c) CStr(rows.Rows(0)(c))).ToArray())
                                    Assert.Equal(saved, rows.Rows(0)("D_FILE"))
                                End Sub)
        End Using
        ' The downloaded book is removed from the shared Download folder.
        File.Delete(saved)
    End Sub

    Private Shared Function SongsXml(ByVal ParamArray songs As String()) As String
        ' Each song's index i sets its artist "歌手i" and its lyric and download ids. The size
        ' 3500000 is expected to show as "3.50M".
        Return "<result>" & String.Concat(songs.Select(Function(s, i) "<item><title>" & s & "</title><artist>歌手" & i & "</artist><album>专辑</album><lyricURL>http://mp3.sogou.com/lrc?id=" & i & "</lyricURL><size>3500000</size><type>mp3</type><speed>3</speed><urls>http://mp3.sogou.com/down?id=" & i & "</urls></item>")) & "</result>"
    End Function

    Private Shared Function SogouSearch(ByVal key As String) As String
        ' Page 1 of a Sogou music search, with the key encoded the same way the screen encodes it.
        Return "http://mp3.sogou.com/coo/sogoumbox/2008/0124.so?sl=0&filterId=sogouMboxFilter&sorterId=sogouMboxMetaSorter&page=1&query=" & BestReader.modFunction.getURLEncode(key)
    End Function

    ' The music tab as the "我的音乐" list's "重新搜索" opens it.
    Private Shared Function MusicTab(ByVal f As BestReader.frmMain) As BestReader.frmMusicList
        Dim tab As New BestReader.frmMusicList
        tab.TabText = "音乐搜索"
        tab.Tag = "music"
        ' Showing the tab in the dock panel starts its recommended-songs list loading.
        tab.Show(f.DockPanel)
        Return tab
    End Function

    <Fact>
    Public Sub RecommendedSongsSearchTheChosenSong()
        Using sites As New WebSites()
            ' The second row's links have unquoted attributes, so the parser has to handle both
            ' forms of the same link.
            sites.Add("http://list.mp3.baidu.com/topso/mp3topsong.html?top2", "<table><tr><td><a href=""/m?1"" target=""_blank"">月亮代表我的心</a></td><td><a href=""/m?2"" target=""_blank"">甜蜜蜜</a></td></tr>" & vbCrLf &
                      "<tr><td><a href=/m?3 target=_blank>小城故事</a></td><td><a href=/m?4 target=_blank>但愿人长久</a></td></tr></table>")
            sites.Add(SogouSearch("甜蜜蜜"), SongsXml("甜蜜蜜", "甜蜜蜜 (live)"))
            WithMainForm(sites, Sub(f)
                                    Dim tab As BestReader.frmMusicList = MusicTab(f)
                                    Dim top As DataGridView = tab.MusicList1.BaiduMusic1.DVList
                                    ' Four songs at two to a row make two rows.
                                    Assert.True(WaitFor(Function() top.RowCount = 2), sites.Log)
                                    Assert.Equal({"月亮代表我的心", "甜蜜蜜", "小城故事", "但愿人长久"}, {0, 1}.SelectMany(Function(r) {CStr(top.Rows(r).Cells(0).Value), CStr(top.Rows(r).Cells(1).Value)}).ToArray())
                                    ' Row 0, column 1 is "甜蜜蜜", the only song whose search is
                                    ' served.
                                    Click(top, 0, 1)
                                    Dim songs As DataGridView = tab.MusicList1.DVMusic
                                    Assert.True(WaitFor(Function() songs.RowCount = 2), sites.Log)
                                    ' The chosen song is also put into the search box.
                                    Assert.Equal("甜蜜蜜", tab.ToolStripComboBox1.Text)
                                    ' Row 1 is the second result, "甜蜜蜜 (live)" by 歌手1; columns 1
                                    ' to 7 run title, singer, album, add, lyrics, size, type.
                                    Assert.Equal({"甜蜜蜜 (live)", "歌手1", "专辑", "添加", "歌词", "3.50M", "mp3"}, Enumerable.Range(1, 7).Select(Function(c) CStr(songs.Rows(1).Cells(c).Value)).ToArray())
                                    ' The download and lyric query URLs are kept in the cells'
                                    ' Tags, not shown as text.
                                    Assert.Equal("http://mp3.sogou.com/down?id=1", songs.Rows(1).Cells("ColumnSpeed").Tag)
                                    Assert.Equal("http://mp3.sogou.com/lrc?id=1", songs.Rows(1).Cells("ColumnContent").Tag)
                                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AddedSongIsResolvedStoredAndDownloaded()
        Dim saved As String = AppDomain.CurrentDomain.BaseDirectory & "Download\Music\小城故事.mp3"
        Using sites As New WebSites()
            sites.Add(SogouSearch("小城故事"), SongsXml("小城故事"))
            ' Asking Sogou for the download id returns the real mp3 address; the lyric id returns
            ' the .lrc address on the next line.
            sites.Add("http://mp3.sogou.com/down?id=0", "<result><downloadList><urls>http://music.example.com/a/xiaocheng.mp3</urls></downloadList></result>")
            sites.Add("http://mp3.sogou.com/lrc?id=0", "<result><item><geci>http://music.example.com/a/xiaocheng.lrc</geci></item></result>")
            sites.AddBytes("http://music.example.com/a/xiaocheng.mp3", {73, 68, 51, 4})
            WithMainForm(sites, Sub(f)
                                    Dim tab As BestReader.frmMusicList = MusicTab(f)
                                    tab.ToolStripComboBox1.Text = "小城故事"
                                    ' Runs the search directly instead of through the toolbar.
                                    tab.ToolStripButton1_Click(Nothing, Nothing)
                                    Dim songs As DataGridView = tab.MusicList1.DVMusic
                                    Assert.True(WaitFor(Function() songs.RowCount = 1), sites.Log)
                                    ' "添加" opens the link dialog, which closes itself once both links are read.
                                    Click(songs, 0, 4)
                                    ' The add cell changing to "完成" marks the song as added.
                                    Assert.Equal("完成", songs.Rows(0).Cells(4).Value)
                                    ' The downloaded songs list is on the shared music player held
                                    ' in modBas.G_Music.
                                    Dim mine As DataGridView = BestReader.modBas.G_Music.MusicPlay1.MusciDownload1.DVList
                                    Dim last As DataGridViewRow = mine.Rows(mine.RowCount - 1)
                                    ' The row name ends with "title - singer" after a dot;
                                    ' whatever comes before the dot is not checked.
                                    Assert.EndsWith(".小城故事 - 歌手0", CStr(last.Cells(0).Value))
                                    ' The stored music link keeps a trailing "▓".
                                    Assert.Equal({"http://music.example.com/a/xiaocheng.lrc", "http://music.example.com/a/xiaocheng.mp3▓"}, {CStr(last.Cells(3).Value), CStr(last.Cells(4).Value)})
                                    ' The download is done once the file exists and the song's
                                    ' M_Local column is filled.
                                    Assert.True(WaitFor(Function() File.Exists(saved) AndAlso AppDB.getDataSet(BestReader.modBas.sysParams, "SELECT M_Local FROM TMUSIC").Tables(0).Rows(0)(0).ToString <> ""), sites.Log)
                                    Dim song As DataRow = AppDB.getDataSet(BestReader.modBas.sysParams, "SELECT M_Name, M_Singer, M_Lrc, M_Url, M_Remote, M_Local FROM TMUSIC").Tables(0).Rows(0)
                                    ' M_Url keeps the "▓" marker, while M_Remote holds the bare
                                    ' address that is fetched.
                                    Assert.Equal({"小城故事", "歌手0", "http://music.example.com/a/xiaocheng.lrc", "http://music.example.com/a/xiaocheng.mp3▓", "http://music.example.com/a/xiaocheng.mp3"}, Enumerable.Range(0, 5).Select(Function(c) CStr(song(c))).ToArray())
                                    Assert.Equal(saved, song("M_Local"))
                                    Assert.Equal({73, 68, 51, 4}, File.ReadAllBytes(saved).Select(Function(b) CInt(b)).ToArray())
                                End Sub)
        End Using
        ' The saved mp3 is removed from the shared Download\Music folder.
        File.Delete(saved)
    End Sub
End Class
