' A component that runs one site search in the background and turns the site's HTML into result
' strings for a frmNovelSearch form. getNovelList gives its URL and the component itself to a
' DatabaseBackDo with type "Niubb" and returns at once, without waiting for the page. getBookInfo
' parses a results page in one of two layouts and hands the parsed text to the form through
' addNew. Each result record ends with ▓ and holds three parts split by ◆: a display line, a
' relative book path and a description or extra field. URL and mfrmNovelSearch must be set before
' these calls.
Imports Utility
Imports DBBase
Public Class Search_Niubb
    Inherits System.ComponentModel.Component

#Region " Windows 窗体设计器生成的代码 "

    ''' <summary>
    ''' Adding the component to the designer container means that disposing the container also
    ''' disposes this component.
    ''' </summary>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        '
        'Windows.Forms 类撰写设计器支持所必需的
        '
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

#End Region
    Private _URL As String
    Private _Type As String
    Private _TextKey As String
    ''' <summary>
    ''' Form that receives the parsed results. getBookInfo calls its addNew outside the Try, so this
    ''' must be set first, or a NullReferenceException escapes.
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
            Return Me._Type
        End Get
        Set(ByVal Value As String)
            Me._Type = Value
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
    ''' Only starts the background search; the page text is handled later, outside this call. The
    ''' returned flag is set once and never changed here.
    ''' </summary>
    Public Function getNovelList() As Boolean
        Dim bolResult As Boolean = False
        Dim aRunBG As DatabaseBackDo = New DatabaseBackDo
        aRunBG.mType = "Niubb"
        aRunBG.mObject = Me
        aRunBG.mUrl = _URL

        aRunBG.startRunBGSearch()
        Return bolResult

    End Function

    Public Function getBookInfo(ByVal Content As String) As String
        Dim strResult As String = ""
        Try
            Dim myStringPattern As String = ""
            Dim myMatches As System.Text.RegularExpressions.MatchCollection = Nothing
            Dim strResultList = "", pageURL As String, pageContent As String = ""
            Dim i As Integer = 0, iMax As Integer = 0
            Dim strTemp As String = ""
            ' Lowercasing and removing CR/LF lets the lowercased patterns match, and lets ".*?"
            ' run across what were separate lines, because "." does not match a newline.
            Content = Content.ToLower
            Content = Content.Replace(Chr(13), "").Replace(Chr(10), "")
            '' ------------------------通过作者搜索返回多个列表的匹配结果
            If Content.IndexOf("搜索结果 ——") > -1 Then
                ' 获取所有记录
                myStringPattern = ("<tr>" & _
                    "    <td class=.*?</td>" & _
                    "  </tr>").ToLower
                ' Each match is one table row, from "<tr>" through "</tr>". The spaces in the
                ' pattern are literal, so the page's indentation must be exactly these runs of
                ' spaces.
                myMatches = New System.Text.RegularExpressions.Regex(myStringPattern, _
                    System.Text.RegularExpressions.RegexOptions.IgnoreCase). _
                    Matches(Content)
                strResultList = ""
                i = 0
                iMax = myMatches.Count - 1
                Do While (i <= iMax)
                    pageContent = myMatches(i).Value
                    ' The rows are joined with ▓ and split again below. The trailing ▓ leaves an
                    ' empty last piece, which the Trim check skips.
                    strResultList &= pageContent & "▓"
                    i += 1
                Loop
                For Each strTemp In strResultList.Split("▓")
                    If strTemp.Trim <> "" Then
                        ' The book link is the text between the first `<a href="` and `.htm">` in
                        ' the row.
                        pageURL = getMidString(strTemp, "<a href=""", ".htm"">")
                        myStringPattern = ">.*?</td>".ToLower
                        myMatches = New System.Text.RegularExpressions.Regex(myStringPattern, _
                            System.Text.RegularExpressions.RegexOptions.IgnoreCase). _
                            Matches(strTemp)
                        ' 获取标题节点的值
                        i = 0
                        iMax = myMatches.Count - 1
                        i = 0
                        strTemp = ""
                        Do While (i <= iMax)
                            pageContent = myMatches(i).Value
                            ' Each match starts at ">", so a "<" is added in front to give
                            ' getNoHtmlText a whole tag to strip; square brackets are dropped.
                            ' Cell texts are joined with "|".
                            strTemp &= getNoHtmlText("<" & _
                                pageContent.Replace("[", "").Replace("]", "")).Trim & "|"
                            i += 1
                        Loop
                        Dim str() As String = strTemp.Split("|")
                        ' Needs at least six cells. With cells a|b|c|d|e|f the record becomes "a
                        ' [ c | 网络原创 f | 最新章节 >>> b | e 更新  ]◆path◆d▓". A row with fewer cells
                        ' throws, and the Catch keeps the records already built.
                        strResult &= str(0) & "  [ " & str(2) & " | 网络原创 " & _
                        str(5) & " | 最新章节 >>> " & str(1) & " | " & str(4) & " 更新  ]◆" & pageURL.Replace("http://www.niubb.net/shukuinfo", "/files/article/html") & "◆" & _
                        str(3) & "▓"
                    End If
                Next
            Else
                ''------------通过关键字搜索，返回的是搜索结果
                Content = Content.Replace("▓", "")
                ' The ▓ characters already in the text were removed first, so after these
                ' replacements every ▓ comes from a label or bracket. That gives str fixed
                ' positions: 2 name, 3 type, 5 update time, 6 last chapter, 7 link area, 10
                ' description.
                Content = Content.Replace("类&nbsp;&nbsp;&nbsp;别", "▓")
                Content = Content.Replace("书籍作者", "▓")
                Content = Content.Replace("写作进程", "▓")
                Content = Content.Replace("更新时间", "▓")
                Content = Content.Replace("最新章节", "▓")
                Content = Content.Replace("内容简介：", "▓")
                Content = Content.Replace("点击阅读", "▓")
                Content = Content.Replace("【", "▓")
                Content = Content.Replace("】", "▓")
                Dim str() As String = Content.Split("▓")
                Dim html As String = ""

                Dim myType As String = "网络原创 " & getNoHtmlText(str(3)).Trim & " "
                Dim myName As String = getNoHtmlText(str(2)).Trim
                Dim myLastChap As String = getNoHtmlText(str(6)).Trim & " "
                Dim myReadDesc As String = getNoHtmlText(str(10)).Replace(Chr(13), "").Replace(Chr(10), "")
                Dim myChapURL As String = getMidString(str(7), "href=""", ".html")
                ' Cutting at the last "/" drops the file name, so "x/a/b/1" becomes "x/a/b", and
                ' the site root is then removed. If there is no "/", Left gets -1 and throws, and
                ' the Catch handles it.
                myChapURL = Microsoft.VisualBasic.Left(myChapURL, myChapURL.LastIndexOf("/"))
                myChapURL = myChapURL.Replace("http://www.niubb.net/", "")
                Dim myUpDateTime As String = getNoHtmlText(str(5)).Trim
                Dim myUpDate As String = getNoHtmlText(str(7)).Trim
                strResult &= myLastChap & " [ " & myName & " | " & myType & "|" & myUpDate & "|" & myUpDateTime & " ]◆" & myChapURL & "◆" & _
                myReadDesc & "▓"
            End If
        Catch ex As System.Exception
            ' On any parse error the error is shown, and strResult keeps the records finished
            ' before the failure.
            ShowStandardError(ex, "getRsult" & ex.Message)
        End Try
        ' Runs even after an error, so the form may get an empty or partial list.
        _frmNovelSearch.addNew(strResult, "牛bb小说阅读网", "http://www.niubb.net/")
        Return strResult
    End Function

    ''' <summary>
    ''' Takes the last href in content, cuts it at its last "/" and removes the href=" prefix. For
    ''' example, `href="a/b/c.htm"` becomes `a/b`. If there is no match, or any error, it returns
    ''' "".
    ''' </summary>
    Private Function getLink(ByVal content As String) As String
        Dim strResult As String = ""
        Try
            Dim myStringPattern As String = ""
            Dim myMatches As System.Text.RegularExpressions.MatchCollection = Nothing
            myStringPattern = "href="".*?""".ToLower
            myMatches = New System.Text.RegularExpressions.Regex(myStringPattern, _
                System.Text.RegularExpressions.RegexOptions.IgnoreCase). _
                Matches(content)
            If myMatches.Count > 0 Then
                strResult = myMatches(myMatches.Count - 1).Value
            End If
            If strResult <> "" Then
                strResult = Microsoft.VisualBasic.Left(strResult, strResult.LastIndexOf("/"))
            End If
            strResult = strResult.Replace("href=""", "")
        Catch ex As System.Exception
        End Try
        Return strResult
    End Function


End Class
