''' <summary>
''' Shows the novel rows of a parent list form as a two-page spread in an embedded browser, and lets
''' the reader turn pages by links, keys or a timer. getInidata must run before getStartRead.
''' getInidata reads the image and Flash file lists, fills the page template with style settings,
''' and wraps the grid text (from the current row on) into lines of at most HRTextCount characters.
''' Each spread takes HRRow lines per side from _Content, starting at _Start, is written to
''' Page\book.htm and loaded into WebBrowser1, and then _Start moves on by two pages. getNextContent
''' later adds the rest of the text, and on close the last shown line is looked up in the grid to
''' move its current row.
''' </summary>
Public Class frmWebRead
    Public Sub New()
        InitializeComponent()

    End Sub
#Region "获取当前小说内容属性与函数"
    ''' <summary>
    ''' _Content holds the wrapped display lines, one screen row each. _Start is the index in
    ''' _Content of the first line of the next spread to render. _Web is the template with every
    ''' style placeholder filled, leaving only the page and title placeholders for getNewContent.
    ''' </summary>
    Dim _Content() As String, _Start As Long = 0, _Web As String = ""
    Dim _Image() As String
    Dim _Swf() As String
    ''' <summary>
    ''' 获取图片与SWF
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub getImageAndSwf()
        ' Each name gets a trailing "|", so Split yields one extra empty entry. For example, a.swf
        ' and b.swf give {"a.swf","b.swf",""}. The random picks below use Next(0, Length - 1),
        ' which returns 0..Length-2 and so never lands on that trailing entry.
        Dim strList As String = "", strSWF As String = ""
        ' _Image and _Swf are always filled. A missing folder leaves only the one empty entry.
        If System.IO.Directory.Exists(AppDomain.CurrentDomain.BaseDirectory & "Page\swfs") Then
            Dim dir1 As New System.IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory & "Page\swfs\")
            Dim filesROM As System.IO.FileInfo() = dir1.GetFiles("*.swf")
            For Each f As System.IO.FileInfo In filesROM
                strList &= f.Name & "|"
            Next
        End If
        _Swf = strList.Split("|")
        If System.IO.Directory.Exists(AppDomain.CurrentDomain.BaseDirectory & "Page\images\Normal") Then
            Dim dir1 As New System.IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory & "Page\images\Normal\")
            Dim filesROM As System.IO.FileInfo() = dir1.GetFiles("*.jpg")
            For Each f As System.IO.FileInfo In filesROM
                strSWF &= f.Name & "|"
            Next
        End If
        _Image = strSWF.Split("|")

    End Sub
    ''' <summary>
    ''' 获取与处理所有符合的小说
    ''' </summary>
    ''' <remarks></remarks>
    Dim strContent As String = ""
    ''' <summary>
    ''' _iRow is the next unwrapped line of strContent still to be wrapped. strNew accumulates the
    ''' wrapped text, and _Content is re-split from it. Both persist between getContent and
    ''' getNextContent.
    ''' </summary>
    Dim _iRow As Integer = 0, strNew As String = ""
    Private Sub getContent()
        ' Text is taken from the grid's current row to its end, so the parent form's grid must
        ' have a current cell.
        Dim iNowRow As Integer = _frmNovelConetnt.DVList.CurrentCell.RowIndex
        For i As Integer = iNowRow To _frmNovelConetnt.DVList.RowCount - 1
            strContent &= _frmNovelConetnt.DVList.Rows(i).Cells("标题").Value.ToString & vbNewLine & _frmNovelConetnt.DVList.Rows(i).Cells("content").Value.ToString & vbNewLine
        Next
        ' Repeated until none are left, because one Replace pass turns a run of three LFs into
        ' two.
        Do While strContent.IndexOf(vbLf & vbLf) > -1
            strContent = strContent.Replace(vbLf & vbLf, vbLf)
        Loop

        ' One pass turns runs of two or three spaces into one or two. The loop then shrinks any
        ' longer run until at most two spaces remain together.
        strContent = strContent.Replace("  ", " ")
        Do While strContent.IndexOf("   ") > -1
            strContent = strContent.Replace("   ", "  ")
        Loop

        Dim iRow() As String = strContent.Split(vbLf)
        ' Only enough lines for about the first spread are wrapped here. The loop stops once
        ' strNew holds more than 2 × HRRow lines, and _iRow records where getNextContent must
        ' resume.
        For i As Integer = _iRow To iRow.Length - 1
            strNew &= getTextSplit(iRow(i))
            _iRow = _iRow + 1
            If strNew.Split(vbLf).Length > My.Settings.HRRow * 2 Then
                Exit For
            End If
        Next
        _Content = strNew.Split(vbLf)
    End Sub
    ''' <summary>
    ''' 获取后几张
    ''' </summary>
    ''' <remarks></remarks>
    Dim _booStart As Boolean = False
    Public Function getNextContent() As String
        Dim strNext As String = ""
        ' Wraps every line from _iRow to the end into strNew at once and replaces _Content.
        ' _booStart then tells getNewContent that the full text is present, so its reload fallback
        ' is skipped. The returned string is always empty.
        If _iRow < strContent.Split(vbLf).Length - 1 Then
            For i As Integer = _iRow To strContent.Split(vbLf).Length - 1
                strNew &= getTextSplit(strContent.Split(vbLf)(i))
            Next
            _Content = strNew.Split(vbLf)
        End If
        _booStart = True
        Return strNext

    End Function
    ''' <summary>
    ''' 分割文字显示
    ''' </summary>
    ''' <param name="Content"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getTextSplit(ByVal Content As String) As String
        Dim strContent As String = ""
        Try
            ' "." does not match LF, so this cuts the line into chunks of up to HRTextCount
            ' characters, each ended with LF. For example, with HRTextCount 3, "abcdefg" gives
            ' "abc", "def", "g". An empty line gives "". Any exception returns whatever was built
            ' so far.
            Dim r As Text.RegularExpressions.Regex = New Text.RegularExpressions.Regex(".{1," & My.Settings.HRTextCount & "}")
            Dim strInput As String
            Dim ms As Text.RegularExpressions.MatchCollection
            Dim m As Text.RegularExpressions.Match
            strInput = Content
            ms = r.Matches(strInput)
            For Each m In ms
                strContent &= m.ToString & vbLf
            Next
        Catch ex As Exception
        End Try
        Return strContent
    End Function
    ''' <summary>
    ''' 截取小说内容
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getContentWeb() As String
        ' Builds one page of HTML from _Content starting at _Start. It does not move _Start; the
        ' caller does.
        Dim i As Integer, iRow As Integer = 0
        Dim strText As String = ""
        For i = _Start To _Content.Length - 1
            Dim strTemp As String = _Content(i), strTempTwo As String
            ' A line longer than HRTextCount is cut into several rows here. An empty line ends the
            ' loop at once and adds no row.
            Do Until strTemp = ""
                strTempTwo = Microsoft.VisualBasic.Left(strTemp, My.Settings.HRTextCount)
                If strTemp.Length >= My.Settings.HRTextCount Then
                    strTemp = Microsoft.VisualBasic.Right(strTemp, strTemp.Length - My.Settings.HRTextCount)
                Else
                    strTemp = ""
                End If
                ' The last row of the page gets no trailing <br>. With HRRow 20, rows 1 to 19 end
                ' in <br> and row 20 does not.
                If iRow + 1 = My.Settings.HRRow Then
                    strText &= strTempTwo.Replace(" ", "&nbsp;&nbsp;&nbsp;&nbsp;")
                Else
                    strText &= strTempTwo.Replace(" ", "&nbsp;&nbsp;&nbsp;&nbsp;") & "<br>"
                End If
                iRow += 1
                If iRow >= My.Settings.HRRow Then Exit Do
            Loop
            If iRow >= My.Settings.HRRow Then Exit For
        Next
        Return strText
    End Function
    ''' <summary>
    ''' Order matters. getWebContent picks a random background from _Image and getFlashText picks
    ''' from _Swf, so the lists are read first. The page text is built last. The result is always
    ''' "".
    ''' </summary>
    Public Function getInidata() As String
        getImageAndSwf()
        getWebContent()
        getContent()
        Return ""
    End Function
#End Region

#Region "窗体关闭事件"
    Private Sub frmWebRead_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Uses the right page if it has text, else the left. The round trip through "&nbsp;" turns
        ' each four-&nbsp; group back into one space, so the text matches the grid again.
        If strRight <> "" Then
            strRight = strRight.Replace(" ", "&nbsp;&nbsp;&nbsp;&nbsp;")
            strRight = strRight.Replace("&nbsp;&nbsp;&nbsp;&nbsp;", " ")
            ' Walks the "<"-separated pieces from the end, so strText becomes the last non-empty
            ' line shown.
            For i As Integer = strRight.Split("<").Length - 1 To 0 Step -1
                Dim strText As String = strRight.Split("<")(i).Trim.Replace("br>", "").Replace("<", "")
                If strText <> "" Then
                    ' Searches from the current grid row down for a content cell that contains
                    ' that line. The first hit becomes the current row, and the parent's click
                    ' handler is run.
                    Dim iRow As Integer = _frmNovelConetnt.DVList.CurrentCell.RowIndex
                    For t As Integer = iRow To _frmNovelConetnt.DVList.RowCount - 1
                        If _frmNovelConetnt.DVList.Rows(t).Cells("content").Value.ToString.IndexOf(strText) > -1 Then
                            _frmNovelConetnt.DVList.CurrentCell = _frmNovelConetnt.DVList.Rows(t).Cells(1)
                            _frmNovelConetnt.DVList_CellClick(Nothing, Nothing)
                            Exit Sub
                        End If
                    Next
                    ' Only the last non-empty line is tried. If no row contains it, the grid is
                    ' left as it was.
                    Exit For
                End If
            Next
        ElseIf strLeft.Trim <> "" Then
            strLeft = strLeft.Replace(" ", "&nbsp;&nbsp;&nbsp;&nbsp;")
            strLeft = strLeft.Replace("&nbsp;&nbsp;&nbsp;&nbsp;", " ")
            For i As Integer = strLeft.Split("<").Length - 1 To 0 Step -1
                Dim strText As String = strLeft.Split("<")(i).Trim.Replace("br>", "").Replace("<", "")
                If strText <> "" Then
                    Dim iRow As Integer = _frmNovelConetnt.DVList.CurrentCell.RowIndex
                    For t As Integer = iRow To _frmNovelConetnt.DVList.RowCount - 1
                        If _frmNovelConetnt.DVList.Rows(t).Cells("content").Value.ToString.IndexOf(strText) > -1 Then
                            _frmNovelConetnt.DVList.CurrentCell = _frmNovelConetnt.DVList.Rows(t).Cells(1)
                            _frmNovelConetnt.DVList_CellClick(Nothing, Nothing)
                            Exit Sub
                        End If
                    Next
                    Exit For
                End If
            Next
        End If

    End Sub
#End Region

#Region "加载内容事件"
    Private Sub frmWebRead_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When HRAllScream is off, the form fills the working area, leaving the taskbar visible.
        ' Otherwise it is maximized.
        If My.Settings.HRAllScream = False Then
            Me.Top = My.Computer.Screen.WorkingArea.Top
            Me.Left = My.Computer.Screen.WorkingArea.Left
            Me.Width = My.Computer.Screen.WorkingArea.Width
            Me.Height = My.Computer.Screen.WorkingArea.Height
        Else
            Me.WindowState = FormWindowState.Maximized
        End If
        ' Hands this form to a DatabaseBackDo with the type tag "frmWebRead" and starts its
        ' background run.
        Dim v As New DatabaseBackDo
        v.mForm = Me
        v.mType = "frmWebRead"
        v.startRunBGSearch()

    End Sub
    ''' <summary>
    ''' Needs _Content and _Web from getInidata. Without them, getContentWeb fails and getNewContent
    ''' shows the error.
    ''' </summary>
    Public Sub getStartRead()
        PictureBox2.Visible = False
        getNewContent()
        ' A second DatabaseBackDo run is started with the tag "frmWebReadNext".
        Dim v As New DatabaseBackDo : v.mForm = Me : v.mType = "frmWebReadNext" : v.startRunBGSearch()
        Timer1.Enabled = My.Settings.HRAuto()

        ' Focus goes to TextBox1 so that its KeyDown handler receives the paging keys.
        TextBox1.Focus()
    End Sub
#End Region

#Region "获取网页内容"
    Private Sub getWebContent()
        ' blank.htm is read in the system default encoding, the same encoding book.htm is written
        ' in.
        _Web = My.Computer.FileSystem.ReadAllText(AppDomain.CurrentDomain.BaseDirectory & "Page\blank.htm", System.Text.Encoding.Default)
        _Web = _Web.Replace("$Flash$", getFlashText)
        _Web = _Web.Replace("$Font$", My.Settings.HRFont)
        _Web = _Web.Replace("$FontSize$", My.Settings.HRSize)
        ' FromArgb drops alpha and the color name, so ToHtml gives "#RRGGBB". An unknown name
        ' makes FromName return ARGB 0, which gives "#000000".
        Dim c As Color = Color.FromName(My.Settings.HRFontColor)
        Dim strColor As String = System.Drawing.ColorTranslator.ToHtml(Color.FromArgb(c.R, c.G, c.B))
        _Web = _Web.Replace("$FontColor$", strColor)
        If My.Settings.HRShuiJi = True Then
            ' With random backgrounds on, the setting itself is overwritten with the picked file
            ' name.
            My.Settings.HRBGImage = _Image(New Random().Next(0, _Image.Length - 1))
        End If
        _Web = _Web.Replace("$background$", "images/Normal/" & My.Settings.HRBGImage)
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
#End Region

#Region "新页面打开控制"
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim webElem As HtmlElement
        Dim i As HtmlElementCollection
        Try
            i = WebBrowser1.Document.Links
            ' Each navigation loads a fresh document, so the onclick handlers are attached again
            ' every time.
            For Each webElem In i '此处全部是“a”这个HTML元素
                webElem.AttachEventHandler("onclick", New EventHandler(AddressOf LinkClicked))
            Next
        Catch ex As Exception
            ShowStandardError(ex, "WebBrowser1_DocumentCompleted")
        End Try
    End Sub
    Private Sub LinkClicked(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The clicked link is found through the document's active element and recognised by a
            ' file name inside its href.
            Dim eKind As HtmlElement = WebBrowser1.Document.ActiveElement
            Dim strA As String = eKind.GetAttribute("href")
            If strA.IndexOf("Next.htm") > -1 Then
                getNewContent()
            ElseIf strA.IndexOf("Prior.htm") > -1 Then
                _Start = _Start - (4 * My.Settings.HRRow)
                If _Start < 0 Then _Start = 0
                getNewContent()
            ElseIf strA.IndexOf("set.htm") > -1 Then
                LinkLabel1_LinkClicked(Nothing, Nothing)
            ElseIf strA.IndexOf("close.htm") > -1 Then
                Me.Close()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
    End Sub

    Private Sub WebBrowser1_NewWindow(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        ' Every request to open a new window is cancelled, so the page stays in this form's
        ' browser.
        e.Cancel = True
    End Sub
#End Region

#Region "获取新内容"
    ''' <summary>
    ''' The HTML of the two pages last rendered. The settings dialog and the close handler reuse
    ''' them.
    ''' </summary>
    Dim strLeft As String = "", strRight As String = ""
    Private Sub getNewContent()
        Try
            strLeft = getContentWeb()
            ' Before getNextContent has run, an empty page means _Content may be stale. It is
            ' re-split from strNew and the page is rendered again.
            If _booStart = False Then
                If strLeft.Trim = "" Then
                    _Content = strNew.Split(vbLf)
                    strLeft = getContentWeb()
                End If
            End If
            strLetTitle = getTitle(strLeft)
            _Start = _Start + My.Settings.HRRow
            strRight = getContentWeb()
            If _booStart = False Then
                If strRight.Trim = "" Then
                    _Content = strNew.Split(vbLf)
                    ' If the right page was empty, both pages are rebuilt from the reloaded lines,
                    ' with _Start first stepped back to the left page's offset.
                    _Start = _Start - My.Settings.HRRow
                    strLeft = getContentWeb()
                    _Start = _Start + My.Settings.HRRow
                    strRight = getContentWeb()
                End If
            End If
            strRightTitle = getTitle(strRight)
            ' After this second step, _Start is 2 × HRRow past the left page's first line, ready
            ' for the next spread.
            _Start = _Start + My.Settings.HRRow
            Dim wwwFile As String = _Web.Replace("$Title$", "").Replace("$Left$", strLeft).Replace("$Right$", strRight).Replace("$LeftTitle$", strLetTitle).Replace("$RightTitle$", strRightTitle)
            ' The page is written to a fixed file next to the template, so relative paths such as
            ' images/ and swfs/ still resolve.
            My.Computer.FileSystem.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "Page\book.htm", wwwFile, False, System.Text.Encoding.Default)
            WebBrowser1.Navigate(AppDomain.CurrentDomain.BaseDirectory & "Page\book.htm")
        Catch ex As Exception
            ShowStandardError(ex, "getNewContent")
        End Try
    End Sub

    Dim strLetTitle As String = "", strRightTitle As String = ""
    ''' <summary>
    ''' Finds the title of the grid row whose content contains the page's last non-empty line,
    ''' searching from the current row down. It returns "" for an empty page or when no row matches.
    ''' </summary>
    Private Function getTitle(ByVal Content As String) As String
        Dim strTitle As String = ""
        If Content.Trim <> "" Then
            Content = Content.Replace(" ", "&nbsp;&nbsp;&nbsp;&nbsp;")
            Content = Content.Replace("&nbsp;&nbsp;&nbsp;&nbsp;", " ")

            For i As Integer = Content.Split("<").Length - 1 To 0 Step -1
                Dim strText As String = Content.Split("<")(i).Trim.Replace("br>", "").Replace("<", "")
                If strText <> "" Then
                    Dim iRow As Integer = _frmNovelConetnt.DVList.CurrentCell.RowIndex
                    For t As Integer = iRow To _frmNovelConetnt.DVList.RowCount - 1
                        If _frmNovelConetnt.DVList.Rows(t).Cells("content").Value.ToString.IndexOf(strText) > -1 Then
                            strTitle = _frmNovelConetnt.DVList.Rows(t).Cells("标题").Value.ToString
                            Exit For
                        End If
                    Next
                    Exit For
                End If
            Next
        End If
        Return strTitle
    End Function
#End Region

#Region "翻页"
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Try
            ' Enter, Right, Down and Space go forward. Left and Up go back one spread, using the
            ' same four-page step as the Prior link. Escape closes the form. Exceptions here are
            ' ignored.
            If e.KeyCode = Keys.Enter Then
                getNewContent()
            ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Then
                _Start = _Start - (4 * My.Settings.HRRow)
                If _Start < 0 Then _Start = 0
                getNewContent()
            ElseIf e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Space Then
                getNewContent()
            ElseIf e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "获取Flash控件"
    Private Function getFlashText() As String
        Dim strFlash As String = ""
        ' Markup is produced only when a .swf name is set or random Flash is on. Otherwise ""
        ' removes the $Flash$ placeholder.
        If My.Settings.HRSwf.IndexOf(".swf") > -1 Or My.Settings.HRShuiJiSwf = True Then
            If My.Settings.HRShuiJiSwf = True Then
                ' The pick follows the same trailing-entry rule as the background image. With no
                ' .swf files, _Swf is {""}, so the movie name becomes empty but the markup is
                ' still built.
                My.Settings.HRSwf = _Swf(New Random().Next(0, _Swf.Length - 1))
            End If
            strFlash = "<div id='Layer1' style='position:absolute; left:0; top:0; width:1031px; height:651px; z-index:1'>" & _
           "<div align='center'>" & _
               "<object classid='clsid:D27CDB6E-AE6D-11cf-96B8-444553540000' codebase='http://download.macromedia.com/pub/shockwave/cabs/flash/swflash.cab#version=6,0,29,0' width='" & My.Settings.HRFlashWidth & "' height='" & My.Settings.HRFlashHeight & "' align='middle'>" & _
                   "<param name='movie' value='swfs/" & My.Settings.HRSwf & "'>" & _
                   "<param name='quality' value='high'>" & _
                   "<param name='wmode' value='transparent'>" & _
                   "<embed src='images/move.swf' width='" & My.Settings.HRFlashWidth & "' height='" & My.Settings.HRFlashHeight & "' align='middle' quality='high' pluginspage='http://www.macromedia.com/go/getflashplayer' type='application/x-shockwave-flash'></embed>" & _
               "</object>" & _
           "</div>" & _
       "</div>"
        End If
        Return strFlash
    End Function
#End Region

#Region "自动翻页"
    ''' <summary>
    ''' The number of ticks counted since the last automatic page turn.
    ''' </summary>
    Dim _iTime As Integer = 0
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If My.Settings.HRAuto = False Then
            Timer1.Enabled = False
        ElseIf _iTime = My.Settings.HRAutoTime Then
            _iTime = 0

            getNewContent()
        Else
            _iTime = _iTime + 1
        End If
    End Sub
#End Region

#Region "设置"
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim frmC As New frmWebReadConfig
        frmC.ShowDialog()
        ' On OK, the template is rebuilt from the new settings, which can pick a new random
        ' background or Flash. The same two pages are then re-rendered without moving _Start.
        If frmC._booOK = True Then
            getWebContent()
            Dim wwwFile As String = _Web.Replace("$Title$", "").Replace("$Left$", strLeft).Replace("$Right$", strRight).Replace("$LeftTitle$", strLetTitle).Replace("$RightTitle$", strRightTitle)
            My.Computer.FileSystem.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & "Page\book.htm", wwwFile, False, System.Text.Encoding.Default)
            WebBrowser1.Navigate(AppDomain.CurrentDomain.BaseDirectory & "Page\book.htm")
            Timer1.Enabled = My.Settings.HRAuto()
            If My.Settings.HRAllScream = False Then
                ' The window is set to Normal first, so the working-area bounds take effect when
                ' leaving the maximized state.
                Me.WindowState = FormWindowState.Normal
                Me.Top = My.Computer.Screen.WorkingArea.Top
                Me.Left = My.Computer.Screen.WorkingArea.Left
                Me.Width = My.Computer.Screen.WorkingArea.Width
                Me.Height = My.Computer.Screen.WorkingArea.Height
            Else
                Me.WindowState = FormWindowState.Maximized
            End If
        End If
        frmC.Dispose()
    End Sub
#End Region

#Region "关闭窗体"
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Me.Close()
    End Sub
#End Region

#Region "上级窗体"
    ''' <summary>
    ''' The parent list form whose DVList grid supplies the text and titles. It must be set before
    ''' getInidata, getTitle or closing use it.
    ''' </summary>
    Dim _frmNovelConetnt As frmNovelConetnt
    Public Property NewfrmNovelConetnt() As frmNovelConetnt
        Get
            Return _frmNovelConetnt
        End Get
        Set(ByVal Value As frmNovelConetnt)
            _frmNovelConetnt = Value
        End Set
    End Property
#End Region

End Class
