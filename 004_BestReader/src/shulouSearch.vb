' Searches a second novel site in the same way: getNovelList hands the URL and this instance to a
' DatabaseBackDo under the type "shulou1", and getBookInfo turns a fetched page into "name [
' details ]◆link◆intro▓" records. A page containing the search-results marker is parsed row by
' row. Any other page is split on its field labels into one record. The result is always given to
' addNew on the form in mfrmNovelSearch, even when empty.
Imports System.Text.RegularExpressions

Public Class shulouSearch
    Inherits System.ComponentModel.Component

    ''' <summary>
    ''' Calls the parameterless constructor, then adds itself to the container so the container's
    ''' disposal also disposes this component.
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
    ''' URL is copied into the background helper by getNovelList, so set it first. Type and TextKey
    ''' are not read by either method.
    ''' </summary>
    Private _URL As String
    Private _Type As String
    Private _TextKey As String
    ''' <summary>
    ''' Needed before getBookInfo, whose addNew call is outside the Try.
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
    ''' Only starts the search through DatabaseBackDo. The Boolean it returns is always False.
    ''' </summary>
    Public Function getNovelList() As Boolean
        Dim mResult As Boolean = False
        Dim mbgFun As DatabaseBackDo

        mbgFun = New DatabaseBackDo
        mbgFun.mType = "shulou1" '分页获得数据
        mbgFun.mObject = Me
        mbgFun.mUrl = _URL
        mbgFun.startRunBGSearch()
        Return mResult
    End Function

    ''' <summary>
    ''' Parses a fetched page into record text and passes it on to the form.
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
            ' A lowercased, single-line copy lets the patterns below match across the original
            ' lines.
            Content = Content.ToLower()
            Content = Content.Replace(vbCr, "")
            Content = Content.Replace(vbLf, "")
            '是否搜索结果
            '<td class="odd"><a href="/info/266/"  title="">极品邪医31</a></td>
            '取数组
            If Content.IndexOf("搜索结果") > -1 Then
                ' Each match runs from the first "odd" cell to the row end; the two spaces must
                ' match the markup exactly, or no rows are found.
                FindText = "<td class=""odd"">.*?</td>  </tr>".ToLower  '列表
                SearchResult = New Regex(FindText, RegexOptions.IgnoreCase).Matches(Content)
                For i = 0 To SearchResult.Count - 1
                    mLast = SearchResult.Item(i).Value
                    AllText = AllText & mLast & "▓"
                Next
                Dim myStringArr() As String
                myStringArr = AllText.Split("▓")
                Dim myStr, myStr1 As String
                Dim myItemArr() As String
                For Each myStr In myStringArr
                    If myStr.Trim <> "" Then
                        ' If getMidString yields /info/266, the link becomes /info/266/ and then
                        ' /html/266/.
                        mLink = getMidString(myStr, "<a href=""", ".htm"">") & "/"
                        mLink = mLink.Replace("/info/", "/html/")
                        FindText = ">.*?</td>".ToLower   '列表
                        SearchResult = New Regex(FindText, RegexOptions.IgnoreCase).Matches(myStr)
                        i = 0
                        myStr1 = ""
                        For i = 0 To SearchResult.Count - 1
                            mLast = SearchResult.Item(i).Value
                            ' Each match starts at ">", so a "<" is prepended to hand
                            ' getNoHtmlText a tag-shaped start. Square brackets are dropped.
                            myStr1 = myStr1 & getNoHtmlText("<" & mLast.Replace("[", "").Replace("]", "")).Trim & "|"
                        Next
                        myItemArr = myStr1.Split("|")
                        ' There is no length check here. A row with fewer than 6 fields throws,
                        ' the catch ends the loop, and earlier rows are kept.
                        mResult &= myItemArr(0) & "  [ " & myItemArr(2) & " | 网络原创 " & myItemArr(5) & " | 最新章节 >>> " & myItemArr(1) & " | " & myItemArr(4) & " 更新  ]◆" & mLink & "◆" & myItemArr(3) & "▓"
                    End If
                Next
            Else
                '不是列表页
                Content = Content.Replace("▓", "")
                ' Stray "▓" characters are removed first, so each label below becomes the only
                ' kind of split point.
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
                ' No length check: fewer than 10 pieces throws, and the catch leaves mResult
                ' empty.
                Dim NovelStr() As String = Content.Split("▓")
                Dim mBookName, mBookType, mBookAuther, mBookPrice, mLastTitle, mLastTime, mIntroduce As String
                mIntroduce = ""
                mLastTitle = getNoHtmlText(NovelStr(1)).Trim & " "
                mBookType = getNoHtmlText(NovelStr(2)).Trim & " "
                mBookName = getNoHtmlText(getMidString(NovelStr(0), "<title>", "</title>"))
                ' Keeps the title text before its first "/". A title without "/" gives Left -1,
                ' which throws into the catch.
                mBookName = Left(mBookName, mBookName.IndexOf("/")).Trim & " "
                mIntroduce = getNoHtmlText(NovelStr(9)).Replace(vbCr, "").Replace(vbLf, "").Trim
                mLink = getMidString(NovelStr(8), "href=""/files", ".shtml"">") & ".shtml"
                ' The ".shtml" appended above makes IndexOf at least 0. For example, /12/345
                ' becomes /files/12/345.shtml.
                mLink = "/files" & Left(mLink, mLink.IndexOf(".shtml")) & ".shtml"
                mBookAuther = getNoHtmlText(NovelStr(5)).Trim
                mLastTime = getNoHtmlText(NovelStr(8)).Trim
                ' Keeps the text after the last "】". For "abc】xyz" this is 7-3-1 = 3 characters,
                ' giving "xyz". With no "】", the whole string is kept.
                mLastTime = Right(mLastTime, mLastTime.Length - mLastTime.LastIndexOf("】") - 1).Trim
                mResult = mResult & mBookName & " [ " & mBookType & " | " & mLastTitle & "|" & mLastTime & "|" & mBookAuther & " ]◆" & mLink & "◆" & mIntroduce & "▓"

            End If
        Catch ex As Exception
            ' Parsing stops on an exception, but text already in mResult is still sent on.
            ShowStandardError(ex, "getRsult" & ex.Message)
        End Try
        ' Always reached, even with an empty mResult.
        _frmNovelSearch.addNew(mResult, "书楼", "http://www.shulou.com")
        Return mResult
    End Function

    ''' <summary>
    ''' Returns the last href="..." value cut at its last "/". An href without "/" throws in Left,
    ''' and the empty Catch then returns the raw match.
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
                mResult = Left(mResult, mResult.LastIndexOf("/"))
            End If
            mResult = mResult.Replace("href=""", "")

        Catch
        End Try
        Return mResult

    End Function

End Class
