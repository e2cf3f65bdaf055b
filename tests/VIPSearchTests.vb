Imports VIPSearch
Imports Xunit

' VIPSearch.BookGet: pages in the shapes its patterns read, turned into the "▓" rows and
' "◆" / "|" fields that BestReader's screens split.
Public Class VIPSearchTests
    ''' <summary>
    ''' Each test gets its own BookGet, because xUnit makes a new class instance for each test.
    ''' </summary>
    Private ReadOnly mGet As New BookGet
    ''' <summary>
    ''' The content tests end each paragraph with two LFs.
    ''' </summary>
    Private Const LF2 As String = vbLf & vbLf

    ' --- The book jobs: search results, chapter list, chapter text ---

    <Fact>
    Public Sub BookInfoTurnsBookgeResultRowsIntoBooks()
        Dim row As String = "<tr>    <td height=""22"">[<a href=""/sort/1.htm"">玄幻</a>]</td><td><a href=""/book/12/index.htm"">天行</a></td>" &
            "<td><a href=""/book/12/345.htm"">第十章</a></td><td><a href=""/author/7.htm"">张三</a></td><td>2009-1-2</td><td>连载</td></tr>"
        ' The page holds two rows split by CRLF. The second row has a different book name and
        ' folder.
        Dim page As String = "<html><h2>书籍列表</h2><table>" & vbCrLf & row & vbCrLf & row.Replace("天行", "地行").Replace("/12/", "/13/") & "</table></html>"
        ' Each book becomes: name, then in brackets the author, "网络原创" with the category, and the
        ' latest chapter with its date. A "◆" follows, then the book link with index.htm turned
        ' into List.htm, another "◆", the status and "▓". Example: /book/12/index.htm gives
        ' /book/12/List.htm.
        Assert.Equal("天行  [ 张三 | 网络原创 玄幻 | 最新章节 >>> 第十章|2009-1-2 ]◆/book/12/List.htm◆连载▓" &
                     "地行  [ 张三 | 网络原创 玄幻 | 最新章节 >>> 第十章|2009-1-2 ]◆/book/13/List.htm◆连载▓",
                     mGet.getBookInfo("http://www.bookge.com/search.asp?key=x", page))
    End Sub

    <Fact>
    Public Sub ChapterListGivesTitleLinkTimeSizeRows()
        ' <li><a href=...</a></li> rows (xiaoshuo520 and most sites); links join the book folder.
        Dim page As String = "<ul>" & vbCrLf &
            "<li><a href=""345.html"" title=""更新时间:2009-1-2 10:00:00 更新字数:3000"">第一章 起</a></li>" & vbCrLf &
            "<li><a href=""346.html"" title=""更新时间:2009-1-3 11:00:00 更新字数:2800"">第二章 承</a></li></ul>"
        ' Each row is title ◆ absolute link ◆ update time with a trailing space ◆ word count ▓.
        ' The link is the book folder, "/" and the href, e.g. .../book/12 with 345.html.
        Assert.Equal("第一章 起◆http://www.xiaoshuo520.com/book/12/345.html◆2009-1-2 10:00:00 ◆3000▓" &
                     "第二章 承◆http://www.xiaoshuo520.com/book/12/346.html◆2009-1-3 11:00:00 ◆2800▓",
                     mGet.getBookChap("http://www.xiaoshuo520.com/book/12", page, "list"))
        ' bookge lists in <div align="left">, its links relative to the List.htm folder.
        Assert.Equal("第一章◆http://www.bookge.com/book/12/345.htm◆2009-1-2 ◆▓",
                     mGet.getBookChap("http://www.bookge.com/book/12/List.htm", "<div align=""left""><a href=""345.htm"" title=""更新时间:2009-1-2 更新字数:3000"">第一章</a></div>", "list"))
    End Sub

    <Fact>
    Public Sub ChapterContentIsTheBookTextWithoutHiddenBlocksAndWatermarks()
        Dim page As String = "<html><div id=""BookText"">　　第一段xiaoshuo520.com<br>" & vbCrLf &
            "　　第二段<div style=""display:none"">藏起来的字</div></div><div>页脚</div></html>"
        ' The site-name watermark, the display:none block and the footer after the BookText div
        ' are all dropped. The CR of the page's CRLF line break stays before the paragraph's two
        ' LFs.
        Assert.Equal("　　第一段" & vbCr & LF2 & "　　第二段" & LF2, mGet.getBookChap("http://www.xiaoshuo520.com/book/12/345.html", page, "content"))
    End Sub

    <Fact>
    Public Sub PictureChapterGivesImagesList()
        ' No text: the divimage pictures are listed, the watermark cut from their host put back.
        Dim page As String = "<div id=""BookText""></div><div class=""divimage""><img src=""http://img.shulou.com/downfile/1.gif"" border=""0""></div>" &
            "<div class=""divimage""><img src=""http://img.shulou.com/downfile/2.gif"" border=""0""></div>"
        ' Every picture URL ends with "▓". The list starts with the "images:" marker and ends with
        ' the usual two LFs.
        Assert.Equal("images:▓http://www.shulou.com/downfile/1.gif▓http://www.shulou.com/downfile/2.gif▓" & LF2,
                     mGet.getBookChap("http://www.shulou.com/1/index.shtml", page, "content"))
    End Sub

    <Fact>
    Public Sub SinaChapterPutsItsPictureBeforeTheText()
        Dim jpg As String = "<div id=""conttxt""><img src=""http://vip.book.sina.com.cn/p/1.jpg""><p>正文</p></div>"
        ' A .jpg or .gif picture in the text div becomes a leading "图：" line with its URL.
        Assert.StartsWith("图：http://vip.book.sina.com.cn/p/1.jpg" & vbCr, mGet.getBookChap("http://vip.book.sina.com.cn/book/1.html", jpg, "content"))
        Assert.StartsWith("图：http://vip.book.sina.com.cn/p/1.gif" & vbCr, mGet.getBookChap("http://vip.book.sina.com.cn/book/1.html", jpg.Replace(".jpg", ".gif"), "content"))
        ' A .png gives no picture line.
        Assert.DoesNotContain("图：", mGet.getBookChap("http://vip.book.sina.com.cn/book/1.html", jpg.Replace(".jpg", ".png"), "content"))
    End Sub

    ' --- The start-page and search lists ---

    <Fact>
    Public Sub BaiduListSkipsTheFirstLink()
        Dim page As String = "<TD><a href=""/f?kw=a"" target=_blank>贴吧</A></TD><TD><a href=""/f?kw=b"" target=_blank>斗破苍穹</A></TD>" &
            "<TD><a href=""/f?kw=c"" target=_blank>凡人修仙传</A></TD>"
        ' Each name ends with "▓".
        Assert.Equal("斗破苍穹▓凡人修仙传▓", mGet.getBaiduList(page))
    End Sub

    <Fact>
    Public Sub QQsosoRowsGiveNameSizeFormatAndLink()
        ' The header row has the same shape as a data row and must not appear in the output.
        Dim head As String = "<tr class=""h""><td><div>资源名</div><div>大小</div></td>" & vbTab & vbTab & "</tr>"
        Dim row As String = "<tr class=""r""><td><div class=""n"">天行.txt</div><div class=""s"">1.2M</div><div class=""f"">TXT</div>" &
            "<div class=""d""><a href=""qqdl://AbCd=="" onclick=""javascript:dl(this)"">下载</a></div></td>" & vbTab & vbTab & "</tr>"
        Assert.Equal("天行.txt◆1.2m◆txt◆AbCd==▓", mGet.getQQsosoList("<table>" & vbCrLf & head & vbCrLf & row & "</table>"))
    End Sub

    <Fact>
    Public Sub QiDianRowTakesItsFieldsFromFixedPositions()
        ' 40 text runs; the row reads runs 11 title, 30 author, 24 votes, 6 chapter, 14 type, 33 time.
        Dim runs(39) As String
        ' The row's text is split on "<b>", so each runs(k) becomes run k. The other runs get
        ' filler so that only the six chosen positions can reach the output.
        For k As Integer = 0 To 39 : runs(k) = "x" & k : Next
        runs(11) = "天行" : runs(30) = "张三" : runs(24) = "999" : runs(6) = "第十章" : runs(14) = "玄幻" : runs(33) = "09-01-02"
        Dim row As String = "<div class=""sw1"">" & String.Join("<b>", runs) & "<b></div>        </div>"
        ' The field between chapter and type is empty: none of the 40 runs is taken for it. Rows
        ' in both the sw1 and sw2 classes are read.
        Assert.Equal("天行|张三|999|第十章||玄幻|09-01-02▓天行|张三|999|第十章||玄幻|09-01-02▓",
                     mGet.getQiDianList("<html>" & row & vbCrLf & row.Replace("sw1", "sw2") & "</html>"))
    End Sub

    <Fact>
    Public Sub SouGouRowsAndDownloadLink()
        Dim row As String = "<tr><td><a onclick=""st(this,'cr')"" href=""http://d.sogou.com/f/1.html"" target=""_blank"" title=""天行"">天行.txt</a></td>" &
            "<td>1.2m</td><td>txt</td><td>2009-1-2</td><td><a href=""/more"">12条</a></td></tr>"
        Dim page As String = "<a href=""/"">首页</a><table>" & vbCrLf & row & vbCrLf & row.Replace("1.html", "2.html").Replace("12条", "0条") & "</table>"
        ' Each row gives link|name|size|format|date|count. The count keeps only the number from
        ' "12条", so "12条" gives 12 and "0条" gives 0.
        Assert.Equal("http://d.sogou.com/f/1.html|天行.txt|1.2m|txt|2009-1-2|12▓http://d.sogou.com/f/2.html|天行.txt|1.2m|txt|2009-1-2|0▓",
                     mGet.getSouGouList(page))
        ' The download link is the first string in the furlArr array; the later array is ignored.
        Assert.Equal("http://d.sogou.com/down/1.txt", mGet.getSouGouLink("<script>var furlArr=[""http://d.sogou.com/down/1.txt""];var b=[""x""];</script>"))
    End Sub

    <Fact>
    Public Sub MusicNamesAndPictureLinks()
        ' Links with quoted and unquoted attributes are both read, and each name ends with "▓".
        Assert.Equal("青花瓷▓周杰伦▓", mGet.getBaiduMusic("<td><a href=""/m?s=1"" target=""_blank"">青花瓷</a></td><td><a href=/s?2 target=_blank>周杰伦</a></td>"))
        ' Only the first picture URL is returned, with no separator.
        Assert.Equal("http://img.daqi.com/big/1.jpg", mGet.getDaiQiImagesValue("<div><img src=""http://img.daqi.com/big/1.jpg"" border=""0""></div><img src=""http://img.daqi.com/big/2.jpg"" border=""0"">"))
        ' Only the array's image URLs are kept; the entries "a" and "b" are skipped.
        Assert.Equal("http://image.qidian.com/1.jpg▓http://image.qidian.com/2.jpg▓", mGet.getBookImage("var imgs=[""a"",""http://image.qidian.com/1.jpg"",""b"",""http://image.qidian.com/2.jpg""];"))
    End Sub

    <Fact>
    Public Sub DaQiGalleryRowsGiveLinkAndTitle()
        ' The <p> before the title becomes a quote mark, which stays in the title.
        Dim page As String = "<ul><li><div><a href=""http://pic.daqi.com/slide/123.html""><img src=""http://img.daqi.com/1.jpg""></a></div><p><a href=""/x"">海边</a></p></li>" & vbCrLf &
            "<li><div><a href=""http://pic.daqi.com/slide/124.html""><img src=""http://img.daqi.com/2.jpg""></a></div><p><a href=""/y"">山里</a></p></li></ul>"
        ' Each gallery row is slide link ◆ empty field ◆ title.
        Assert.Equal("http://pic.daqi.com/slide/123.html◆◆""海边▓http://pic.daqi.com/slide/124.html◆◆""山里▓", mGet.getDaiQiImages(page, "图说世界"))
    End Sub

    <Fact>
    Public Sub TianYaListAndChapterRows()
        Dim list As String = "<ul><li>导航</li></ul><ul><li>排行</li></ul>" & vbCrLf &
            "<ul><li>1</li><li><a href=""http://www.tianya.cn/publicforum/content/free/1/1234.shtml"">帖子一</a></li><li>楼主甲</li></ul>"
        ' The first two lists hold no posts and are skipped. A post row is title|link|poster,
        ' while the row number "1" is dropped.
        Assert.Equal("帖子一|http://www.tianya.cn/publicforum/content/free/1/1234.shtml|楼主甲▓", mGet.getTianYaList(list))
        Dim chap As String = "<table width=640 border=0 cellspacing=0><tr><td>L</td><td><a href='http://www.tianya.cn/techforum/content/16/1.shtml'>章节名</a></td>" &
            "<td>作者乙</td><td>100</td><td>5</td><td>2009-01-02</td></table>"
        ' The first cell comes out in lower case, "L" to "l". The rest follow in page order: name,
        ' link, author, the two counts and the date.
        Assert.Equal("l|章节名|http://www.tianya.cn/techforum/content/16/1.shtml|作者乙|100|5|2009-01-02▓", mGet.getTianYaChap(chap))
    End Sub

    <Fact>
    Public Sub TianYaPostsMarkTheAuthorsAndCollectLaibaImages()
        Dim page As String = "<html><head><TITLE>帖子标题</TITLE><script>var chrAuthorName = ""楼主甲"";</script></head><body>" & vbCrLf &
            "<table><tr><td><font>作者：</font><a>楼主甲</a> 回复日期：2009-1-2 10:11:12</td></tr></table><div>第一帖<br>第二行<img src=""http://laiba.tianya.cn/1.jpg""></div>" & vbCrLf &
            "<table><tr><td><font>作者：</font><a>路人</a> 回复日期：2009-1-2 11:12:13</td></tr></table><div>回帖</div>" & vbCrLf &
            "<table><tr><td>分页链接：<a href=""/publicforum/content/free/1/1234.shtml"">1</a> <a href=""/publicforum/content/free/1/1235.shtml"">下一页</a> 站内搜索</td></tr></TABLE>" &
            "<div>网页搜索</div></body></html>"
        Dim images As String = ""
        ' TianYaContent returns the posts separated by "◆" and passes picture URLs back through
        ' images, each ending with "|".
        Dim posts As String() = mGet.TianYaContent("http://www.tianya.cn/publicforum/content/free/1/1234.shtml", page, images).Split("◆"c)
        Assert.Equal("http://laiba.tianya.cn/1.jpg|", images)
        ' Two posts give three parts: the two posts and what follows the last "◆".
        Assert.Equal(3, posts.Length)
        Dim first As String() = posts(0).Split("▓"c), second As String() = posts(1).Split("▓"c)
        ' A post's first fields are the page title, the poster, the reply time without its date,
        ' and the next-page link made absolute from the paging table.
        Assert.Equal({"帖子标题", "楼主甲", "10:11:12", "http://www.tianya.cn/publicforum/content/free/1/1235.shtml"}, first.Take(4).ToArray())
        ' Field 5 is the post text, where "<br>" becomes two CRLFs.
        Assert.Equal("第一帖" & vbCrLf & vbCrLf & "第二行", first(5).Trim())
        Assert.Equal("1", first(6))
        ' Field 6 is "1" for the poster named in chrAuthorName and "0" for others; the reply text
        ' is "回帖".
        Assert.Equal({"回帖", "0"}, {second(5).Trim(), second(6)})
    End Sub
End Class
