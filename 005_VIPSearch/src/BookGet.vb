Imports System.Text.RegularExpressions

''' <summary>
''' Turns fetched HTML into "▓"-separated rows whose fields are split by "◆" or "|". The site is
''' chosen by a name in the URL, and each site has its own fixed markup patterns.
''' </summary>
Public Class BookGet
    ''' <summary>
    ''' Returns book rows as "title [ details ]◆link◆intro▓". Content is lowercased, and a site no
    ''' branch names gives "".
    ''' </summary>
    Public Function getBookInfo(ByVal URL As String, ByVal Content As String) As String
        ' Each branch appends rows to Result as it builds them. The Catch below only shows a
        ' message box, so a parse that fails part way returns the rows finished before the failure
        ' rather than "".
        Dim Result As String = ""
        Try
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            ' strList collects raw matched blocks and strContent collects processed text blocks,
            ' each followed by "▓". Some branches reuse strContent to hold the current row's link
            ' instead. Both start empty, so a page with no matches splits to a single empty
            ' element and gives no rows.
            Dim strList As String = ""
            Dim strLeftContent As String = ""
            Dim strContent As String = ""
            ' All patterns and replacement keys are lowercased with ToLower, so they compare
            ' against this lowercased copy.
            Content = Content.ToLower()

            ' IndexOf must be greater than 0, so a site name at position 0 does not count.
            ' Branches are tried in order and the first site name found anywhere in the URL wins.
            If URL.IndexOf("xiaoshuo520") > 0 Then

                ' Unquoting the id attribute lets the pattern below use one plain form. Both sides
                ' are lowercased to match the lowercased Content.
                Content = Content.Replace("<div id=""clisttitle"">".ToLower(), "<div id=clisttitle>".ToLower())
                ' This Replace is written with a mixed-case literal, but ToLower on both arguments
                ' turns it into the lowercase form of the same tag. It therefore acts on the
                ' lowercased page just like the line above.
                Content = Content.Replace("<DIV id=""CListText"">".ToLower(), "<DIV id=CListText>".ToLower())
                ' In .NET regex, "." does not match a newline, so line breaks are removed to let
                ' ".*?" span a whole block.
                Content = Content.Replace(vbCr, "")
                Content = Content.Replace(vbLf, "")
                ' The lazy ".*?" stops at the first "</div>" after the opening tag, so a title
                ' block that nests another div is cut at the inner closing tag.
                StringPattern = "<div id=clisttitle>.*?</div>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                ' J holds the last valid index, so zero matches gives J = -1 and the loop body
                ' never runs. The same I/J pattern drives every match loop in this class.
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    ' The raw block is kept with its tags rather than as plain text, because
                    ' getLink later needs its href and getNoHtmlText its text when the rows are
                    ' built.
                    strList &= StringMatches(I).Value & "▓"
                    I = I + 1
                End While
                ' The text blocks are matched in a second, separate pass over the same Content.
                ' Pairing them with titles therefore relies only on both kinds appearing in the
                ' same order on the page.
                StringPattern = "<DIV id=CListText>.*?</DIV>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                I = 0
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    ' Text blocks are passed through getNoHtmlText as they are collected, so
                    ' strContents ends up holding processed intros while strTitles still holds raw
                    ' markup.
                    strContent &= getNoHtmlText(StringMatches(I).Value) & "▓"
                    I = I + 1
                End While


                ' Titles and texts are paired by position, so the Nth title block must belong to
                ' the Nth text block. Both lists end with "▓", which leaves an empty last element.
                ' That element is dropped by the empty-title check. Example: "a▓b▓" splits to
                ' three entries and gives two rows.
                Dim strTitles() As String = strList.Split("▓")
                Dim strContents() As String = strContent.Split("▓")
                ' The loop bound comes from the text list. More texts than titles raises an index
                ' error, which the outer Catch reports; rows built before it are kept.
                For B As Integer = 0 To strContents.Length - 1
                    If Not strTitles(B) = "" Then
                        ' getLink keeps only the directory of the block's last href. Example: a
                        ' title block whose last link is href="/b/7/index.html" gives a row of the
                        ' block text, then "◆/b/7◆", then the intro and "▓".
                        Result = Result & getNoHtmlText(strTitles(B)) & "◆" & getLink(strTitles(B)) & "◆" & strContents(B) & "▓"
                    End If
                Next
            ElseIf URL.IndexOf("86zw") > 0 Then

                ' Line breaks are not removed in this branch, so only title and text blocks
                ' written on a single line can match the ".*?" patterns.
                Content = Content.Replace("<div id=""clisttitle"">".ToLower(), "<div id=clisttitle>".ToLower())
                Content = Content.Replace("<DIV id=""CListText"">".ToLower(), "<DIV id=CListText>".ToLower())

                StringPattern = "<div id=clisttitle>.*?</div>".ToLower()
                ' The title and text patterns are the same as in the xiaoshuo520 branch, so the
                ' same rules on pairing by position and on the trailing empty element apply here.
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    strList &= StringMatches(I).Value & "▓"
                    I = I + 1
                End While
                StringPattern = "<DIV id=CListText>.*?</DIV>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                I = 0
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    strContent &= getNoHtmlText(StringMatches(I).Value) & "▓"
                    I = I + 1
                End While
                Dim strTitles() As String = strList.Split("▓")
                Dim strContents() As String = strContent.Split("▓")
                For B As Integer = 0 To strContents.Length - 1
                    If Not strTitles(B) = "" Then
                        Result = Result & getNoHtmlText(strTitles(B)) & "◆" & getLink(strTitles(B)) & "/Index.shtml◆" & strContents(B) & "▓"
                    End If
                Next
            ElseIf URL.IndexOf("pashu") > 0 Then
                'Pashu
                Content = Content.Replace("<div id=""clisttitle"">".ToLower(), "<div id=clisttitle>".ToLower())
                Content = Content.Replace("<DIV id=""CListText"">".ToLower(), "<DIV id=CListText>".ToLower())
                Content = Content.Replace(vbCr, "")
                Content = Content.Replace(vbLf, "")
                ' Each match starts at the class attribute inside the cell's opening tag and ends
                ' at the first "</td>". One match is therefore one table cell, and a nested cell
                ' inside it ends the match early.
                StringPattern = "class=""tei"">.*?</td>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    strList &= StringMatches(I).Value & "▓"
                    I = I + 1
                End While

                Dim strTitles() As String = strList.Split("▓")
                ' The Trim check passes over blank entries, including the empty one after the
                ' final "▓", so they produce neither a row nor an index error.
                For B As Integer = 0 To strTitles.Length - 1
                    Dim strValue As String = strTitles(B)
                    If Not strValue.Trim() = "" Then

                        ' The pattern needs a space after the closing quote, so only hrefs
                        ' followed by another attribute match.
                        StringPattern = "href="".*?"" ".ToLower()
                        ' The href search runs on this one cell only, so the fourth href is
                        ' counted within the cell and not across the page.
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(strValue)
                        I = 0
                        J = StringMatches.Count - 1
                        ' Only the fourth href is used, and only when at least four exist.
                        ' Otherwise strLeftContent keeps the previous row's link, or "" for the
                        ' first row.
                        I = 3
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            ' getLink on a single href match drops its last path segment and the
                            ' href=" prefix. That directory is then also reused as the link for
                            ' every later row that has fewer than four hrefs.
                            strLeftContent = getLink(StringMatches(I).Value)
                            Exit While
                        End While

                        ' The match starts inside a tag at class=, so a leading "<" rebuilds it
                        ' into a tag that HTML stripping removes.
                        strValue = "<" & strValue
                        ' The order of these Replace calls matters. The whole escaped "<br>" pair
                        ' is removed first; if "&lt;" were replaced first, "&lt;br&gt;" would turn
                        ' into " br&gt;" and this line would no longer match it.
                        strValue = strValue.Replace("&lt;br&gt;", "")
                        strValue = strValue.Replace("&#38;hellip;", " ")
                        strValue = strValue.Replace("&lt;", " ")
                        ' After the line above turns "&lt;" into a space, an escaped paragraph tag
                        ' is left as " p&gt;". This line blanks that remainder.
                        strValue = strValue.Replace("p&gt;", " ")
                        strValue = strValue.Replace("&#38;mdash;", " ")
                        strValue = getNoHtmlText(strValue)
                        ' Each row must split into at least four "|" fields with a "]" in the
                        ' fourth, or the index raises and ends the whole list.
                        Dim strArr() As String = strValue.Split("|")
                        ' Only the text between the first and second "]" of field 3 becomes the
                        ' intro, and any fifth "|" field is dropped. Example: "a|b|c|d]e" gives
                        ' "a|b|c|d ]◆", then the link, then "◆e▓".
                        Result = Result & strArr(0) & "|" & strArr(1) & "|" & strArr(2) & "|" & strArr(3).Split("]")(0) & " ]◆" & strLeftContent & "◆" & strArr(3).Split("]")(1) & "▓"
                    End If
                Next
            ElseIf URL.IndexOf("bingdi") > 0 Then
                'Bing DI
                Content = Content.Replace(vbCr, "")
                Content = Content.Replace(vbLf, "")
                ' Each match runs from the ahui12 class attribute to the first "</span><br>". Once
                ' line breaks are gone, one result entry must therefore end with exactly that pair
                ' of tags.
                StringPattern = "class=""ahui12"">.*?</span><br>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    strList &= StringMatches(I).Value & "▓"
                    I = I + 1
                End While

                Dim strTitles() As String = strList.Split("▓")
                For B As Integer = 0 To strTitles.Length - 1
                    Dim strValue As String = strTitles(B)
                    If Not strValue.Trim() = "" Then
                        ' The date cell is rewritten to end in "</a>" so that the ">...</a>"
                        ' pattern below also captures it as a field.
                        strValue = strValue.Replace("日</td>", "</a>")

                        strValue = strValue.Replace("</span>", "</a>")
                        ' Matching is lazy and each search resumes after the previous match. Every
                        ' match runs from a ">" to the next "</a>" and may hold inner tags. The
                        ' date and span rewrites above are what turn those two cells into extra
                        ' matches.
                        StringPattern = ">.*?</a>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(strValue)
                        I = 0
                        J = StringMatches.Count - 1
                        Dim strTitle As String = ""
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            ' Prefixing "<a" turns the leading ">" of each match back into a tag,
                            ' so only the text is kept.
                            strTitle &= getNoHtmlText("<a" & StringFromMatch).Trim & "|"
                            I = I + 1
                        End While

                        ' The "." before the closing quote matches any character, so each href
                        ' value must be at least one character long.
                        StringPattern = "href="".*?.""".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(strValue)
                        I = 0
                        J = StringMatches.Count - 1
                        ' The third href is taken as the book link. Its last path segment is
                        ' replaced with List.shtm, so "/book/12/info.html" becomes
                        ' "/book/12/List.shtm".
                        strContent = StringMatches(2).Value.Replace("href=""", "")
                        strContent = Left(strContent, strContent.LastIndexOf("/")) & "/List.shtm"

                        ' Because strTitle ends in "|", the split has one more element than there
                        ' are fields. The row below reads indices up to 6, so seven matched cells
                        ' are the minimum.
                        Dim strArr() As String = strTitle.Split("|")
                        ' Seven text fields (indices 0 to 6) are needed. They are reordered into
                        ' the shared "title [ info ]◆link◆text▓" row layout.
                        Result = Result & strArr(2) & "  [ " & strArr(5) & " | " & strArr(0) & " " & strArr(1) & " | 最新章节 >>> " & strArr(3) & "|" & strArr(4) & " 更新 ]◆" & strContent & "◆" & strArr(6) & "▓"
                    End If
                Next
            ElseIf URL.IndexOf("shulu") > 0 Then

                '搜索结果
                If Content.IndexOf("搜索结果") > -1 Then
                    ' This heading text decides how the page is read. When it is present, the page
                    ' is parsed as a table of search results; when it is missing, the Else part
                    ' reads it as a single book's detail page.
                    Content = Content.Replace(vbCr, "")
                    Content = Content.Replace(vbLf, "")
                    ' The pattern depends on the exact attribute text and on the single space
                    ' between "</td>" and "</tr>". One match spans from a row's first result cell
                    ' to the end of that row.
                    StringPattern = "<td bgcolor=""#f7faf3"" class=aaa>.*?</td> </tr>".ToLower()
                    StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                    I = 0
                    J = StringMatches.Count - 1
                    While (I <= J)
                        Dim StringFromMatch As String = StringMatches(I).Value
                        strList &= StringMatches(I).Value & "▓"
                        I = I + 1
                    End While

                    Dim strTitles() As String = strList.Split("▓")
                    For B As Integer = 0 To strTitles.Length - 1
                        Dim strValue As String = strTitles(B)
                        If Not strValue.Trim() = "" Then
                            ' The href pattern ends at the closing quote and ">", so a match also
                            ' keeps any attributes after the link value. getMidString is then cut
                            ' at the target attribute to leave only the value.
                            StringPattern = "href="".*?"">".ToLower()
                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(strValue)
                            I = 0
                            J = StringMatches.Count - 1
                            I = 1
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                ' Only the second href is used, cut between href=" and " target=,
                                ' so an href without a following target attribute gives "".
                                strContent = getMidString(StringFromMatch, "href=""", """ target=")
                                Exit While
                            End While
                            ' Every run from a ">" to the next "</td>" becomes one "|" field,
                            ' after the "<" prefix rebuilds the opening tag that the match cuts in
                            ' half.
                            StringPattern = ">.*?</td>".ToLower()
                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(strValue)
                            I = 0
                            J = StringMatches.Count - 1
                            I = 0
                            ' strValue is cleared once the href search is done, so from here on it
                            ' holds the cell texts instead of the row's markup.
                            strValue = ""
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                strValue &= getNoHtmlText("<" & StringMatches(I).Value) & "|"
                                I = I + 1
                            End While

                            Dim strArr() As String = strValue.Split("|")
                            ' Fields 0, 2, 5, 1 and 4 fill the title and bracketed details, and
                            ' field 1 is used again as the intro, so a row must yield at least six
                            ' cells or the index raises. Example: cells t|a|b|c|d|e give "t [ b |e
                            ' |a|d ]◆link◆a▓".
                            Result = Result & strArr(0) & " [ " & strArr(2) & " |" & strArr(5) & " |" & strArr(1) & "|" & strArr(4) & " ]◆" & strContent & "◆" & strArr(1) & "▓"
                        End If
                    Next
                Else
                    ' Existing "▓" characters are removed first, so the only separators are the
                    ' ones put in place of the labels below.
                    Content = Content.Replace("▓", "")
                    Content = Content.Replace("类&nbsp;&nbsp;&nbsp; 别：", "▓")
                    Content = Content.Replace("作&nbsp;&nbsp;&nbsp; 者：", "▓")
                    Content = Content.Replace("管 理 员：", "▓")
                    Content = Content.Replace("全文长度：", "▓")
                    Content = Content.Replace("最后更新：", "▓")
                    Content = Content.Replace("文章状态：", "▓")
                    Content = Content.Replace("内容简介：", "▓")
                    Content = Content.Replace("最近章节：", "▓")
                    Content = Content.Replace("本书版主：", "▓")
                    Content = Content.Replace("点击阅读", "▓")
                    ' Fields are numbered by the order in which the labels appear on the page, not
                    ' by the order of the Replace calls. Index 0 is the page head with the title,
                    ' and at least nine parts are needed.
                    Dim strArr() As String = Content.Split("▓")
                    Dim reStr As String = ""

                    ' strArr(1) and strArr(2) hold the text after the first and second labels in
                    ' page order, each passed through getNoHtmlText.
                    Dim strStaus As String = getNoHtmlText(strArr(1))
                    Dim strTime As String = getNoHtmlText(strArr(2))

                    ' The title element sits in the page head, before every label, so it is
                    ' searched for in strArr(0) only.
                    Dim strAuth As String = getNoHtmlText(getMidString(strArr(0), "<title>", "</title>"))
                    ' Only the text before the first "-" of the title is kept. A title with no "-"
                    ' gives Left a length of -1, which throws, and the Catch reports it.
                    strAuth = Left(strAuth, strAuth.IndexOf("-"))
                    ' strArr(7) is the text after the seventh label found. Its line breaks are
                    ' removed so the intro stays within one "◆" field of the row.
                    Dim strContents As String = getNoHtmlText(strArr(7)).Replace(vbCr, "").Replace(vbLf, "")

                    ' The link is cut at .html"> and the extension put back, then its last segment
                    ' becomes index.html. Example: "/b/3/1.html" becomes "/b/3/index.html".
                    Dim strLink As String = getMidString(strArr(8), "href=""", ".html"">") & ".html"
                    ' If the cut link has no "/", LastIndexOf gives -1, Left raises, and the Catch
                    ' ends parsing. The link must therefore contain a path.
                    strLink = Left(strLink, strLink.LastIndexOf("/")) & "/index.html"

                    ' strArr(5) and strArr(8) come from the sixth and ninth label positions.
                    ' strArr(8) is read twice: once above for its href and once here for its text.
                    Dim strAuthIP As String = getNoHtmlText(strArr(5))
                    Dim strXingZhi As String = getNoHtmlText(strArr(8))

                    ' A detail page yields exactly one row, in the same "title [ … ]◆link◆intro▓"
                    ' layout as the list pages, so callers can split both kinds the same way.
                    Result = Result & strAuth & " [ " & strTime & " | " & strStaus & "|" & strXingZhi & "|" & strAuthIP & " ]◆" & strLink & "◆" & strContents & "▓"
                End If
            ElseIf URL.IndexOf("bookge") > 0 Then

                ' As in the shulu branch, this heading text chooses between a list page, parsed
                ' with the table row pattern, and a book detail page, parsed by the label split in
                ' the Else part.
                If Content.IndexOf("书籍列表") > -1 Then


                    Content = Content.Replace(vbCr, "")
                    Content = Content.Replace(vbLf, "")
                    ' The pattern holds four literal spaces between the tags, so any change to the
                    ' page's whitespace stops all matches.
                    StringPattern = "<tr>    <td height=""22"">.*?</tr>".ToLower()
                    StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                    I = 0
                    J = StringMatches.Count - 1
                    While (I <= J)
                        Dim StringFromMatch As String = StringMatches(I).Value
                        strList &= StringMatches(I).Value & "▓"
                        I = I + 1
                    End While

                    Dim strTitles() As String = strList.Split("▓")
                    For B As Integer = 0 To strTitles.Length - 1

                        Dim strValue As String = strTitles(B)
                        ' Blank entries, including the empty one after the final "▓", are skipped
                        ' and make no row.
                        If Not strValue.Trim() = "" Then

                            StringPattern = "href="".*?"">".ToLower()
                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(strValue)
                            I = 0
                            J = StringMatches.Count - 1
                            ' The body runs only when at least four hrefs exist, but it reads the
                            ' third one. Its directory plus "/List.htm" becomes the chapter list
                            ' link.
                            I = 3
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(2).Value
                                ' getResult later strips "/List.htm" from this text to rebuild
                                ' chapter links.
                                strContent = getLink(StringFromMatch) & "/List.htm"
                                Exit While
                            End While
                            StringPattern = ">.*?</td>".ToLower()
                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(strValue)
                            I = 0
                            J = StringMatches.Count - 1
                            I = 0
                            ' strValue is reused here. The raw row is first read for its hrefs,
                            ' then cleared and refilled with the cell texts, so the href search
                            ' must run before this reset.
                            strValue = ""
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                ' Square brackets are removed and each cell trimmed before
                                ' joining, so row fields carry no bracket text.
                                strValue &= getNoHtmlText("<" & StringMatches(I).Value.Replace("[", "").Replace("]", "")).Trim & "|"
                                I = I + 1
                            End While
                            Dim strArr() As String = strValue.Split("|")
                            ' Cells 1, 3, 0, 2 and 4 fill the title and bracketed details, and
                            ' cell 5 is the intro, so each row needs at least six cells. Example:
                            ' cells a|b|c|d|e|f give "b  [ d | 网络原创 a | 最新章节 >>> c|e ]◆link◆f▓".
                            Result = Result & strArr(1) & "  [ " & strArr(3) & " | 网络原创 " & strArr(0) & " | 最新章节 >>> " & strArr(2) & "|" & strArr(4) & " ]◆" & strContent & "◆" & strArr(5) & "▓"
                        End If
                    Next
                Else
                    ' The detail page here is parsed with exactly the same label list and field
                    ' indices as the shulu detail branch. A change to the label order affects both
                    ' branches the same way.
                    Content = Content.Replace("▓", "")
                    Content = Content.Replace("类&nbsp;&nbsp;&nbsp; 别：", "▓")
                    Content = Content.Replace("作&nbsp;&nbsp;&nbsp; 者：", "▓")
                    Content = Content.Replace("管 理 员：", "▓")
                    Content = Content.Replace("全文长度：", "▓")
                    Content = Content.Replace("最后更新：", "▓")
                    Content = Content.Replace("文章状态：", "▓")
                    Content = Content.Replace("内容简介：", "▓")
                    Content = Content.Replace("最近章节：", "▓")
                    Content = Content.Replace("本书版主：", "▓")
                    Content = Content.Replace("点击阅读", "▓")
                    Dim strArr() As String = Content.Split("▓")
                    Dim reStr As String = ""

                    Dim strStaus As String = getNoHtmlText(strArr(1))
                    Dim strTime As String = getNoHtmlText(strArr(2))

                    Dim strAuth As String = getNoHtmlText(getMidString(strArr(0), "<title>", "</title>"))
                    ' As in the shulu detail branch, a title with no "-" makes Left raise. The
                    ' Catch then returns "", because no row has been added yet.
                    strAuth = Left(strAuth, strAuth.IndexOf("-"))
                    Dim strContents As String = getNoHtmlText(strArr(7)).Replace(vbCr, "").Replace(vbLf, "")

                    Dim strLink As String = getMidString(strArr(8), "href=""", ".html"">") & ".html"
                    strLink = Left(strLink, strLink.LastIndexOf("/")) & "/index.html"

                    Dim strAuthIP As String = getNoHtmlText(strArr(5))
                    Dim strXingZhi As String = getNoHtmlText(strArr(8))

                    Result = Result & strAuth & " [ " & strTime & " | " & strStaus & "|" & strXingZhi & "|" & strAuthIP & " ]◆" & strLink & "◆" & strContents & "▓"


                End If
            End If
        Catch ex As Exception
            ' A failure shows a message box and returns the rows built so far.
            MsgBox("getRsult" + ex.Message)
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Type "list" returns chapters as getResult rows ending in "▓". Type "content" returns the
    ''' chapter text, or an "images:▓" list. Any other Type or unknown site returns "".
    ''' </summary>
    Public Function getBookChap(ByVal URL As String, ByVal Content As String, ByVal Type As String) As String
        ' Result ends up holding chapter rows, chapter text or the "images:▓" list. The
        ' post-processing at the end of the method acts on it whenever Type is "content",
        ' including after an exception.
        Dim Result As String = ""
        Try
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            ' The page is lowercased before any site branch runs, so every pattern and removal
            ' string below is written in, or converted to, lowercase to match.
            Content = Content.ToLower()
            ' Sites are tested in this order, and the first name found after position 0 in URL
            ' wins. A Type other than "list" or "content" matches no Case and leaves Result as "".
            If URL.IndexOf("xiaoshuo520") > 0 Then
                Select Case Type
                    Case "list"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        ' One chapter is one list item holding a link. The URL passed on to
                        ' getResult is the same one tested here, so getResult picks the matching
                        ' site branch to build the chapter link.
                        StringPattern = "<li><a href=.*?</a></li>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            ' Each chapter row is getResult's four "◆" fields followed by "▓". Two
                            ' chapters therefore give "t◆l◆d◆s▓t◆l◆d◆s▓".
                            Result = Result & getResult(StringMatches(I).Value, URL) & "▓"
                            I = I + 1
                        End While
                    Case "content"
                        ' Line breaks become "<br>" instead of being dropped, so the pattern can
                        ' span lines while break positions stay marked in the markup.
                        Content = Content.Replace(vbCr, "<br>")
                        Content = Content.Replace(vbLf, "<br>")
                        ' The backslash-wrapped form is removed before the bare name. Removing the
                        ' bare name first would leave the backslashes behind in the text.
                        Content = Content.Replace("\\xiaoshuo520.com\\", "")
                        Content = Content.Replace("xiaoshuo520.com", "")
                        ' With the id unquoted, the BookText pattern below needs only one form.
                        ' Both arguments are lowercased to match the lowercased page.
                        Content = Content.Replace("<DIV id=""BookText"">".ToLower(), "<DIV id=BookText>".ToLower())
                        Content = Content.Replace("<div style=""display:none"">".ToLower(), "<div style='display:none'>".ToLower())
                        ' Hidden blocks are cut out before the text is located. Otherwise the
                        ' first "</div>" inside one would end the lazy BookText match early, and
                        ' its hidden text would be kept.
                        StringPattern = "<div style='display:none'>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            ' Content.Replace removes every copy of the matched block. Duplicate
                            ' hidden blocks therefore vanish on the first pass, even though the
                            ' loop still visits their later matches.
                            Content = Content.Replace(StringFromMatch, "")
                            I = I + 1
                        End While
                        ' Lazy matching ends the text at the first "</div>" after the BookText
                        ' opening, which is why the hidden blocks were removed first.
                        StringPattern = "<DIV id=BookText>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = getNoHtmlText(StringMatches(I).Value)
                            I = I + 1
                            ' Only the first BookText block is used. The increment before Exit
                            ' While has no effect.
                            Exit While
                        End While
                        ' An empty text means an image-only chapter. The result then becomes
                        ' "images:▓" followed by one "▓"-terminated image address each, and that
                        ' prefix is how callers tell the two apart.
                        If Result.Trim = "" Then
                            Result = ""
                            StringPattern = "<img src=""http://.*?</div>".ToLower()
                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                            I = 0
                            J = StringMatches.Count - 1
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                Result = Result & getMidString(StringMatches(I).Value, "<img src=""", """ ") & "▓"
                                I = I + 1
                            End While
                            ' Example: two sources a and b give "images:▓a▓b▓". Split on "▓", that
                            ' is "images:", "a", "b" and an empty last element.
                            Result = "images:▓" & Result
                        End If

                End Select
            ElseIf URL.IndexOf("86zw") > 0 Then
                Select Case Type
                    Case "list"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        StringPattern = "<li><a href=.*?</a></li>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = Result & getResult(StringMatches(I).Value, URL) & "▓"
                            I = I + 1
                        End While
                    Case "content"
                        Content = Content.Replace(vbCr, "<br>")
                        Content = Content.Replace(vbLf, "<br>")
                        ' This branch repeats the xiaoshuo520 content steps; only the site name
                        ' strings removed here differ.
                        Content = Content.Replace("\\86zw.com\\", "")
                        Content = Content.Replace("86zw.com", "")
                        Content = Content.Replace("<DIV id=""BookText"">".ToLower(), "<DIV id=BookText>".ToLower())
                        Content = Content.Replace("<div style=""display:none"">".ToLower(), "<div style='display:none'>".ToLower())
                        StringPattern = "<div style='display:none'>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Content = Content.Replace(StringFromMatch, "")
                            I = I + 1
                        End While
                        StringPattern = "<DIV id=BookText>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = getNoHtmlText(StringMatches(I).Value)
                            I = I + 1
                            Exit While
                        End While
                        If Result.Trim = "" Then
                            Result = ""
                            StringPattern = "<img src=""http://.*?</div>".ToLower()
                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                            I = 0
                            J = StringMatches.Count - 1
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                Result = Result & getMidString(StringMatches(I).Value, "<img src=""", """ ") & "▓"
                                I = I + 1
                            End While
                            Result = "images:▓" & Result
                        End If
                End Select
            ElseIf URL.IndexOf("pashu") > 0 Then
                Select Case Type
                    Case "list"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        StringPattern = "<li><a href=.*?</a></li>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = Result & getResult(StringMatches(I).Value, URL) & "▓"
                            I = I + 1
                        End While
                    Case "content"
                        ' Here line breaks are deleted instead of being turned into "<br>", so any
                        ' break in the extracted text comes from markup in the page itself.
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        Content = Content.Replace("\\pashu.org\\", "")
                        Content = Content.Replace("pashu.org", "")
                        ' The full banner strings are removed before the bare address inside them,
                        ' so no fragment of a banner is left in the text.
                        Content = Content.Replace("爬书网(www.pashu8.com)－最好的电子书下载网站", "").Replace("爬书网www.pashu8.com－最好的电子书下载网站", "").Replace("www.pashu8.com", "")
                        Content = Content.Replace("<DIV id=""BookText"">".ToLower(), "<DIV id=BookText>".ToLower())
                        Content = Content.Replace("<div style=""display:none"">".ToLower(), "<div style='display:none'>".ToLower())
                        StringPattern = "<div style='display:none'>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Content = Content.Replace(StringFromMatch, "")
                            I = I + 1
                        End While
                        StringPattern = "<DIV id=BookText>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = getNoHtmlText(StringMatches(I).Value)
                            I = I + 1
                            Exit While
                        End While

                        If Result.Trim = "" Then
                            Result = ""
                            ' For this site the fallback looks for centred image blocks, and the
                            ' loop below joins their src values to the site host.
                            StringPattern = "<div align=""center""><img.*?</div>".ToLower()

                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                            I = 0
                            J = StringMatches.Count - 1
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                ' Image sources on this site are taken as site-relative and joined
                                ' to the host. The same applies to the other branches that prefix
                                ' a host.
                                Result = Result & "http://www.pashu.org" & getMidString(StringMatches(I).Value, "<img src=""", """ ") & "▓"
                                I = I + 1
                            End While
                            Result = "images:▓" & Result
                        End If
                End Select
            ElseIf URL.IndexOf("bingdi") > 0 Then
                Select Case Type
                    Case "list"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        StringPattern = "<li><a href=.*?</a></li>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = Result & getResult(StringMatches(I).Value, URL) & "▓"
                            I = I + 1
                        End While
                    Case "content"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        Content = Content.Replace("\\bingdi.com\\", "")
                        Content = Content.Replace("bingdi.com", "")
                        Content = Content.Replace("<DIV id=""BookText"">".ToLower(), "<DIV id=BookText>".ToLower())
                        Content = Content.Replace("<div style=""display:none"">".ToLower(), "<div style='display:none'>".ToLower())
                        StringPattern = "<div style='display:none'>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Content = Content.Replace(StringFromMatch, "")
                            I = I + 1
                        End While
                        StringPattern = "<DIV id=BookText>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = getNoHtmlText(StringMatches(I).Value)
                            I = I + 1
                            Exit While
                        End While
                        If Result.Trim = "" Then
                            Result = ""
                            ' Only sources that start at the site-relative "/uploadphoto" path
                            ' match, and the loop prefixes the site host to each.
                            StringPattern = "<img src=""/uploadphoto.*?</div>".ToLower()
                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                            I = 0
                            J = StringMatches.Count - 1
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                Result = Result & "http://www.bingdi.com" & getMidString(StringMatches(I).Value, "<img src=""", """ ") & "▓"
                                I = I + 1
                            End While
                            Result = "images:▓" & Result
                        End If
                End Select
            ElseIf URL.IndexOf("shulu") > 0 Then
                Select Case Type
                    Case "list"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        StringPattern = "<li><a href=.*?</a></li>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = Result & getResult(StringMatches(I).Value, URL) & "▓"
                            I = I + 1
                        End While
                    Case "content"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        ' This branch removes the same name strings as the pashu content branch
                        ' before running the shared BookText steps.
                        Content = Content.Replace("\\pashu.org\\", "")
                        Content = Content.Replace("pashu.org", "")
                        Content = Content.Replace("<DIV id=""BookText"">".ToLower(), "<DIV id=BookText>".ToLower())
                        Content = Content.Replace("<div style=""display:none"">".ToLower(), "<div style='display:none'>".ToLower())
                        StringPattern = "<div style='display:none'>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Content = Content.Replace(StringFromMatch, "")
                            I = I + 1
                        End While
                        StringPattern = "<DIV id=BookText>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = getNoHtmlText(StringMatches(I).Value)
                            I = I + 1
                            Exit While
                        End While
                        If Result.Trim = "" Then
                            Result = ""
                            StringPattern = "<img src=""http://.*?</div>".ToLower()

                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                            I = 0
                            J = StringMatches.Count - 1
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                Result = Result & getMidString(StringMatches(I).Value, "<img src=""", """ ") & "▓"
                                I = I + 1
                            End While
                            Result = "images:▓" & Result
                        End If
                End Select
            ElseIf URL.IndexOf("bookge") > 0 Then


                Select Case Type
                    Case "list"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        ' The bookge list page wraps each chapter in a left-aligned div instead of
                        ' a list item. getResult's bookge branch then builds the chapter link from
                        ' URL.
                        StringPattern = "<div align=""left"">.*?</div>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = Result & getResult(StringMatches(I).Value, URL) & "▓"
                            I = I + 1
                        End While
                    Case "content"


                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        Content = Content.Replace("\\bookge.com\\", "")
                        Content = Content.Replace("bookge.com", "")
                        Content = Content.Replace("<DIV id=""BookText"">".ToLower(), "<DIV id=BookText>".ToLower())
                        Content = Content.Replace("<div style=""display:none"">".ToLower(), "<div style='display:none'>".ToLower())
                        StringPattern = "<div style='display:none'>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Content = Content.Replace(StringFromMatch, "")
                            I = I + 1
                        End While

                        ' The pattern stops before ">", so it matches the booktext div whatever
                        ' follows its id. The lazy match still ends at the first "</div>".
                        StringPattern = "<div id=booktext.*?</div>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = getNoHtmlText(StringMatches(I).Value)
                            I = I + 1
                            Exit While
                        End While
                        If Result.Trim = "" Then
                            Result = ""
                            StringPattern = "<div align=""center""><img.*?</div>".ToLower()

                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                            I = 0
                            J = StringMatches.Count - 1
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                Result = Result & "http://www.bookge.com" & getMidString(StringFromMatch, "<img src=""", """ ") & "▓"
                                I = I + 1
                            End While
                            Result = "images:▓" & Result
                        End If


                End Select
            ElseIf URL.IndexOf("shulou") > 0 Then

                Select Case Type
                    Case "list"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        StringPattern = "<li><a href=.*?</a></li>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = Result & getResult(StringMatches(I).Value, URL) & "▓"
                            I = I + 1
                        End While
                    Case "content"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        Content = Content.Replace("\\shulou.com\\", "")
                        Content = Content.Replace("shulou.com", "")
                        Content = Content.Replace("<DIV id=""BookText"">".ToLower(), "<DIV id=BookText>".ToLower())
                        Content = Content.Replace("<div style=""display:none"">".ToLower(), "<div style='display:none'>".ToLower())
                        StringPattern = "<div style='display:none'>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Content = Content.Replace(StringFromMatch, "")
                            I = I + 1
                        End While
                        StringPattern = "<DIV id=BookText>.*?</DIV>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = getNoHtmlText(StringMatches(I).Value)
                            I = I + 1
                            Exit While
                        End While
                        ' Text containing "img]/downfile/" is also treated as image-only.
                        If Result.Trim = "" Or Result.IndexOf("img]/downfile/") > -1 Then
                            Result = ""
                            StringPattern = "<div class=""divimage"">.*?</div>".ToLower()
                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                            I = 0
                            J = StringMatches.Count - 1
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                Result = Result & getMidString(StringMatches(I).Value, "<img src=""", """ ").Replace("http://img./", "http://www.shulou.com/") & "▓"
                                I = I + 1
                            End While
                            Result = "images:▓" & Result
                        End If
                End Select
            ElseIf URL.IndexOf("niubb") > 0 Then


                Select Case Type
                    Case "list"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        ' Chapter links on this site sit in table cells. The pattern needs the
                        ' opening quote right after href= and a closing "</a></td>" pair.
                        StringPattern = "<td><a href="".*?</a></td>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = Result & getResult(StringMatches(I).Value, URL) & "▓"
                            I = I + 1
                        End While
                    Case "content"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        Content = Content.Replace("www.00ks.com首发", "")
                        Content = Content.Replace("www.00ks.com", "")
                        Content = Content.Replace("00ks.com", "")
                        Content = Content.Replace("www.wanshulou.com", "")
                        Content = Content.Replace("www.dawenxue.com", "")
                        Content = Content.Replace("www.niubb.net", "")

                        ' A chapter's text must end with "</div>" directly followed by "<center>".
                        ' The lazy match stops at the first such pair.
                        StringPattern = "<div class=""txt"" id=""zoom"">.*?</div><center>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            ' A text block that embeds a divimage picture forces the image
                            ' fallback by leaving Result empty.
                            If StringFromMatch.IndexOf("<div class=""divimage""><img src=""") > -1 Then
                                Result = ""
                            Else
                                Result = getNoHtmlText(StringMatches(I).Value)
                                I = I + 1
                            End If

                            Exit While
                        End While

                        ' Text that is really the site's recommendation page is discarded in
                        ' favour of images.
                        If Result.Trim = "" Or Result.IndexOf("牛bb小说阅读网向您推荐") > -1 Or Result.IndexOf("其他书友正在浏览") > -1 Then
                            Result = ""
                            StringPattern = "<div class=""divimage""><img.*?</div>".ToLower()

                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                            I = 0
                            J = StringMatches.Count - 1
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                Result = Result & "http://www.niubb.net" & getMidString(StringMatches(I).Value, "<img src=""", """ ").Replace("http://", "") & "▓"
                                I = I + 1
                            End While
                            Result = "images:▓" & Result
                        End If

                End Select
            ElseIf URL.IndexOf("sina") > 0 Then
                Select Case Type
                    Case "list"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        ' Removing this indented form leaves only the chapter links that directly
                        ' follow other markup for the pattern below.
                        Content = Content.Replace("        <a href=""chapter_", "")
                        ' Each match runs from a chapter_ link to the first "</a></li>".
                        ' getResult's sina branch builds the full address from the href up to
                        ' ".html".
                        StringPattern = "<a href=""chapter_.*?</a></li>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            Result = Result & getResult(StringMatches(I).Value, URL) & "▓"
                            I = I + 1
                        End While
                    Case "content"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        ' The chapter block runs from the conttxt div to the first "</p></div>",
                        ' so the last paragraph must close directly before the div does.
                        StringPattern = "<div id=""conttxt"".*?</p></div>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            ' Only the first picture in the text is taken. It is prefixed with
                            ' "图：" and a line break, placed ahead of the text.
                            If StringFromMatch.IndexOf("src=""") > -1 Then
                                ' When no jpg source ending in a quote is found, the result is
                                ' just ".jpg", and the gif form is tried next. A bare ".gif" after
                                ' that means there is no picture, and Result is reset to "".
                                Result = getMidString(StringFromMatch, "src=""", ".jpg""") & ".jpg"
                                If Result = ".jpg" Then
                                    Result = getMidString(StringFromMatch, "src=""", ".gif""") & ".gif"
                                End If
                                If Not Result = ".gif" Then
                                    Result = "图：" & Result & vbCrLf
                                Else
                                    Result = ""
                                End If
                            End If
                            ' Each paragraph gets seven non-breaking spaces as a leading indent,
                            ' placed before the tags are stripped.
                            StringFromMatch = StringFromMatch.Replace("<p>", "<p>&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;")
                            ' The processed text is appended after any picture line. Because of
                            ' Exit While, only the first conttxt block is read.
                            Result = Result & getNoHtmlText(StringFromMatch)
                            I = I + 1
                            Exit While
                        End While
                        If Result.Trim = "" Then
                            Result = ""
                            StringPattern = "<img src=""http://.*?</div>".ToLower()

                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                            I = 0
                            J = StringMatches.Count - 1
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                Result = Result & getMidString(StringFromMatch, "<img src=""", """ ") & "▓"
                                I = I + 1
                            End While
                            Result = "images:▓" & Result
                        End If
                End Select
            ElseIf URL.IndexOf("douban") > 0 Then
                Select Case Type
                    Case "list"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        ' Each match is a whole tlst list block, and each becomes one numbered row
                        ' built by getResult.
                        StringPattern = "<ul class=""tlst clearfix"".*?</ul>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            ' Rows are numbered from 1, as in "1. title (…)◆link◆◆".
                            Result = Result & (I + 1).ToString & ". " & getResult(StringMatches(I).Value, URL) & "▓"
                            I = I + 1
                        End While
                    Case "content"
                        Content = Content.Replace(vbCr, "")
                        Content = Content.Replace(vbLf, "")
                        ' Review blocks must end with two closing divs in a row, and each lazy
                        ' match stops at the first such pair.
                        StringPattern = "<div class=""piir hreview"">.*?</div></div>".ToLower()
                        StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                        I = 0
                        J = StringMatches.Count - 1
                        While (I <= J)
                            Dim StringFromMatch As String = StringMatches(I).Value
                            ' Matched review blocks are joined without separators; the span
                            ' rewrites below supply the split points.
                            Result = Result & StringFromMatch
                            I = I + 1
                        End While
                        Dim strComResult As String = Result
                        ' The review blocks are joined, then split at these span openings, so each
                        ' piece becomes one output line.
                        strComResult = strComResult.Replace("<span class=""mn"">", "▓")
                        strComResult = strComResult.Replace("<span class=""pl2"">", "▓")
                        strComResult = strComResult.Replace("<span class=""pl"">", "▓")
                        Result = ""
                        Dim strArr() As String = strComResult.Split("▓")
                        For I = 0 To strArr.Length - 1
                            Dim strTemp As String = strArr(I)
                            strTemp = getNoHtmlText(strTemp)
                            ' Each piece is cut before the trailing vote or reply prompt, so only
                            ' the review text stays.
                            If strTemp.IndexOf("你认为这篇评论") > -1 Then
                                ' Left keeps only the text before the marker. Example: a piece
                                ' reading "good book" followed by the marker gives "good book" and
                                ' a line break.
                                Result = Result & Left(strTemp, strTemp.IndexOf("你认为这篇评论")) & vbCrLf
                            ElseIf strTemp.IndexOf("我来回应") > -1 Then
                                Result = Result & Left(strTemp, strTemp.IndexOf("我来回应")) & vbCrLf
                            Else
                                Result = Result & strTemp & vbCrLf
                            End If
                        Next
                        ' Each piece adds a line break even when it is empty, but Trim ignores
                        ' these. The image fallback therefore runs only when every piece is blank.
                        If Result.Trim = "" Then
                            Result = ""
                            StringPattern = "<img src=""http://.*?</div>".ToLower()

                            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                            I = 0
                            J = StringMatches.Count - 1
                            While (I <= J)
                                Dim StringFromMatch As String = StringMatches(I).Value
                                Result = Result & getMidString(StringFromMatch, "<img src=""", """ ") & "▓"
                                I = I + 1
                            End While
                            Result = "images:▓" & Result
                        End If
                End Select
            End If
        Catch ex As Exception
            MsgBox("getRsult" + ex.Message)

        End Try
        ' Runs even after a caught exception, and also on an "images:" result. getNoSpaceRow then
        ' adds two line feeds after its single line.
        If Type = "content" Then
            ' getNoHtmlText runs again on text a branch has already processed. For an "images:"
            ' result it also runs over the address list before getNoSpaceRow reshapes the lines.
            Result = getNoHtmlText(Result)
            Result = getNoSpaceRow(Result)
        End If
        Return Result
    End Function
    ''' <summary>
    ''' Keeps only non-blank lines, split on vbLf, and ends each with two line feeds. Example: "a"
    ''' vbLf vbLf " b" becomes "a" vbLf vbLf " b" vbLf vbLf. Empty input returns "".
    ''' </summary>
    Private Function getNoSpaceRow(ByVal Content As String) As String
        getNoSpaceRow = ""
        ' Split on vbLf leaves any vbCr at the end of a line. Trim treats it as whitespace, so
        ' lines holding only vbCr are dropped as well.
        Dim strArr As String() = Content.Split(vbLf)
        For Each tempstr As String In strArr
            If Not tempstr.Trim() = "" Then
                ' Each kept line is followed by two line feeds, which leaves one blank line
                ' between lines in the output.
                getNoSpaceRow = getNoSpaceRow & tempstr & vbLf & vbLf
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns the link texts from a results page as "▓"-terminated entries, or "" for empty input.
    ''' Each entry comes from a link that opens in a new window and is followed by a closing table
    ''' cell.
    ''' </summary>
    Public Function getBaiduList(ByVal Content As String) As String
        Dim Result As String = ""
        Try
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            Content = Content.ToLower()
            If Not Content = "" Then
                ' The lowercased pattern finds only unquoted target=_blank links that close with
                ' "</a></td>" directly.
                StringPattern = "target=_blank>.*?</A></TD>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                ' The first link match is skipped; the rest yield their link text.
                I = 1
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    ' getMidString is given the first ">" and the next "<", which yields the link
                    ' text. Example: "target=_blank>name</a></td>" gives "name▓".
                    Result = Result & getMidString(StringMatches(I).Value, ">", "<") & "▓"
                    I = I + 1
                End While
            End If
        Catch ex As Exception
            MsgBox("getBaiduList" + ex.Message)
        End Try
        Return Result
    End Function
    Public Function getQQsosoList(ByVal Content As String) As String
        Dim Result As String = ""
        ' These run outside the Try, so a Nothing argument raises to the caller instead of showing
        ' a message box.
        Content = Content.Replace(vbCr, "")
        ' Line breaks are removed so that one lazy pattern can match a whole table row.
        Content = Content.Replace(vbLf, "")
        Try
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            If Not Content = "" Then
                ' Each row must end with two tab characters before "</tr>". Content is not
                ' lowercased here; IgnoreCase covers the case.
                StringPattern = "<tr class="".*?" & vbTab & vbTab & "</tr>"
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                ' The first match is skipped.
                I = 1
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    Result = Result & getSOSOResult(StringFromMatch) & getMidString(StringMatches(I).Value, "qqdl://", """ onclick=""javascript") & "▓"
                    I = I + 1
                End While
            End If
        Catch ex As Exception
            MsgBox("getBaiduList" + ex.Message)
        End Try

        Return Result
    End Function
    ''' <summary>
    ''' Splits a result row into its div cells and returns the non-blank cell texts, each followed
    ''' by "◆". Empty input returns "".
    ''' </summary>
    Public Function getSOSOResult(ByVal Content As String) As String
        Dim Result As String = ""
        Try
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            If Not Content = "" Then
                ' The lazy match ends at the first "</div>", so a div nested inside another closes
                ' the outer match early, and the rest of the outer cell falls outside the match.
                StringPattern = "<div.*?</div>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                ' The last div match of the row is left out.
                J = StringMatches.Count - 2
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    StringFromMatch = getNoHtmlText("<" & StringFromMatch)
                    ' Blank cells are skipped, so the number of "◆" fields can differ from row to
                    ' row.
                    If Not StringFromMatch.Trim = "" Then
                        Result = Result & StringFromMatch & "◆"
                    End If
                    I = I + 1
                End While
            End If
        Catch ex As Exception
            MsgBox("getSOSOResult" + ex.Message)
        End Try

        Return Result
    End Function
    ''' <summary>
    ''' Returns the texts of links that open in a new window, one "▓"-terminated entry each. Links
    ''' whose text is blank are skipped.
    ''' </summary>
    Public Function getBaiduMusic(ByVal Content As String) As String
        Dim Result As String = ""
        Try
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            Content = Content.ToLower()
            ' The quoted target form is rewritten to the unquoted one so one pattern covers both.
            Content = Content.Replace("target=""_blank"">", "target=_blank>")
            If Not Content = "" Then
                ' Each match runs from the target attribute to the next "</a>", so it captures the
                ' link text plus any tags inside the link.
                StringPattern = "target=_blank>.*?</A>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    ' Prefixing "<" lets the cut "target=_blank>" piece be read as a tag by
                    ' getNoHtmlText, leaving the link text.
                    StringFromMatch = getNoHtmlText("<" & StringFromMatch)
                    If Not StringFromMatch.Trim = "" Then
                        Result = Result & StringFromMatch & "▓"
                    End If
                    I = I + 1
                End While
            End If
        Catch ex As Exception
            MsgBox("getBaiduList" + ex.Message)
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Extracts one "value◆◆text" row per matching block. Line breaks are removed and the text is
    ''' lowercased outside the Try, so a Nothing Content raises to the caller.
    ''' </summary>
    Public Function getDaiQiImages(ByVal Content As String, ByVal Type As String) As String
        Dim Result As String = ""
        Content = Content.Replace(vbCr, "")
        Content = Content.Replace(vbLf, "")
        Content = Content.ToLower()
        Try
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            If Not Content = "" Then
                Select Case Type
                    ' An empty Type selects the fcs block layout; any other value selects the
                    ' list-item layout.
                    Case ""
                        ' A block runs from the fcs div to the first "></div>", so its closing div
                        ' must directly follow the end of a tag.
                        StringPattern = "<div class=""fcs"">.*?></div>".ToLower()
                    Case Else
                        ' Each list item must end with "</a></p></li>", with nothing between these
                        ' tags.
                        StringPattern = "<li><div>.*?</a></p></li>".ToLower()

                End Select
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    ' getDaQiValue raises on a block with no quote. The Catch here then shows a
                    ' message and returns the rows built before that block.
                    Result = Result & getDaQiValue(StringMatches(I).Value) & "▓"
                    I = I + 1
                End While
            End If
        Catch ex As Exception
            MsgBox("getBaiduList" + ex.Message)
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Returns the src of the first image tag whose attributes reach border="0", or "" when there
    ''' is none.
    ''' </summary>
    Public Function getDaiQiImagesValue(ByVal Content As String) As String
        Dim Result As String = ""
        Content = Content.ToLower()
        Try
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            If Not Content = "" Then
                ' The match runs from the first "<img src=" to the next border="0", which may lie
                ' in a later tag if the first image has no such attribute.
                StringPattern = "<img src=.*?border=""0""".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    ' The src must be quoted and followed directly by a space and border="0" for
                    ' these markers to frame it.
                    Result = Result & getMidString(StringFromMatch, "src=""", """ border=""0""")
                    Exit While
                End While
            End If
        Catch ex As Exception
            MsgBox("getBaiduList" + ex.Message)
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Turns one block into "value◆◆text"; the middle field is always left empty.
    ''' </summary>
    Private Function getDaQiValue(ByVal Content As String)
        Dim Result As String = ""

        Content = Content.Replace("<p>", """")
        Dim StringPattern As String = ""
        Dim StringMatches As MatchCollection = Nothing

        Dim I As Integer = 0
        Dim J As Integer = 0

        If Not Content = "" Then

            ' The lazy pair finds the first quoted value. Example: a block starting <a
            ' href="x.htm"> gives the match "x.htm" with its quotes, and the quotes are then
            ' removed. A block that begins with "<p>" uses that paragraph start as the opening
            ' quote.
            StringPattern = """.*?""".ToLower()
            StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
            ' The first quoted value, with <p> also acting as a quote, is taken as the link,
            ' giving "value◆◆text". Input with no quote makes StringMatches(0) raise to the
            ' caller's Try.
            Result = StringMatches(0).Value.Replace("""", "") & "◆◆" & getNoHtmlText(Content)
        End If
        getDaQiValue = Result
    End Function
    ''' <summary>
    ''' Returns one row per book entry on a listing page. Each row comes from getQianDianValue and
    ''' ends with "▓"; entries that give "" are skipped.
    ''' </summary>
    Public Function getQiDianList(ByVal Content As String) As String
        Dim Result As String = ""
        Content = Content.ToLower()
        Content = Content.Replace(vbCr, "")
        Content = Content.Replace(vbLf, "")
        ' Rows using sw1 are renamed to sw2, so a single pattern covers both row classes.
        Content = Content.Replace("""sw1""", """sw2""")
        Try
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            Content = Content.ToLower()
            If Not Content = "" Then
                '<div class="sw2">
                StringPattern = "<div class=""sw2"">.*?</div>        </div>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    ' getQianDianValue swallows its own errors and returns "" for short blocks, so
                    ' the check below is what drops them.
                    StringFromMatch = getQianDianValue(StringMatches(I).Value)
                    If Not StringFromMatch.Trim = "" Then
                        Result = Result & StringFromMatch & "▓"
                    End If

                    I = I + 1
                End While
            End If
        Catch ex As Exception
            MsgBox("getQiDianList" + ex.Message)
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Collects the jpg addresses listed in a script array on the page, as "▓"-terminated entries.
    ''' </summary>
    Public Function getBookImage(ByVal Content As String) As String
        Dim Result As String = ""
        Content = Content.ToLower()
        Try
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            Content = Content.ToLower()
            If Not Content = "" Then
                ' The source is a script array of quoted strings, and each match starts at a ","
                ' separator. Matches that still contain a quote ran across two entries and are
                ' skipped.
                StringPattern = """,""http://.*?.jpg".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    StringFromMatch = StringFromMatch.Replace(""",""", "")
                    If StringFromMatch.IndexOf("""") < 0 Then
                        Result = Result & StringFromMatch & "▓"
                    End If
                    I = I + 1
                End While
            End If
        Catch ex As Exception
            MsgBox("getBookImage" + ex.Message)
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Reads fixed text runs from one listing block and joins seven of them with "|".
    ''' </summary>
    Private Function getQianDianValue(ByVal Content As String)
        Dim Result As String = ""
        Try
            If Not Content.Trim = "" Then
                Dim StringPattern As String = ""
                Dim StringMatches As MatchCollection = Nothing

                Dim I As Integer = 0
                Dim J As Integer = 0
                ' Every run from a ">" to the next "<" is counted, including the empty runs
                ' between adjacent tags. The fixed positions below therefore depend on the block's
                ' exact tag layout.
                StringPattern = ">.*?<"
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                If StringMatches.Count > 22 Then
                    ' The count check only guarantees 23 runs, yet indices up to 33 are read. With
                    ' 23 to 33 runs the read raises, the empty Catch swallows it, and Result stays
                    ' "". Output holds seven "|" fields taken from fixed positions 11, 30, 24, 6,
                    ' an empty fifth field, 14 and 33.
                    Result = StringMatches(11).Value.Replace(">", "").Replace("<", "").Trim() & "|" & StringMatches(30).Value.Replace(">", "").Replace("<", "").Trim() & "|" & StringMatches(24).Value.Replace(">", "").Replace("<", "").Trim() & "|" & StringMatches(6).Value.Replace(">", "").Replace("<", "").Trim() & "||" & StringMatches(14).Value.Replace(">", "").Replace("<", "").Trim() & "|" & StringMatches(33).Value.Replace(">", "").Replace("<", "").Trim()

                Else
                    Result = ""
                End If

            End If
        Catch ex As Exception

        End Try
        getQianDianValue = Result
    End Function
    ''' <summary>
    ''' Returns one row per download table row. Each row is the six "|" fields from getDownload,
    ''' ended by "▓".
    ''' </summary>
    Public Function getSouGouList(ByVal Content As String) As String
        Dim Result As String = ""
        Content = Content.ToLower()
        Try
            Content = Content.Replace(vbCr, "")
            Content = Content.Replace(vbLf, "")
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            Content = Content.ToLower()
            If Not Content = "" Then
                ' Each match runs from an href=" to a cell ending in "条</a></td>", so only rows
                ' whose last cell carries that count suffix match.
                StringPattern = "href="".*?条</a></td>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    Dim strValue As String = getDownload(StringFromMatch)
                    ' getDownload returns "" for any row that does not split into exactly five
                    ' cells, and this check drops it.
                    If Not strValue = "" Then
                        Result = Result & getDownload(StringFromMatch) & "▓"
                    End If

                    I = I + 1
                End While
            End If
        Catch ex As Exception
            MsgBox("getBaiduList" + ex.Message)
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Returns the first entry of a furlArr script array, or "" when the page has none.
    ''' </summary>
    Public Function getSouGouLink(ByVal Content As String) As String
        Dim Result As String = ""
        Content = Content.ToLower()
        Try
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            Content = Content.ToLower()
            If Not Content = "" Then
                ' ToLower turns the pattern into "furlarr=", which still matches because Content
                ' was also lowercased. The match stops at the first ";".
                StringPattern = "furlArr=.*?;".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                If StringMatches.Count > 0 Then
                    Dim strValue As String = StringMatches(I).Value

                    ' Only the first furlArr assignment is read, taking the text between [" and
                    ' "].
                    Result = getMidString(strValue, "[""", """]")

                End If
            End If
        Catch ex As Exception
            MsgBox("getSouGouLink" + ex.Message)
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Turns one download row into "link|text|time|type|image|count". A row without exactly five
    ''' cells gives "".
    ''' </summary>
    Private Function getDownload(ByVal Content As String) As String
        Dim Result As String = ""
        Try
            ' Double quotes become single quotes, so the patterns below only use the single-quoted
            ' form.
            Content = Content.Replace("""", "'")
            ' The row is trimmed to its last "cr')'" marker only when it has a title attribute.
            If Content.IndexOf("title=") > -1 Then
                ' Only the text from the last "cr')'" onward is kept. When that marker is missing,
                ' LastIndexOf gives -1 and Right returns the whole string.
                Content = Right(Content, Content.Length - Content.LastIndexOf("cr')'"))
            End If
            ' The row match starts inside the first cell's link, so the opening "<td><a " is put
            ' back to let the first cell match "<td>.*?</td>".
            Content = "<td><a " & Content
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            If Not Content = "" Then
                ' Cells are counted after the re-added "<td><a " opening, so the first cell
                ' matches from that prefix.
                StringPattern = "<td>.*?</td>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                Dim strTitle As String = ""
                Dim strContent As String = ""
                Dim strTime As String = ""
                Dim strType As String = ""
                Dim strImage As String = ""
                Dim strNumber As String = ""
                ' Exactly five cells are required; any other count leaves strTitle empty and the
                ' row is dropped.
                If StringMatches.Count = 5 Then
                    ' The markers take in the closing quote and the space, and Left then cuts at
                    ' the last "'". Example: "href='x.htm' target=" gives "x.htm' " and then
                    ' "x.htm".
                    strTitle = getMidString(StringMatches(0).Value, "href='", "target=")
                    ' Left is applied only when a quote sits after position 0, so a value with no
                    ' quote is kept as it is.
                    If strTitle.LastIndexOf("'") > 0 Then strTitle = Left(strTitle, strTitle.LastIndexOf("'"))
                    strContent = getNoHtmlText(StringMatches(0).Value)
                    strTime = getNoHtmlText(StringMatches(1).Value)
                    strType = getNoHtmlText(StringMatches(2).Value)
                    strImage = getNoHtmlText(StringMatches(3).Value)
                    ' The "条" suffix is removed, so the last field holds just the count.
                    strNumber = getNoHtmlText(StringMatches(4).Value).Replace("条", "")
                End If
                If Not strTitle = "" Then
                    ' The six fields are joined even when some are empty, so every returned row
                    ' has five "|" separators.
                    Result = strTitle & "|" & strContent & "|" & strTime & "|" & strType & "|" & strImage & "|" & strNumber
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & "getDownload")
        End Try

        Return Result
    End Function
    ''' <summary>
    ''' Builds one "title◆link◆time◆size" chapter row from a list match. The site branch is chosen
    ''' from URL, and a URL that names none of the branches gives "◆◆◆".
    ''' </summary>
    Private Function getResult(ByVal Content As String, ByVal URL As String) As String
        Dim Result As String = ""
        Try
            Dim strTitle As String = ""
            Dim strLink As String = ""
            Dim strTime As String = ""
            Dim strSize As String = ""
            If URL.IndexOf("xiaoshuo520") > 0 Then
                strTitle = getNoHtmlText(Content)
                ' The chapter href is joined straight onto the URL, so URL must be the book's
                ' directory without a trailing slash.
                strLink = URL & "/" & getMidString(Content, "href=""", """ title")
                ' The time is the text between the two update labels. The size is cut at the quote
                ' and ">" that close the title attribute holding both labels.
                strTime = getMidString(Content, "更新时间:", "更新字数:")
                strSize = getMidString(Content, "更新字数:", """>")
            ElseIf URL.IndexOf("86zw") > 0 Then
                strTitle = getNoHtmlText(Content)
                ' Only URL's directory is kept before the href is joined. Example: a URL ending
                ' "/b/7/Index.shtml" from getBookInfo's 86zw rows gives "/b/7/" followed by the
                ' chapter href.
                strLink = Left(URL, URL.LastIndexOf("/")) & "/" & getMidString(Content, "href=""", """ title")
                strTime = getMidString(Content, "更新时间:", "更新字数:")
                strSize = getMidString(Content, "更新字数:", """>")
            ElseIf URL.IndexOf("bingdi") > 0 Then
                strTitle = getNoHtmlText(Content)
                ' The bingdi rows from getBookInfo end in "/List.shtm". Cutting at the last "/"
                ' leaves the book directory for the chapter href.
                strLink = Left(URL, URL.LastIndexOf("/")) & "/" & getMidString(Content, "href=""", """ title")
                strTime = getMidString(Content, "更新时间:", "更新字数:")
                strSize = getMidString(Content, "更新字数:", """>")
            ElseIf URL.IndexOf("pashu") > 0 Then
                strTitle = getNoHtmlText(Content)
                ' As in the xiaoshuo520 branch, the pashu URL is used whole, so it must already be
                ' the book's directory.
                strLink = URL & "/" & getMidString(Content, "href=""", """ title")
                strTime = getMidString(Content, "时间:", """>")
                strSize = ""
            ElseIf URL.IndexOf("bookge") > 0 Then
                strTitle = getNoHtmlText(Content)
                ' Any case: the shelf (myCollect) hands the link back lowercased, "/list.htm".
                strLink = Replace(URL, "/List.htm", "", , , CompareMethod.Text) & "/" & getMidString(Content, "href=""", """ title")
                strTime = getMidString(Content, "更新时间:", "更新字数")
                strSize = ""
            ElseIf URL.IndexOf("niubb") > 0 Then
                strTitle = getNoHtmlText(Content)
                ' Trim removes spaces around URL before "/" and the href are joined. The href runs
                ' up to the quote and ">".
                strLink = URL.Trim() & "/" & getMidString(Content, "href=""", """>")
                strTime = ""
                strSize = ""
            ElseIf URL.IndexOf("sina") > 0 Then
                strTitle = getNoHtmlText(Content)
                ' The href is cut at ".html" and the extension put back, so any text after it in
                ' the href is dropped.
                strLink = "http://vip.book.sina.com.cn/book/" & getMidString(Content, "href=""", ".html") & ".html"
                strTime = ""
                strSize = ""
            ElseIf URL.IndexOf("douban") > 0 Then
                ' Removing the expand and collapse titles makes the first title=" found the
                ' entry's real title.
                Content = Content.Replace("title=""展开全文""", "")
                Content = Content.Replace("title=""缩进全文""", "")
                ' The title is the first title attribute that comes before an href. It is
                ' followed, in parentheses, by the title attribute just before an image.
                strTitle = getMidString(Content, "title=""", """ href=") & " (" & getMidString(Content, """ title=""", """><img") & ")"
                ' The link is cut at a slash followed by a quote, and the slash is put back, so it
                ' keeps its trailing "/".
                strLink = getMidString(Content, "href=""", "/""") & "/"
                strTime = ""
                strSize = ""
            ElseIf URL.IndexOf("shulou") > 0 Then
                strTitle = getNoHtmlText(Content)
                ' "/index.shtml" is taken off URL, so a book index address gives its directory.
                ' The href is cut at ".shtml" and the extension put back.
                strLink = URL.Replace("/index.shtml", "") & "/" & getMidString(Content, "href=""", ".shtml") & ".shtml"
                strTime = ""
                strSize = ""
            End If
            ' There are always four "◆" fields, and they are empty for a site no branch names.
            Result = strTitle & "◆" & strLink & "◆" & strTime & "◆" & strSize
        Catch ex As Exception
            MsgBox("getResult" + ex.Message)
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Returns the directory of the last href in content, without the href=" prefix, or "" when
    ''' there is no href.
    ''' </summary>
    Private Function getLink(ByVal content As String) As String
        Dim Result As String = ""
        Try
            Dim strPattern As String = ""
            Dim strMatchs As MatchCollection = Nothing
            strPattern = "href="".*?""".ToLower()
            strMatchs = New Regex(strPattern, RegexOptions.IgnoreCase).Matches(content)
            If strMatchs.Count > 0 Then
                ' The last href in the block wins. Its final path segment and the href=" prefix
                ' are removed, so href="/book/12/index.html" gives "/book/12".
                Result = strMatchs(strMatchs.Count - 1).Value
            End If

            If Not Result = "" Then
                ' An href with no "/" makes LastIndexOf return -1 and Left raise. The empty Catch
                ' then returns the whole match, with its href=" prefix still in place.
                Result = Left(Result, Result.LastIndexOf("/"))
            End If
            Result = Result.Replace("href=""", "")

        Catch ex As Exception
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Returns one "text|link|text" row per list block after the first two, skipping blocks whose
    ''' row comes back as "".
    ''' </summary>
    Public Function getTianYaList(ByVal Content As String) As String
        Dim Result As String = ""
        Content = Content.ToLower()
        Try
            Content = Content.Replace(vbCr, "")
            Content = Content.Replace(vbLf, "")
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            Content = Content.ToLower()
            If Not Content = "" Then
                ' ToLower makes this "<ul>". Lazy matching ends each block at its first "</ul>",
                ' so a nested list cuts the outer one short.
                StringPattern = "<UL>.*?</UL>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                ' The first two <ul> blocks on the page are skipped.
                I = 2
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    ' Turning "</li>" into "|" makes each list item a "|" field for the parser.
                    Dim strValue As String = getTianYaListRe(StringFromMatch.Replace("</li>", "|"))
                    If Not strValue = "" Then
                        Result = Result & strValue & "▓"
                    End If

                    I = I + 1
                End While
            End If
        Catch ex As Exception
            MsgBox("getBaiduList" + ex.Message)
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Takes pieces 1 and 2 of a "|"-split list block: the text and link of piece 1 and the text of
    ''' piece 2. Fewer than three pieces makes the index raise into getTianYaList's Catch.
    ''' </summary>
    Private Function getTianYaListRe(ByVal Content As String) As String
        Dim Result As String = ""
        Dim strArr As String() = Content.Split("|")
        ' Mid is 1-based while IndexOf is 0-based, so adding 7 skips the six characters of href="
        ' and lands on the first character of the link. The length runs through the end of
        ' ".shtml". Example: for <a href="x.shtml">, href starts at 3 and .shtml at 10, so Mid(s,
        ' 10, 7) gives "x.shtml".
        Result = getNoHtmlText(strArr(1)) & "|" & Mid(strArr(1), strArr(1).IndexOf("href=""") + 7, strArr(1).IndexOf(".shtml") - strArr(1).IndexOf("href=""")) & "|" & getNoHtmlText(strArr(2))
        Return Result
    End Function
    ''' <summary>
    ''' Returns one "▓"-terminated row per fixed-width table on the page. Each table is parsed by
    ''' getTianYaChapRe after its cells are turned into "|" pieces.
    ''' </summary>
    Public Function getTianYaChap(ByVal Content As String) As String
        Dim Result As String = ""
        Content = Content.ToLower()
        Try
            Content = Content.Replace(vbCr, "")
            Content = Content.Replace(vbLf, "")
            Dim StringPattern As String = ""
            Dim StringMatches As MatchCollection = Nothing
            Dim I As Integer = 0
            Dim J As Integer = 0
            Content = Content.ToLower()
            If Not Content = "" Then
                ' Once lowercased, the pattern needs the table's attributes exactly as written,
                ' and it ends at the first "</td></table>".
                StringPattern = "<table width=640 border=0 cellspacing=0>.*?</td></table>".ToLower()
                StringMatches = New Regex(StringPattern, RegexOptions.IgnoreCase).Matches(Content)
                I = 0
                J = StringMatches.Count - 1
                While (I <= J)
                    Dim StringFromMatch As String = StringMatches(I).Value
                    ' Replacing "</td>" with "|" makes each cell one piece. A raise inside
                    ' getTianYaChapRe lands in this method's Catch.
                    Dim strValue As String = getTianYaChapRe(StringFromMatch.Replace("</td>", "|"))
                    If Not strValue = "" Then
                        Result = Result & strValue & "▓"
                    End If

                    I = I + 1
                End While
            End If
        Catch ex As Exception
            MsgBox("getBaiduList" + ex.Message)
        End Try
        Return Result
    End Function
    Private Function getTianYaChapRe(ByVal Content As String) As String
        Dim Result As String = ""
        Dim strArr As String() = Content.Split("|")
        ' This is the same Mid arithmetic as getTianYaListRe, but on the single-quoted href='
        ' form. The last getNoHtmlText wraps the whole joined tail of cells 2 to 5, not cell 2
        ' alone. Six cells must be present, or the index raises to the caller's Try.
        Result = getNoHtmlText(strArr(0)) & "|" & getNoHtmlText(strArr(1)) & "|" & Mid(strArr(1), strArr(1).IndexOf("href='") + 7, strArr(1).IndexOf(".shtml") - strArr(1).IndexOf("href='")) & "|" & _
        getNoHtmlText(strArr(2) & "|" & getNoHtmlText(strArr(3)) & "|" & getNoHtmlText(strArr(4)) & "|" & getNoHtmlText(strArr(5)))

        Return Result
    End Function
    ''' <summary>
    ''' Splits a forum page into posts and returns each as six "▓" fields ended by "◆", while
    ''' strImages receives the page's matched image sources. Helper methods first read the title,
    ''' author, page links and next page from the whole page; then each post segment is checked for
    ''' a time stamp. Errors are swallowed, and whatever was built so far is returned.
    ''' </summary>
    Public Function TianYaContent(ByVal url As String, ByVal strContent As String, ByRef strImages As String) As String
        Dim Result As String = ""
        Dim strTitle As String = ""
        Dim strAuth As String = ""
        Dim strTime As String = ""
        Dim strChapName As String = ""
        Dim strLink As String = ""
        Dim strPageLink As String = ""
        Dim strXingZhi As String = ""
        Dim strSubPage As String = ""
        Dim strIsUrl As String = ""
        Try
            strTitle = "article"
            If url.LastIndexOf("http://") > 0 Then
                url = Right(url, url.Length - url.LastIndexOf("http://"))
            End If
            ' Image links are collected from the raw page before the link rewriting below changes
            ' it.
            strImages = getImageLink(strContent)
            Dim strHead As String = url.Replace("http://", "")
            strHead = "http://" & Left(strHead, strHead.IndexOf("/")) & "/"
            ' Root-relative links become absolute on the same host and open in a new window.
            strContent = strContent.Replace("href=""/", " target='_blank' href=""" & strHead)
            strContent = strContent.Replace(vbCr, "")
            strContent = strContent.Replace(vbLf, "")
            ' Each author marker becomes a post separator, and the two trailer markers start their
            ' own segments.
            strContent = strContent.Replace(">作者：<", ">▓<")
            strContent = strContent.Replace("分页链接：", "▓分页链接：")
            strContent = strContent.Replace("网页搜索", "▓网页搜索")
            ' getTitleText, getAuthorText, getPageText and getNextPage all read the whole
            ' rewritten page before it is split into posts.
            strChapName = getTitleText(strContent)
            ' The author name from the page script is compared, ignoring case, with each post
            ' header further down.
            strAuth = getAuthorText(strContent)
            ' getPageText looks for the "▓分页链接：" marker inserted just above, so it must run after
            ' that Replace.
            strPageLink = getPageText(strContent)
            ' getNextPage's result is repeated as the fourth field of every post row.
            strLink = getNextPage(strContent)

            strTime = ""
            ' Segment 0 is the page head before the first post and is skipped through sConut.
            Dim strArr() As String = strContent.Split("▓")
            Dim sConut As Integer = 0
            For Each strCon As String In strArr
                If Not sConut = 0 Then
                    ' Break tags become line breaks before the markup is processed, so post text
                    ' keeps its lines.
                    strCon = strCon.Replace("<br>", vbCrLf)
                    strCon = strCon.Replace("<BR>", vbCrLf)
                    Dim strTempCon As String = getNoHtmlText(strCon)
                    Dim strIsXin As String = "0"
                    ' Segments holding the page-link or site-search markers are never checked for
                    ' a post header.
                    If strTempCon.IndexOf("分页链接：") = -1 And strTempCon.IndexOf("站内搜索") = -1 And strTempCon.ToLower.IndexOf("font-family:") Then
                        ' Only the first h:m:s time in the segment is found, and the "▓" inserted
                        ' after it splits the header from the body.
                        strTime = getDateTimeText(strTempCon)
                        If Not strTime.Trim() = "" Then
                            ' A "▓" after the first time stamp separates a post's header from its
                            ' body.
                            strTempCon = strTempCon.Replace(strTime, strTime & "▓")
                        End If
                        ' Without a time stamp no "▓" is inserted, so strM has one element and
                        ' strIsXin stays "0".
                        Dim strM() As String = strTempCon.Split("▓")
                        If strM.Length > 1 Then
                            If Not strM(1).Replace(vbLf, "").Replace(vbCr, "").Trim() = "" Then
                                ' An empty author name is found at index 0 of every header, so any
                                ' header containing "日期：" passes this test.
                                If strM(0).ToUpper().IndexOf(strAuth.ToUpper()) > -1 And strM(0).IndexOf("日期：") > -1 Then
                                    ' A body holding this marker text keeps strIsXin at "0".
                                    If strM(1).IndexOf("天涯百宝箱") = -1 Then
                                        strIsXin = "1"
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Segments holding either search marker are left out of the output entirely.
                    If strTempCon.IndexOf("网页搜索") = -1 And strTempCon.IndexOf("站内搜索") = -1 Then
                        ' Each post is six "▓" fields (title, author, time, next-page link, text,
                        ' flag) ending in "◆". strIsXin is "1" when the header names the author
                        ' and the body is not empty.
                        Result = Result & strChapName & "▓" & strAuth & "▓" & strTime & "▓" & strLink & "▓" & strTempCon & "▓" & strIsXin & "◆"
                    End If


                End If

                ' Setting sConut after the first pass means only segment 0 is skipped.
                sConut = 1
            Next

        Catch ex As Exception
        End Try
        TianYaContent = Result
    End Function
#Region "TianYa"
    ''' <summary>
    ''' Collects the src values that contain the fixed host prefix checked below, each followed by
    ''' "|". Blank input returns "".
    ''' </summary>
    Private Function getImageLink(ByVal strContent As String) As String
        Dim Result As String = ""
        If Not strContent.Trim() = "" Then
            ' The src must be the last attribute, directly followed by ">", for the lazy match to
            ' end at it.
            Dim strPattrn As String = "src="".*?"">"
            Dim strMatches As MatchCollection = New Regex(strPattrn, RegexOptions.IgnoreCase).Matches(strContent)
            Dim I As Integer = 0
            Dim J As Integer = strMatches.Count - 1
            I = 0
            While (I <= J)
                Dim strMatch As String = strMatches(I).Value
                If strMatch.IndexOf("http://laiba.") > -1 Then
                    ' Each kept value has src=" and the closing quote with ">" removed, leaving
                    ' the bare source.
                    Result = Result & strMatches(I).Value.Replace("src=""", "").Replace(""">", "") & "|"
                End If
                I = I + 1
            End While
        End If
        getImageLink = Result
    End Function
    Private Function getDateTimeText(ByVal strContent As String) As String
        Dim Result As String = ""
        If Not strContent.Trim() = "" Then
            ' The first h:m:s time in the text, such as "9:05:33", is returned; there is no date
            ' part.
            Dim strPattrn As String = "\d{1,2}:\d{1,2}:\d{1,2}"
            Dim strMatches As MatchCollection = New Regex(strPattrn, RegexOptions.IgnoreCase).Matches(strContent)
            Dim I As Integer = 0
            Dim J As Integer = strMatches.Count - 1
            I = 0
            While (I <= J)
                Dim strMatch As String = strMatches(I).Value
                ' Only the first match is used, since the loop exits after one pass.
                Result = strMatches(I).Value
                Exit While
            End While
        End If
        getDateTimeText = Result
    End Function
    ''' <summary>
    ''' Returns the value of the last href in non-blank input, with "href=" and "&gt;" removed.
    ''' Blank input is returned unchanged.
    ''' </summary>
    Private Function getReLink(ByVal strContent As String) As String
        If Not strContent.Trim() = "" Then
            Dim strPattrn As String = "href=.*?>"
            Dim strMatches As MatchCollection = New Regex(strPattrn, RegexOptions.IgnoreCase).Matches(strContent)
            Dim I As Integer = 0
            Dim J As Integer = strMatches.Count - 1
            ' With no href in non-blank input, J is -1 and strMatches(J) raises to the caller,
            ' since there is no Try here.
            I = J
            ' Quotes around the value are kept, because only "href=" and ">" are removed. Example:
            ' href="a.shtml"> gives "a.shtml" with its quotes.
            strContent = strMatches(J).Value.Replace("href=", "").Replace(">", "")
        End If

        Return strContent
    End Function
    Private Function getTitleText(ByVal strContent As String) As String
        Dim Result As String = ""
        If Not strContent.Trim() = "" Then
            ' The uppercase pattern still matches lowercase tags because of IgnoreCase.
            Dim strPattrn As String = "<TITLE>.*?</TITLE>"
            Dim strMatches As MatchCollection = New Regex(strPattrn, RegexOptions.IgnoreCase).Matches(strContent)
            Dim I As Integer = 0
            Dim J As Integer = strMatches.Count - 1
            I = 0
            While (I <= J)
                Dim strMatch As String = strMatches(I).Value
                ' Only the first title element is used; a page without one returns "".
                Result = strMatches(I).Value
                Exit While
            End While
        End If
        ' The title is returned in upper case with line breaks removed.
        Result = Result.ToUpper().Replace("<TITLE>", "").Replace("</TITLE>", "")
        Result = Result.ToUpper().Replace(vbCr, "").Replace(vbLf, "")
        getTitleText = Result
    End Function
    Private Function getAuthorText(ByVal strContent As String) As String
        Dim Result As String = ""
        If Not strContent.Trim() = "" Then
            ' The declaration must have exactly one space on each side of "=", or no author is
            ' found and "" is returned.
            Dim strPattrn As String = "var chrAuthorName = "".*?"";"
            Dim strMatches As MatchCollection = New Regex(strPattrn, RegexOptions.IgnoreCase).Matches(strContent)
            Dim I As Integer = 0
            Dim J As Integer = strMatches.Count - 1
            I = 0
            While (I <= J)
                Dim strMatch As String = strMatches(I).Value
                Result = strMatches(I).Value
                Exit While
            End While
        End If
        If Not Result = "" Then
            ' The name is the quoted string assigned to chrAuthorName in the page script.
            Result = getMidString(Result, "= """, """;")
        End If
        getAuthorText = Result
    End Function
    Private Function getPageText(ByVal strContent As String) As String
        Dim Result As String = ""
        If Not strContent.Trim() = "" Then
            ' The block runs from the inserted "▓分页链接：" marker to the next </TABLE>, and the
            ' marker is removed after.
            Dim strPattrn As String = "▓分页链接：.*?</TABLE>"
            Dim strMatches As MatchCollection = New Regex(strPattrn, RegexOptions.IgnoreCase).Matches(strContent)
            Dim I As Integer = 0
            Dim J As Integer = strMatches.Count - 1
            I = 0
            While (I <= J)
                Dim strMatch As String = strMatches(I).Value
                ' Only the first page-link block is kept.
                Result = strMatches(I).Value
                Exit While
            End While
        End If
        Result = Result.Replace("▓", "")
        getPageText = Result
    End Function
    Private Function getNextPage(ByVal strContent As String) As String
        Dim Result As String = ""
        If Not strContent.Trim() = "" Then
            Dim strPattrn As String = "href=..*?>下一页"
            Dim strMatches As MatchCollection = New Regex(strPattrn, RegexOptions.IgnoreCase).Matches(strContent)
            Dim I As Integer = 0
            Dim J As Integer = strMatches.Count - 1
            I = 0
            While (I <= J)
                Dim strMatch As String = strMatches(I).Value
                Result = strMatches(I).Value
                Exit While
            End While
        End If
        If Not Result = "" Then
            Result = Mid(Result, Result.LastIndexOf("http://") + 1, Result.LastIndexOf(".shtml") - Result.LastIndexOf("http://")) & ".shtml"
        End If
        getNextPage = Result
    End Function
    Private Function getSubPageText(ByVal strContent As String) As String
        Dim Result As String = ""
        If Not strContent.Trim() = "" Then
            ' Every http link ending in .shtml is returned in page order, each ending in "▓".
            Dim strPattrn As String = "http://.*?.shtml"
            Dim strMatches As MatchCollection = New Regex(strPattrn, RegexOptions.IgnoreCase).Matches(strContent)
            Dim I As Integer = 0
            Dim J As Integer = strMatches.Count - 1
            I = 0
            While (I <= J)
                Dim strMatch As String = strMatches(I).Value
                Result = Result & strMatches(I).Value & "▓"
                I = I + 1
            End While
        End If
        getSubPageText = Result
    End Function

#End Region
End Class
