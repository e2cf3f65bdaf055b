Imports System.Reflection
Imports BestReader
Imports DBBase
Imports Xunit

' BestReader's novel-site jobs, run from the main form against pages the tests make, served by the
' web stand-in (tests/WebSites.vb): the keyword search over every site, adding a book from a
' result, the checks for new chapters and picture chapters turned into text; then the rules of the
' parsers they rest on.
Public Class NovelSiteTests
    Private Const KW As String = "斗破苍穹"
    ''' <summary>
    ''' The test book's chapter-list address: its pages are served under it, and it is stored as
    ''' B_LINK.
    ''' </summary>
    Private Const Book As String = "http://www.bookge.com/book/12/List.htm"
    ''' <summary>
    ''' Four chapter titles of equal length; the tests store some of them and serve the rest as new
    ''' chapters.
    ''' </summary>
    Private Shared ReadOnly Titles As String() = {"第一章 少年", "第二章 斗气", "第三章 退婚", "第四章 离家"}

    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Return BestReaderTests.WaitFor(condition)
    End Function

    ''' <summary>
    ''' Reads through the program's own sysParams, so the checks see the database that the main form
    ''' writes.
    ''' </summary>
    Private Shared Function Rows(ByVal sql As String) As DataRowCollection
        Return AppDB.getDataSet(sysParams, sql).Tables(0).Rows
    End Function

    ' The bookge book: its chapter list (the first n chapters) and each chapter's text page.
    Private Shared Sub AddBookge(ByVal sites As WebSites, ByVal n As Integer)
        ' Each list entry links to a page numbered from 345 and carries the update date
        ' 2009-1-(i+2) in its title, so i = 0 gives 345.htm dated 2009-1-2.
        Dim list As String = "<html><body>"
        For i As Integer = 0 To n - 1
            list &= vbCrLf & "<div align=""left""><a href=""" & (345 + i) & ".htm"" title=""更新时间:2009-1-" & (i + 2) & " 更新字数:3000"">" & Titles(i) & "</a></div>"
            ' Each chapter page holds the title plus "的正文" after two full-width spaces inside the
            ' BookText div, the text the tests later find stored.
            sites.Add("http://www.bookge.com/book/12/" & (345 + i) & ".htm", "<html><div id=""BookText"">　　" & Titles(i) & "的正文</div></html>")
        Next
        ' The shelf asks for its links lowercased, which the site's server answers too.
        sites.Add(Book, list & "</body></html>")
        sites.Add(Book.ToLower, list & "</body></html>")
    End Sub

    ' A book on the shelf (B_STATUS 1, auto-update on) with its first two chapters stored; the
    ' second one's text is given, and the book's other sources (B_REMARK).
    Private Shared Function ShelfBook(ByVal f As frmMain, ByVal secondContent As String, Optional ByVal sources As String = "") As String
        ' B_STATUS 1 puts the book on the shelf; its link is the list address in its original
        ' case.
        Dim id As String = AppDB.AddNew(sysParams, "TBOOK", "B_ID", {"B_NAME〓天行", "B_TYPE〓玄幻", "B_LINK〓" & Book, "B_STATUS〓1", "B_FLAG〓0", "B_DOWITH〓", "B_REMARK〓" & sources, "B_CREATE_DATE〓2020-01-02 03:04:05"}).Tables(0).Rows(0)("B_ID").ToString
        For i As Integer = 0 To 1
            ' Chapter i gets a 20-character sort key with i at the fourteenth place, so chapter 0
            ' sorts before chapter 1. The first chapter holds its own text and the second holds
            ' the text given.
            AppDB.AddNew(sysParams, "TBOOK_CONTENT", "BC_ID", {"BC_BOOK〓" & id, "BC_TITLE〓" & Titles(i), "BC_TYPE〓玄幻", "BC_SIZE〓9", "BC_CONTENT〓" & If(i = 0, Titles(i) & "的正文", secondContent),
                         "BC_LINK〓http://www.bookge.com/book/12/" & (345 + i) & ".htm", "BC_WEB〓" & Book, "BC_SCROE〓0", "BC_DATE〓", "BC_BOLD〓0", "BC_FLAG〓0", "BC_STATUS〓0", "BC_SORT〓2020010100000" & i & "000000"})
        Next
        ' Reloads the shelf and waits until it shows this one book, so callers find it in row 0.
        f.MyCollect1.startRunBGSearch()
        Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 1), "shelf")
        Return id
    End Function

    ' Opens the shelf's first book as a click on its name does.
    Private Shared Function OpenFromShelf(ByVal f As frmMain) As frmNovelConetnt
        ' The click handler is private, so reflection calls it with the cell at column 1, row 0,
        ' as a click on the first book's name does.
        GetType(myCollect).GetMethod("DVList_CellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.MyCollect1, {Nothing, New DataGridViewCellEventArgs(1, 0)})
        ' Single fails the test if opening made no content tab or more than one.
        Return f.DockPanel.Documents.OfType(Of frmNovelConetnt)().Single()
    End Function

    <Fact>
    Public Sub SearchGathersEachSitesBooksTheReviewsAndTheResources()
        Using sites As New WebSites()
            ' Each search address carries the key in the form getURLEncode gives, so the
            ' registered pages match the program's requests.
            Dim k As String = getURLEncode(KW)
            ' A result row on the first site: type, book page, newest chapter, author, date and
            ' state. The book page link is relative to the site.
            sites.Add("http://www.bookge.com/search.asp?key=" & k, "<html><h2>书籍列表</h2><table>" & vbCrLf &
                "<tr>    <td height=""22"">[<a href=""/sort/1.htm"">玄幻</a>]</td><td><a href=""/book/12/index.htm"">天行</a></td><td><a href=""/book/12/348.htm"">第四章 离家</a></td>" &
                "<td><a href=""/author/7.htm"">张三</a></td><td>2009-1-5</td><td>连载</td></tr>" & vbCrLf & "</table></html>")
            sites.Add("http://www.niubb.net/modules/article/search.php?searchtype=articlename&searchkey=" & k, "<html><head><title>斗破苍穹</title></head><body><table>" & vbCrLf &
                "<tr><td>类&nbsp;&nbsp;&nbsp;别</td><td>玄幻</td></tr><tr><td>书籍作者</td><td>天蚕土豆</td></tr><tr><td>写作进程</td><td>连载中</td></tr>" & vbCrLf &
                "<tr><td>更新时间</td><td>【2009-05-01】</td></tr><tr><td><h1>斗破苍穹</h1></td></tr>" & vbCrLf &
                "<tr><td>最新章节</td><td><a href=""http://www.niubb.net/files/article/html/1/123/456.html"">第二章 承</a></td></tr>" & vbCrLf &
                "<tr><td>内容简介：</td><td>【简介】少年萧炎</td></tr><tr><td><a href=""/files/article/html/1/123/index.html"">点击阅读</a></td></tr></table></body></html>")
            ' A result block giving the newest chapter, the book link and the title, then the
            ' author and the date among "-" filler lines.
            sites.Add("http://vip.book.sina.com.cn/s.php?k=" & k, "<html><div class=""blkinfo"">第二章 承<a href=""http://vip.book.sina.com.cn/book/1.html"">少年萧炎</a>斗破苍穹<br>-<br>-<br>-<br>-<br>作者:天蚕土豆<br>-<br>-<br>-<br>新浪出版<br>-<br>-<br>2009-05-01</div></html>")
            sites.Add("http://www.shulou.com/modules/article/search.php?searchtype=articlename&searchkey=" & k, "<html>搜索结果<table>" & vbCrLf &
                "<tr><td class=""odd""><a href=""/info/266.htm"">斗破苍穹</a></td><td class=""even""><a href=""/html/266/9.shtml"">第二章 承</a></td><td class=""odd"">天蚕土豆</td><td class=""even"">少年萧炎</td><td class=""odd"">09-05-01</td><td class=""even"">连载</td>" & vbCrLf & "  </tr></table></html>")
            ' the program escapes it with HttpUtility (lowercase hex)
            sites.Add("http://www.douban.com/subject_search?search_text=" & Net.WebUtility.UrlEncode(KW).ToLower & "&cat=1001",
                "<table><tr><td valign=""top""><a href=""http://www.douban.com/subject/1/"" onclick=""moreurl()"">斗破苍穹</a><span></span><p>-</p><p>天蚕土豆 / 2009</p><p>-</p><p>8.7</p><p>(120人评价)</p></td></tr></table>", "utf-8")
            ' The resource search asks for the key plus "txt"; its one row gives name, size,
            ' format and a qqdl link.
            sites.Add("http://minix.soso.com/cgi-bin/rssearch?q=" & k & "+txt&sort=&PX=&ContentClass=0&PG=1", "<table><tr class=""h""><td>资源</td>" & vbTab & vbTab & "</tr>" & vbCrLf &
                "<tr class=""r""><td><div>斗破苍穹.txt</div><div>2.5m</div><div>txt</div><div><a href=""qqdl://aHR0cDovL2EuY29tL2IudHh0"" onclick=""javascript:dl()"">下载</a></div></td>" & vbTab & vbTab & "</tr></table>")
            BestReaderTests.WithMainForm(
                Sub(f)
                    G_AutoTXT = True ' QQsoso's "自动开启": the TXT resources are searched at once
                    Try
                        Dim start As frmStartNew = f.DockPanel.Contents.OfType(Of frmStartNew)().First()
                        ' The author in parentheses is typed with the key, yet the tab title
                        ' checked below shows only the key.
                        start.BookSearch1.TextBoxKey.Text = KW & "(天蚕土豆)"
                        start.BookSearch1.Button1_Click(Nothing, Nothing)
                        Dim s As frmNovelSearch = f.DockPanel.Documents.OfType(Of frmNovelSearch)().Single()
                        Assert.Equal("搜索：" & KW, s.TabText)
                        ' The wait ends only when all four sites have a result panel and the
                        ' review and resource grids have one row each; the request log is shown if
                        ' it times out.
                        Assert.True(WaitFor(Function() s.NoteList1.innerPanel.Controls.Count = 4 AndAlso s.DouBan1.DVList.RowCount = 1 AndAlso s.QQsoso1.DVList.RowCount = 1), sites.Log)
                        ' Panels are keyed by LinkLabel2's tag, the site address as each result
                        ' passed it, with or without a trailing slash. This way each site's panel
                        ' is found wherever it sits in the list.
                        Dim found = s.NoteList1.innerPanel.Controls.OfType(Of DataList)().ToDictionary(Function(d) d.LinkLabel2.Tag.ToString)
                        ' The first site's relative book page becomes the List.htm chapter list in
                        ' the same folder.
                        Assert.Equal("http://www.bookge.com/book/12/List.htm", found("http://www.bookge.com").LinkLabel1.Tag)
                        Assert.Equal("天行  [ 张三  网络原创 玄幻 ]", found("http://www.bookge.com").LinkLabel1.Text)
                        ' The index.html link is cut back to its folder, with no trailing slash.
                        Assert.Equal("http://www.niubb.net/files/article/html/1/123", found("http://www.niubb.net/").LinkLabel1.Tag)
                        Assert.StartsWith("斗破苍穹  [ 天蚕土豆", found("http://www.niubb.net/").LinkLabel1.Text)
                        Assert.Equal("http://vip.book.sina.com.cn/book/1.html", found("http://vip.book.sina.com.cn/").LinkLabel1.Tag)
                        Assert.Equal("[ 最新章节 >>> 第二章 承  2009-05-01 更新  ]", found("http://vip.book.sina.com.cn/").Label1.Text)
                        ' From the newest chapter's link only the folder is kept, ending in a
                        ' slash.
                        Assert.Equal("http://www.shulou.com/html/266/", found("http://www.shulou.com").LinkLabel1.Tag)
                        Assert.Equal("少年萧炎", found("http://www.shulou.com").Label3.Text)
                        ' The count covers the four site results and not the review or resource
                        ' rows.
                        Assert.Contains("共找到 4 条结果", s.Label1.Text)
                        ' Douban: the review subject with its score as stars (8.7 → 4); SOSO: name, size, format, link.
                        Assert.Equal({KW, "4", "http://www.douban.com/subject/1/"}, {s.DouBan1.DVList.Rows(0).Cells(0).Value, s.DouBan1.DVList.Rows(0).Cells(1).Value.ToString, s.DouBan1.DVList.Rows(0).Cells(3).Value})
                        Assert.Equal({KW & ".txt", "2.5M", "TXT", "aHR0cDovL2EuY29tL2IudHh0"}, {s.QQsoso1.DVList.Rows(0).Cells(0).Value, s.QQsoso1.DVList.Rows(0).Cells(1).Value, s.QQsoso1.DVList.Rows(0).Cells(2).Value, s.QQsoso1.DVList.Rows(0).Cells(3).Tag})
                    Finally
                        ' Reset even when an assert fails, so later tests start without the
                        ' automatic resource search.
                        G_AutoTXT = False
                    End Try
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AddingABookFromAResultStoresTheChosenChaptersWithTheirText()
        Using sites As New WebSites()
            ' Three chapters are served, which is all the book will hold.
            AddBookge(sites, 3)
            BestReaderTests.WithMainForm(
                Sub(f)
                    Dim results As New NoteList
                    ' A result string: name with author, type, newest chapter and date; then,
                    ' after ◆, the link relative to the site; then, after ◆, the state, ended by
                    ' ▓. The site name and address follow as arguments.
                    results.addNew("天行  [ 张三 | 网络原创 玄幻 | 最新章节 >>> 第三章 退婚|2009-1-4 ]◆/book/12/List.htm◆连载▓", "啃书网", "http://www.bookge.com")
                    ' A second result for the same book from another site; its address joined with
                    ' its link becomes the stored book's other source.
                    results.addNew("天行  [ 张三 | 网络原创 玄幻 | 最新章节 >>> 第三章 退婚|2009-1-4 ]◆files/article/html/1/123◆连载▓", "牛bb小说阅读网", "http://www.niubb.net/")
                    ' In the chooser the user picks the first chapter ("当前及以后") and presses 确定.
                    Dim chooser As New Timer With {.Interval = 100, .Enabled = True}
                    AddHandler chooser.Tick, Sub()
                                                 ' ToList copies the open forms first, as pressing OK
                                                 ' may close a chooser while the loop runs.
                                                 For Each fc As frmChap In Application.OpenForms.OfType(Of frmChap)().ToList()
                                                     fc.DVList.CurrentCell = fc.DVList.Rows(0).Cells(1)
                                                     fc.LinkLabel1_LinkClicked(Nothing, Nothing)
                                                     fc.OK.PerformClick()
                                                 Next
                                             End Sub
                    ' The result panel's handler is private, so reflection calls it on the first
                    ' panel as a click on its title.
                    GetType(DataList).GetMethod("LinkLabel1_LinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(results.innerPanel.Controls(0), {Nothing, Nothing})
                    Dim nc As frmNovelConetnt = f.DockPanel.Documents.OfType(Of frmNovelConetnt)().Single()
                    ' The wait ends when all three rows hold an ID, meaning each chosen chapter
                    ' has been written to TBOOK_CONTENT.
                    Assert.True(WaitFor(Function() nc.DVList.RowCount = 3 AndAlso nc.DVList.Rows.Cast(Of DataGridViewRow).All(Function(r) CStr(r.Cells("id").Value) <> "")), sites.Log)
                    ' Stops the timer so that no later chooser gets answered.
                    chooser.Dispose()
                    Assert.Equal("天行 完成", nc.TabText)
                    Assert.Equal(Titles(2) & "的正文", nc.DVList.Rows(2).Cells("content").Value.ToString.Trim)
                    ' The book keeps the other result's link as its other source.
                    Dim b As DataRow = Rows("SELECT B_ID, B_NAME, B_LINK, B_STATUS, B_REMARK FROM TBOOK")(0)
                    ' B_STATUS 0 keeps the book off the shelf; B_REMARK holds the second result's
                    ' site address joined with its link.
                    Assert.Equal({"天行", Book, "0", "http://www.niubb.net/files/article/html/1/123"}, {b("B_NAME"), b("B_LINK"), b("B_STATUS").ToString, b("B_REMARK")})
                    Dim stored = (From r As DataRow In Rows("SELECT BC_TITLE, BC_CONTENT, BC_LINK, BC_SIZE, BC_DATE FROM TBOOK_CONTENT WHERE BC_BOOK='" & b("B_ID").ToString & "' ORDER BY BC_SORT")
                                  Select r("BC_TITLE").ToString & "|" & r("BC_CONTENT").ToString.Trim & "|" & r("BC_LINK").ToString & "|" & r("BC_SIZE").ToString & "|" & r("BC_DATE").ToString.Trim).ToArray()
                    ' All titles have six characters, so all three chapter texts have the same
                    ' length, and the first row's length stands for each BC_SIZE.
                    Dim size As String = nc.DVList.Rows(0).Cells("content").Value.ToString.Length.ToString
                    ' BC_DATE comes from each list entry's title attribute: 2009-1-2, 2009-1-3 and
                    ' 2009-1-4 for pages 345 to 347.
                    Assert.Equal({Titles(0) & "|" & Titles(0) & "的正文|http://www.bookge.com/book/12/345.htm|" & size & "|2009-1-2", Titles(1) & "|" & Titles(1) & "的正文|http://www.bookge.com/book/12/346.htm|" & size & "|2009-1-3",
                                  Titles(2) & "|" & Titles(2) & "的正文|http://www.bookge.com/book/12/347.htm|" & size & "|2009-1-4"}, stored)
                    ' The new book shows in the recent list (B_STATUS 0).
                    Assert.True(WaitFor(Function() f.MyCollect2.DVList.RowCount = 1))
                End Sub)
        End Using
    End Sub

    ' 按作者搜索 asks the author form of the sites whose search takes one (niubb, shulou) and only those.
    <Fact>
    Public Sub AuthorSearchAsksTheSitesAuthorFormAndListsTheirBooks()
        Using sites As New WebSites()
            Dim k As String = getURLEncode("天蚕土豆")
            ' Only the two author-search addresses get pages; the other sites would be asked at
            ' other addresses.
            sites.Add("http://www.niubb.net/modules/article/search.php?searchtype=author&searchkey=" & k, "<html>搜索结果 —— 天蚕土豆<table>" & vbCrLf &
                "<tr>    <td class=""odd""><a href=""http://www.niubb.net/shukuinfo/1/123.htm"">斗破苍穹</a></td><td>第二章 承</td><td>天蚕土豆</td><td>少年萧炎</td><td>09-05-01</td><td>连载</td>  </tr></table></html>")
            sites.Add("http://www.shulou.com/modules/article/search.php?searchtype=author&searchkey=" & k, "<html>搜索结果<table>" & vbCrLf &
                "<tr><td class=""odd""><a href=""/info/266.htm"">武动乾坤</a></td><td>第一章</td><td>天蚕土豆</td><td>林动</td><td>09-05-01</td><td>连载</td>  </tr></table></html>")
            BestReaderTests.WithMainForm(
                Sub(f)
                    Dim start As frmStartNew = f.DockPanel.Contents.OfType(Of frmStartNew)().First()
                    start.BookSearch1.TextBoxKey.Text = "天蚕土豆"
                    ' RadioButton4 switches the search to authors.
                    start.BookSearch1.RadioButton4.Checked = True
                    start.BookSearch1.Button1_Click(Nothing, Nothing)
                    Dim s As frmNovelSearch = f.DockPanel.Documents.OfType(Of frmNovelSearch)().Single()
                    Assert.True(WaitFor(Function() s.NoteList1.innerPanel.Controls.Count = 2), sites.Log)
                    ' The name is the link text before the "[", sorted so the check does not
                    ' depend on the panels' order.
                    Assert.Equal({"斗破苍穹", "武动乾坤"}, s.NoteList1.innerPanel.Controls.OfType(Of DataList)().Select(Function(d) d.LinkLabel1.Text.Split("[")(0).Trim).OrderBy(Function(t) t).ToArray())
                    ' The other two sites' search addresses never appear in the request log, so
                    ' they were not asked.
                    Assert.DoesNotContain("s.php?k=", sites.Log)
                    Assert.DoesNotContain("search.asp", sites.Log)
                End Sub)
        End Using
    End Sub

    ' With no site answering, the tab's label still ends the search with the count.
    <Fact>
    Public Sub SearchNoSiteAnswersEndsWithItsCount()
        ' Nothing is registered, so each request fails.
        Using sites As New WebSites()
            BestReaderTests.WithMainForm(
                Sub(f)
                    Dim start As frmStartNew = f.DockPanel.Contents.OfType(Of frmStartNew)().First()
                    start.BookSearch1.TextBoxKey.Text = KW
                    start.BookSearch1.Button1_Click(Nothing, Nothing)
                    Dim s As frmNovelSearch = f.DockPanel.Documents.OfType(Of frmNovelSearch)().Single()
                    ' The label is checked whole, so the count has to be written even when no site
                    ' answers.
                    Assert.True(WaitFor(Function() s.Label1.Text = "搜索：" & KW & "   共找到 0 条结果"), s.Label1.Text)
                End Sub)
        End Using
    End Sub

    ' A result whose chapter list can't be fetched says so (系统提示 "抱歉…") and closes its tab.
    <Fact>
    Public Sub AResultWhoseListCannotBeFetchedSaysSorryAndClosesItsTab()
        Using sites As New WebSites()
            BestReaderTests.WithMainForm(
                Sub(f)
                    Dim results As New NoteList
                    ' No page is registered for this result's list, so fetching it fails.
                    results.addNew("天行  [ 张三 | 网络原创 玄幻 | 最新章节 >>> 第三章 退婚|2009-1-4 ]◆/book/12/List.htm◆连载▓", "啃书网", "http://www.bookge.com")
                    Dim said As Boolean = False
                    ' The timer closes any form titled 系统提示 and records that the notice appeared.
                    Dim answer As New Timer With {.Interval = 100, .Enabled = True}
                    AddHandler answer.Tick, Sub()
                                                ' ToArray copies the open forms, as Close changes
                                                ' the collection while the loop runs.
                                                For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                                    If box.Text = "系统提示" Then box.Close() : said = True
                                                Next
                                            End Sub
                    GetType(DataList).GetMethod("LinkLabel1_LinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(results.innerPanel.Controls(0), {Nothing, Nothing})
                    ' Passes only when the notice was shown and no content tab is left.
                    Assert.True(WaitFor(Function() said AndAlso Not f.DockPanel.Documents.OfType(Of frmNovelConetnt)().Any()), sites.Log)
                    answer.Dispose()
                End Sub)
        End Using
    End Sub

    ' The shelf's check counts only the chapters after the newest stored one; a book whose newest
    ' chapter is not on its site's list counts none.
    <Fact>
    Public Sub ShelfCheckShowsHowManyChaptersFollowTheNewestStoredOne()
        Using sites As New WebSites()
            AddBookge(sites, 4)
            ' The second book's list, at the lowercase address the shelf asks for; its only
            ' chapter has a title the book never stored.
            sites.Add("http://www.bookge.com/book/13/list.htm", "<div align=""left""><a href=""1.htm"" title="""">别的书</a></div>")
            BestReaderTests.WithMainForm(
                Sub(f)
                    ShelfBook(f, Titles(1) & "的正文")
                    ' A second shelf book, created a day earlier, with one stored chapter titled
                    ' 第一章 少年.
                    Dim other As String = AppDB.AddNew(sysParams, "TBOOK", "B_ID", {"B_NAME〓地行", "B_TYPE〓玄幻", "B_LINK〓http://www.bookge.com/book/13/List.htm", "B_STATUS〓1", "B_FLAG〓0", "B_DOWITH〓", "B_REMARK〓", "B_CREATE_DATE〓2020-01-01 03:04:05"}).Tables(0).Rows(0)("B_ID").ToString
                    AppDB.AddNew(sysParams, "TBOOK_CONTENT", "BC_ID", {"BC_BOOK〓" & other, "BC_TITLE〓" & Titles(0), "BC_SORT〓20200101000000000000", "BC_SCROE〓0", "BC_FLAG〓0"})
                    f.MyCollect1.startRunBGSearch()
                    Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 2))
                    ' Starts the update check for the shelf's books.
                    f.MyCollect1.UpdateToolStripMenuItem.PerformClick()
                    Assert.True(WaitFor(Function() CStr(f.MyCollect1.DVList.Rows(1).Cells(2).Value) = "无更新"), sites.Log)
                    ' The first book stored chapters one and two out of four, so two chapters
                    ' follow (有2章更新), while the second book's newest title is missing from its
                    ' list (无更新).
                    Assert.Equal("有2章更新", f.MyCollect1.DVList.Rows(0).Cells(2).Value)
                End Sub)
        End Using
    End Sub

    ' The shelf hands the book its link lowercased (".../list.htm"); the new chapters' links still
    ' join the list's folder.
    <Fact>
    Public Sub OpeningAShelfBookAppendsOnlyItsNewChaptersAndDownloadsThem()
        Using sites As New WebSites()
            AddBookge(sites, 4)
            BestReaderTests.WithMainForm(
                Sub(f)
                    Dim id As String = ShelfBook(f, Titles(1) & "的正文")
                    Dim nc As frmNovelConetnt = OpenFromShelf(f)
                    ' Opening lists the two stored chapters plus the two new ones, and the last
                    ' row's download cell turns "1" once its text is fetched.
                    Assert.True(WaitFor(Function() nc.DVList.RowCount = 4 AndAlso CStr(nc.DVList.Rows(3).Cells("download").Value) = "1"), sites.Log)
                    Assert.Equal({Titles(0), Titles(1), Titles(2), Titles(3)}, nc.DVList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
                    ' The new chapters' text is written to the database as well, so all four
                    ' chapters end up with content.
                    Assert.True(WaitFor(Function() Rows("SELECT BC_ID FROM TBOOK_CONTENT WHERE BC_BOOK='" & id & "' AND BC_CONTENT<>''").Count = 4), sites.Log)
                    Dim added As DataRow = Rows("SELECT BC_CONTENT, BC_LINK, BC_WEB FROM TBOOK_CONTENT WHERE BC_TITLE='" & Titles(3) & "'")(0)
                    ' The new chapter's link joins the list's folder with 348.htm, and BC_WEB
                    ' keeps the book's link in its original case.
                    Assert.Equal({Titles(3) & "的正文", "http://www.bookge.com/book/12/348.htm", Book}, {added("BC_CONTENT").ToString.Trim, added("BC_LINK"), added("BC_WEB")})
                End Sub)
        End Using
    End Sub

    ' 将所有的图片章节转换为文字: a picture chapter ("images:▓…") is looked up by its name on the
    ' book's other sources in turn; one whose chapter is pictures too is passed over, the first with
    ' text fills the row and the table.
    <Fact>
    Public Sub PictureChapterIsReplacedByTheFirstSourceWithItsText()
        Using sites As New WebSites()
            AddBookge(sites, 2)
            ' The first other source: its folder, with a trailing slash, lists the second chapter
            ' by name.
            sites.Add("http://www.niubb.net/files/article/html/1/123/", "<table><tr><td><a href=""456.html"">" & Titles(1) & "</a></td></tr></table>")
            ' Joining the folder and 456.html gives a double slash, registered as such. This page
            ' holds only an image, so this source counts as pictures too.
            sites.Add("http://www.niubb.net/files/article/html/1/123//456.html", "<div class=""txt"" id=""zoom""></div><center><div class=""divimage""><img src=""http://www.niubb.net/p/1.gif"" border=""0""></div>")
            ' The second other source lists the chapter with " (免费)" after its name, and it still
            ' matches.
            sites.Add("http://vip.book.sina.com.cn/book/1.html", "<ul><li><a href=""chapter_1_1.html"">第一章</a></li><li><a href=""chapter_1_2.html"">" & Titles(1) & " (免费)</a></li></ul>")
            sites.Add("http://vip.book.sina.com.cn/book/chapter_1_2.html", "<div id=""contTxt""><p>斗气的正文</p></div>")
            BestReaderTests.WithMainForm(
                Sub(f)
                    ' The second chapter's stored text is the picture marker. The two sources in
                    ' B_REMARK are split on ▓ and tried in order.
                    Dim id As String = ShelfBook(f, "images:▓http://www.bookge.com/p/1.gif▓", "http://www.niubb.net/files/article/html/1/123/▓http://vip.book.sina.com.cn/book/1.html")
                    Dim nc As frmNovelConetnt = OpenFromShelf(f)
                    ' Waits until opening has finished its check, which finds no new chapters,
                    ' before converting.
                    Assert.True(WaitFor(Function() nc.DVList.RowCount = 2 AndAlso nc.TabText.EndsWith("无更新")), sites.Log)
                    nc.AllTextToolStripMenuItem1.PerformClick()
                    ' Once the text arrives, the row takes the matching source's title, suffix
                    ' included.
                    Assert.True(WaitFor(Function() CStr(nc.DVList.Rows(1).Cells(1).Value) = Titles(1) & " (免费)"), sites.Log)
                    Assert.Contains("斗气的正文", nc.DVList.Rows(1).Cells("content").Value.ToString)
                    ' The row is found by its original link, which is still in place after the
                    ' conversion.
                    Dim stored As DataRow = Rows("SELECT BC_TITLE, BC_CONTENT FROM TBOOK_CONTENT WHERE BC_BOOK='" & id & "' AND BC_LINK LIKE '%346.htm'")(0)
                    Assert.Equal(Titles(1) & " (免费)", stored("BC_TITLE"))
                    Assert.Contains("斗气的正文", stored("BC_CONTENT").ToString)
                End Sub)
        End Using
    End Sub

    ' --- getBookChap branches of the search sites not covered in VIPSearchTests ---
    Private Shared ReadOnly mGet As New VIPSearch.BookGet

    <Fact>
    Public Sub NiubbChaptersJoinTheBookFolderAndItsRecommendationPageCountsAsPictures()
        ' A list entry becomes "title◆link◆◆▓": the relative link is joined to the given folder
        ' with a slash, followed by two empty fields and the end mark.
        Assert.Equal(Titles(0) & "◆http://www.niubb.net/files/1/456.html◆◆▓", mGet.getBookChap("http://www.niubb.net/files/1", "<td><a href=""456.html"">" & Titles(0) & "</a></td>", "list"))
        ' In content mode the site's address is cut from the text, and two line feeds end it.
        Assert.Equal("正文" & vbLf & vbLf, mGet.getBookChap("http://www.niubb.net/files/1", "<div class=""txt"" id=""zoom"">正文www.niubb.net</div><center>", "content"))
        ' A page whose text is only the site's recommendation counts as pictures: the result
        ' starts with images:▓ and the image address.
        Assert.StartsWith("images:▓http://www.niubb.net/p/1.gif▓", mGet.getBookChap("http://www.niubb.net/files/1", "<div class=""txt"" id=""zoom"">牛bb小说阅读网向您推荐</div><center><div class=""divimage""><img src=""http://www.niubb.net/p/1.gif"" border=""0""></div>", "content"))
    End Sub

    <Fact>
    Public Sub SinaAndShulouListsAndDoubanReviews()
        ' The relative chapter link joins the folder of the book page, not the page itself.
        Assert.Equal("第一章◆http://vip.book.sina.com.cn/book/chapter_1_1.html◆◆▓", mGet.getBookChap("http://vip.book.sina.com.cn/book/1.html", "<li><a href=""chapter_1_1.html"">第一章</a></li>", "list"))
        ' Likewise index.shtml is dropped and 1.shtml is joined to its folder.
        Assert.Equal("第一章◆http://www.shulou.com/html/266/1.shtml◆◆▓", mGet.getBookChap("http://www.shulou.com/html/266/index.shtml", "<li><a href=""1.shtml"">第一章</a></li>", "list"))
        ' Douban reviews are numbered "title (author)" rows linking to the review folder.
        Assert.Equal("1. 好书 (张三)◆http://www.douban.com/review/9/◆◆▓", mGet.getBookChap("http://www.douban.com/subject/1/reviews",
                     "<ul class=""tlst clearfix""><li><a title=""好书"" href=""http://www.douban.com/review/9/"">好书</a><a href=""/people/z/"" title=""张三""><img src=""z.jpg""></a></li></ul>", "list"))
        ' The review text loses its trailing "你认为这篇评论有用吗" prompt and ends with CR, LF, LF.
        Assert.Equal("写得好" & vbCr & vbLf & vbLf, mGet.getBookChap("http://www.douban.com/review/9/",
                     "<div class=""piir hreview""><span class=""pl"">写得好你认为这篇评论有用吗</span></div></div>", "content"))
    End Sub
End Class
