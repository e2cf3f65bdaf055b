' Searches a novel site: getNovelList hands the URL and this instance to a DatabaseBackDo under
' the type "SinaSearch", and getBookInfo turns a fetched page into records. Each record has the
' form "name [ details ]◆link◆intro" and ends with "▓". getBookInfo handles two page shapes. A
' list page has one record per blkinfo block; any other page is split on its field labels into a
' single record. Whatever has been built, including an empty string, is always passed to the form
' in mfrmNovelSearch and returned.
Imports System.ComponentModel.Component
Imports System.Text.RegularExpressions

Public Class SinaSearch
    Inherits System.ComponentModel.Component

    ''' <summary>
    ''' Calls the parameterless constructor first, then registers with the container so the
    ''' container's disposal also disposes this component.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Disposes the designer container only on an explicit dispose, and runs the base Dispose even
    ''' if that throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    ''' <summary>
    ''' Copied into the DatabaseBackDo when getNovelList runs, so it must be set before that call.
    ''' </summary>
    Private _URL As String
    ''' <summary>
    ''' Stored for callers only; neither getNovelList nor getBookInfo reads Type or TextKey.
    ''' </summary>
    Private _Type As String
    Private _TextKey As String
    ''' <summary>
    ''' Must be set before getBookInfo runs, because its addNew call sits outside the Try and would
    ''' throw on Nothing.
    ''' </summary>
    Private _frmNovelSearch As frmNovelSearch

    Public Property URL() As String
        Get
            Return _URL
        End Get
        Set(ByVal Value As String)
            _URL = Value
        End Set
    End Property

    Public Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal Value As String)
            _Type = Value
        End Set
    End Property

    Public Property TextKey() As String
        Get
            Return _TextKey
        End Get
        Set(ByVal Value As String)
            _TextKey = Value
        End Set
    End Property

    Public Property mfrmNovelSearch() As frmNovelSearch
        Get
            Return _frmNovelSearch
        End Get
        Set(ByVal Value As frmNovelSearch)
            _frmNovelSearch = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts the search through DatabaseBackDo with this instance as mObject. The returned value
    ''' is always False and carries no outcome.
    ''' </summary>
    Public Function getNovelList() As Boolean
        Dim mResult As Boolean = False
        Dim mbgFun As DatabaseBackDo

        mbgFun = New DatabaseBackDo
            mbgFun.mType = "SinaSearch" '分页获得数据
            mbgFun.mObject = Me
            mbgFun.mUrl = _URL
            mbgFun.startRunBGSearch()
         
        Return mResult
    End Function

    ''' <summary>
    ''' Builds the "▓"-terminated record string from page HTML, chooses the parsing path by looking
    ''' for the no-results message, and hands the result to the search form.
    ''' </summary>
    Public Function getBookInfo(ByVal Content As String) As String
        Dim mResult As String = ""
        Try
            Dim FindText As String = ""
            Dim SearchResult As MatchCollection = Nothing
            Dim AllText As String = ""
            Dim mLink As String = ""
            Dim mLast As String = ""
            Dim i, k As Integer

            i = 0
            k = 0
            ' Lowercasing and removing line breaks lets the single-line patterns below match
            ' across the original lines.
            Content = Content.ToLower()
            Content = Content.Replace(vbCr, "")
            Content = Content.Replace(vbLf, "")

            '是否有搜索结果
            If Content.IndexOf("对不起，没查询到任何数据") = -1 Then
                ' Non-greedy, so each match stops at the first "</div>" after a blkinfo opening,
                ' giving one block per result.
                FindText = "<div class=""blkinfo"">.*?</div>".ToLower   '列表
                SearchResult = New Regex(FindText, RegexOptions.IgnoreCase).Matches(Content)
                For i = 0 To SearchResult.Count - 1
                    mLast = SearchResult.Item(i).Value
                    AllText = AllText & mLast & "▓"
                Next

                Dim myStringArr() As String
                ' The joined text ends with "▓", so the split leaves a trailing empty element,
                ' which the Trim check skips.
                myStringArr = AllText.Split("▓")
                Dim myStr, myStr1 As String
                Dim myItemArr() As String
                For Each myStr In myStringArr
                    If myStr.Trim <> "" Then
                        ' When getMidString gives an empty string, mLink becomes just ".html".
                        ' Such blocks are dropped at the mLink check below.
                        mLink = getMidString(myStr, "<a href=""", ".html""") & ".html"
                        FindText = ">.*?<".ToLower   '列表
                        ' Each match runs from a ">" to the next "<", so empty runs between
                        ' adjacent tags also become fields. The positional indices below therefore
                        ' depend on the exact markup.
                        SearchResult = New Regex(FindText, RegexOptions.IgnoreCase).Matches(myStr)
                        i = 0
                        myStr1 = ""
                        For i = 0 To SearchResult.Count - 1
                            mLast = SearchResult.Item(i).Value
                            myStr1 = myStr1 & getNoHtmlText(mLast.Replace("<", "").Replace(">", "")).Trim & "|"
                        Next
                        If mLink <> ".html" Then
                            myItemArr = myStr1.Split("|")
                            ' Fewer than 15 fields skips the block silently. Otherwise field 2
                            ' leads, fields 7, 11, 0 and 14 fill the brackets, and field 1 follows
                            ' the second "◆".
                            If myItemArr.Length >= 15 Then mResult &= myItemArr(2) & "  [ " & myItemArr(7).Replace("作者:", "") & " | 出版社 " & myItemArr(11) & " | 最新章节 >>> " & myItemArr(0) & " | " & myItemArr(14) & " 更新  ]◆" & mLink.Replace("http://vip.book.sina.com.cn/", "") & "◆" & myItemArr(1) & "▓"
                        End If

                    End If
                Next
            Else
                '不是列表页
                Content = Content.Replace(vbCr, "")
                Content = Content.Replace(vbLf, "")
                ' Existing "▓" characters are removed first, so that only the label replacements
                ' below create split points.
                Content = Content.Replace("▓", "")
                Content = Content.Replace("类&nbsp;&nbsp;&nbsp;别", "▓")
                Content = Content.Replace("书籍作者", "▓")
                Content = Content.Replace("写作进程", "▓")
                Content = Content.Replace("更新时间", "▓")
                Content = Content.Replace("最新章节", "▓")
                Content = Content.Replace("内容简介：", "▓")
                Content = Content.Replace("点击阅读", "▓")
                Content = Content.Replace("【", "▓")
                Content = Content.Replace("】", "▓")
                Dim NovelStr() As String = Content.Split("▓")
                ' More than 10 pieces guarantees that index 10, the highest one read here, exists.
                ' A shorter page yields no record.
                If NovelStr.Length > 10 Then
                Dim mBookName, mBookType, mBookAuther, mBookPrice, mLastTitle, mLastTime, mIntroduce As String
                mIntroduce = ""
                ' Pieces map by position: 3 is the chapter text (given a prefix), 2 the author, 6
                ' the name, 10 the intro, 7 both the link and the time, and 5 the type.
                mLastTitle = "网络原创 " & getNoHtmlText(NovelStr(3)).Trim & " "
                mBookAuther = getNoHtmlText(NovelStr(2)).Trim
                mBookName = getNoHtmlText(NovelStr(6)).Trim & " "
                mIntroduce = getNoHtmlText(NovelStr(10)).Replace(vbCr, "").Replace(vbLf, "")
                mLink = getMidString(NovelStr(7), "href=""", ".html")
                ' Drops the last path segment, so a/123/456 becomes a/123. A link with no "/"
                ' is kept as it is.
                If mLink.LastIndexOf("/") >= 0 Then mLink = Left(mLink, mLink.LastIndexOf("/"))
                mLink = mLink.Replace("http://www.niubb.net/", "")
                mBookType = getNoHtmlText(NovelStr(5)).Trim
                mLastTime = getNoHtmlText(NovelStr(7)).Trim
                ' Uses the same "name [ ... ]◆link◆intro▓" layout as the list branch, so addNew
                ' can treat both alike.
                mResult = mResult & mBookName & " [ " & mBookAuther & " | " & mLastTitle & "|" & mLastTime & "|" & mBookType & " ]◆" & mLink & "◆" & mIntroduce & "▓"
                End If
            End If

        Catch ex As Exception
            ' An exception ends parsing, but records already appended to mResult are kept and
            ' still sent on.
            ShowStandardError(ex, "getRsult" & ex.Message)
        End Try
        ' Runs on every path, even with an empty mResult.
        _frmNovelSearch.addNew(mResult, "新浪网", "http://vip.book.sina.com.cn/")
        Return mResult
    End Function

    ''' <summary>
    ''' Takes the last href="..." in the content, cuts it at its last "/", and strips the href="
    ''' prefix. For example, href="a/b/c.html" becomes a/b.
    ''' </summary>
    Private Function getLink(ByVal content As String) As String
        Dim mResult As String = ""
        Try
            Dim FindText As String = ""
            Dim SearchResult As MatchCollection = Nothing

            FindText = "href="".*?""".ToLower
            '<a href="http://www.qidian.com/Book/112316.aspx" target="_blank">
            SearchResult = New Regex(FindText, RegexOptions.IgnoreCase).Matches(content)
            If SearchResult.Count > 0 Then
                mResult = SearchResult.Item(SearchResult.Count - 1).Value
            End If

            If CStr(mResult) <> "" Then
                ' If the match has no "/", Left gets -1 and throws. The empty Catch then returns
                ' the raw match with its href=" prefix.
                mResult = Left(mResult, mResult.LastIndexOf("/"))
            End If
            mResult = mResult.Replace("href=""", "")

        Catch
        End Try
        Return mResult

    End Function

End Class
