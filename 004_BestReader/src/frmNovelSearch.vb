''' <summary>
''' 小说搜索结果：KeyWord 由打开它的调用方设置；Timer1 在各控件载入后启动各站点的搜索，
''' 搜索器取得结果后通过 addNew 把 "▓" 分隔的条目放进 NoteList1。
''' </summary>
Public Class frmNovelSearch
    Private _KeyWord As String = ""
    ''' <summary>
    ''' Every site's results are added to this running total, which is not reset here.
    ''' </summary>
    Public mCount As Integer = 0
    ' 搜索方式：articlename 按小说名，author 按作者（只问能按作者搜索的站点）
    Public mSearchType As String = "articlename"
    Dim mBookGet As New BookGet

    Public Property KeyWord() As String
        Get
            Return _KeyWord
        End Get
        Set(ByVal Value As String)
            _KeyWord = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds each "title|info|info|info◆link◆description" row of Value to the result list and returns
    ''' how many were added; they are also added to mCount, which the label shows.
    ''' </summary>
    Public Function addNew(ByVal Value As String, ByVal FromWeb As String, ByVal FromWebLink As String) As Integer
        Dim iCount As Integer = NoteList1.addNew(Value, FromWeb, FromWebLink)
        mCount += iCount
        Label1.Text = "搜索：" & _KeyWord & "   共找到 " & mCount.ToString & " 条结果"
        Return iCount
    End Function

    '启动各站点搜索
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer turns itself off first, so each site's search starts only once.
        Timer1.Enabled = False
        Try
            Label1.Text = "搜索：" & _KeyWord & "   正在搜索..."
            Search_Niubb1.TextKey = _KeyWord
            ' getURLEncode sends the keyword as GB2312 bytes, the encoding these sites read.
            Search_Niubb1.URL = "http://www.niubb.net/modules/article/search.php?searchtype=" & mSearchType & "&searchkey=" & getURLEncode(_KeyWord)
            Search_Niubb1.mfrmNovelSearch = Me
            Search_Niubb1.getNovelList()

            shulouSearch1.TextKey = _KeyWord
            shulouSearch1.URL = "http://www.shulou.com/modules/article/search.php?searchtype=" & mSearchType & "&searchkey=" & getURLEncode(_KeyWord)
            shulouSearch1.mfrmNovelSearch = Me
            shulouSearch1.getNovelList()
            ' For author searches only the two sites above run; the rest are skipped, and the
            ' Douban and QQsoso PictureBox2 controls are hidden.
            If mSearchType = "author" Then
                DouBan1.PictureBox2.Visible = False
                QQsoso1.PictureBox2.Visible = False
                Exit Sub
            End If

            SinaSearch1.TextKey = _KeyWord
            SinaSearch1.URL = "http://vip.book.sina.com.cn/s.php?k=" & getURLEncode(_KeyWord)
            SinaSearch1.mfrmNovelSearch = Me
            SinaSearch1.getNovelList()

            mBookGet.mUrl = "http://www.bookge.com/search.asp?key=" & getURLEncode(_KeyWord)
            mBookGet.mfrmNovelSearch = Me
            mBookGet.startAWSearch()

            ' 豆瓣书评（UTF-8 页面）
            DouBan1.mSearchUrl = "http://www.douban.com/subject_search?search_text=" & System.Web.HttpUtility.UrlEncode(_KeyWord) & "&cat=1001"
            DouBan1.startRunBGSearch()

            ' 旋风下载资源：关键字放在隐藏的 TextBox1，自动开启时直接搜索 TXT 资源
            QQsoso1.TextBox1.Text = _KeyWord
            ' With G_AutoTXT off, no resource search starts and PictureBox2 is hidden.
            If G_AutoTXT Then
                QQsoso1.RadioButton1.PerformClick()
            Else
                QQsoso1.PictureBox2.Visible = False
            End If
        Catch ex As Exception
            ' An exception is logged to the error file; searches started before it are not undone.
            ShowStandardError(ex, "Timer1_Tick frmNovelSearch")
        End Try
    End Sub
End Class
