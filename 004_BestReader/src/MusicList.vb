' Shows search results in a read-only grid. A background worker downloads the reply for
' mSearchUrl, and on completion the UI thread parses each XML item element into one row, keeping
' its links in cell tags. Load styles the grid and attaches the worker handlers, so
' startRunBGSearch relies on Load having run first. mSearchUrl and mSearchPending are shared
' between the starter and the completion handler, which restarts a search requested while one was
' running. Clicking a row's column 4 cell fetches and records a track for download, and clicking
' its name, singer or album text searches for that text through the host form.
Imports System.Xml

Public Class MusicList
    ''' <summary>
    ''' Fetches the search reply off the UI thread. Its DoWork and RunWorkerCompleted handlers are
    ''' attached once, in iniBackGroundSearch.
    ''' </summary>
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' DoWork reads this at the start of every run, so a caller sets it before calling
    ''' startRunBGSearch. A change made during a run affects only the next run.
    ''' </summary>
    Public mSearchUrl As String = "http://mp3.sogou.com/coo/sogoumbox/2008/0124.so?sl=0&filterId=sogouMboxFilter&sorterId=sogouMboxMetaSorter&page=1" & "&query=%CD%F5%B7%C6"
    Private mSearchLink As String = "" '调用百度搜索连接地址
    Private mIPage As Integer = 1
    ''' <summary>
    ''' Set when a search is requested while the worker is busy. The completion handler clears it
    ''' and starts the fetch again instead of showing the stale reply.
    ''' </summary>
    Private mSearchPending As Boolean = False
    ''' <summary>
    ''' Host form whose toolbar combo box and search button handle re-searches from name, singer or
    ''' album clicks. It must be assigned before those clicks, or the null reference is caught and
    ''' reported.
    ''' </summary>
    Public mfrmMusicList As frmMusicList = Nothing

    '''创建表格的列的样式
    Private Sub ini_GridView(ByVal myDVData As DataGridView)
        With myDVData
            .AllowUserToAddRows = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill '更改列标为填充整个控件宽度的大小
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.None  '一个单元格边界都，对于所有的单元格
            .BorderStyle = BorderStyle.None
            .RowHeadersVisible = False 'ID号的那一列是否可见，如果设置为false就不可见，否则就可见
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect  '全行选中效果
            .AllowUserToOrderColumns = True '是否可以移动列
            .MultiSelect = False  '设置不能多选
            .BackgroundColor = Color.White
            .ReadOnly = True
        End With
    End Sub
    '设置MusicList列的宽度
    Private Sub setWidth()
        With DVMusic
            ' Widths are fractions of the grid width, and assigning the Double to the Integer
            ' Width rounds it. For a 920-pixel grid, column 0 gets 920/22 ≈ 41.8, which becomes
            ' 42, and columns 1 and 3 get 920/4.6 = 200. The grid needs at least nine columns.
            .Columns.Item(0).Width = .Width / 22
            .Columns.Item(1).Width = .Width / 4.6
            .Columns.Item(2).Width = .Width / 6
            .Columns.Item(3).Width = .Width / 4.6
            .Columns.Item(4).Width = .Width / 12
            .Columns.Item(5).Width = .Width / 12
            .Columns.Item(6).Width = .Width / 12
            .Columns.Item(7).Width = .Width / 12
            .Columns.Item(8).Width = .Width / 12
        End With
    End Sub

    Private Sub MusicList_Load(sender As Object, e As EventArgs) Handles MyBase.Load '表格变更列
        ini_GridView(DVMusic)
        setWidth()
        '加载后台搜索音乐符
        iniBackGroundSearch()
    End Sub

#Region "后台搜索音乐"
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        ' Attached once per load, so each completed search raises one handler call.
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim worker As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            ' Runs on the worker thread and only returns the raw reply text. It never checks
            ' CancellationPending, so a cancelled run still finishes its download before it
            ' completes.
            e.Result = GetSourceHtml(mSearchUrl)
        Catch ex As Exception
            ' An exception becomes an empty result, which the completion handler treats as no
            ' data, leaving the grid unchanged.
            e.Result = ""
            modFunction.ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub
    Public Sub startRunBGSearch()
        Try
            PictureBox2.Visible = True
            ' A busy worker is asked to cancel, and the search with the new mSearchUrl starts
            ' when it completes, so its results are not shown.
            If m_AsyncWorkerSearch.IsBusy Then
                mSearchPending = True
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
            modFunction.ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            ' A pending request overrides whatever this run returned, even a success, so only the
            ' latest mSearchUrl fills the grid. Restarting here works because IsBusy is already
            ' false when this event fires.
            If mSearchPending Then
                mSearchPending = False
                m_AsyncWorkerSearch.RunWorkerAsync()
                Return
            End If
            ' Result is read only in the last branch, because reading it after an error throws.
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then
            Else
                ' Counts the rows added in this pass. Because the grid is cleared first, it equals
                ' the index of the row just added.
                Dim mIndex As Integer = 0
                Dim strTmp As String = e.Result.ToString
                PictureBox2.Visible = False
                ' An empty result keeps the previous rows. The busy image is hidden on this path
                ' and when the reply cannot be read.
                If strTmp = "" Then Return
                DVMusic.Rows.Clear()
                Dim mXmlDoc As New XmlDocument()
                ' Throws on a reply that is not well-formed XML, and the catch reports it after
                ' the old rows were already cleared.
                mXmlDoc.LoadXml(strTmp)

                ' Every element named item anywhere in the document becomes one row, in document
                ' order, and only its direct children are read.
                Dim mNodeList As XmlNodeList = mXmlDoc.GetElementsByTagName("item")
                For Each mNodes As XmlNode In mNodeList
                    Dim mName As String = ""
                    Dim mSinger As String = ""
                    Dim mAlbum As String = ""
                    Dim mListen As String = ""
                    Dim mLyric As String = ""
                    Dim mSize As String = ""
                    Dim mType As String = ""
                    Dim mSpeed As String = ""
                    Dim mDownload As String = ""
                    Dim mUrls As String = ""

                    Dim tVal As System.Drawing.Image = Nothing
                    ' Unknown child names are ignored and missing ones stay empty. A repeated
                    ' child name keeps its last value.
                    For Each mNodeItem As XmlNode In mNodes.ChildNodes
                        Select Case CType(mNodeItem, XmlNode).Name
                            Case "title" : mName = CType(mNodeItem, XmlNode).InnerText '歌曲名称
                            Case "artist" : mSinger = CType(mNodeItem, XmlNode).InnerText '歌手
                            Case "album" : mAlbum = CType(mNodeItem, XmlNode).InnerText '专辑
                            Case "listen" : mListen = CType(mNodeItem, XmlNode).InnerText ' 试听
                            Case "lyricURL" : mLyric = CType(mNodeItem, XmlNode).InnerText '歌词 Tag ok
                            Case "size" : mSize = CType(mNodeItem, XmlNode).InnerText ' 大小 Tag Ok
                            Case "type" : mType = CType(mNodeItem, XmlNode).InnerText 'TAG OK
                            Case "speed" : mSpeed = CType(mNodeItem, XmlNode).InnerText 'tag ok 速度
                            Case "download" : mDownload = CType(mNodeItem, XmlNode).InnerText 'tag ok
                            Case "urls" : mUrls = CType(mNodeItem, XmlNode).InnerText
                        End Select
                    Next
                    ' A non-numeric speed becomes -1. The whole numbers 0 to 5 each pick an image,
                    ' and anything else, such as -1, 7 or 2.5, falls back to the same image as 0.
                    Select Case If(IsNumeric(mSpeed), CDbl(mSpeed), -1)
                        Case 0 : tVal = My.Resources.d0
                        Case 1 : tVal = My.Resources.d2
                        Case 2 : tVal = My.Resources.d4
                        Case 3 : tVal = My.Resources.d6
                        Case 4 : tVal = My.Resources.d8
                        Case 5 : tVal = My.Resources.d9
                        Case Else : tVal = My.Resources.d0
                    End Select

                    If IsNumeric(mSize) Then
                        ' Bytes are shown as decimal megabytes with two places, so 2500000 gives
                        ' 2.50M. CLng rounds a fractional string first.
                        mSize = Format((CLng(mSize) / 1000000), "0.00") & "M"
                    End If
                    ' Sizes below 5000 bytes format as 0.00M and are shown blank; for example,
                    ' 4000 gives 0.004, then 0.00M, then an empty string.
                    If mSize = "0.00M" Then
                        mSize = ""
                    End If
                    ' The download tag falls back to the urls text when the item has no download
                    ' child.
                    If mDownload = "" Then
                        mDownload = mUrls
                    End If
                    ' Values go to columns by position: column 0 an unchecked flag, columns 1 to 3
                    ' the texts searched on click, column 4 the label handled by the click
                    ' handler, column 5 a fixed label, then size, type and the speed image.
                    DVMusic.Rows.Add(New Object() {False, mName, mSinger, mAlbum, "添加", "歌词", mSize, mType, tVal})
                    ' The tags keep the links out of view. The click handler reads ColumnContent
                    ' as the lyric link and ColumnSpeed as the download link, so the dialog gets
                    ' urls, not the download fallback.
                    DVMusic.Rows(mIndex).Cells("ColumnName").Tag = mName
                    DVMusic.Rows(mIndex).Cells("ColumnLision").Tag = mDownload
                    DVMusic.Rows(mIndex).Cells("ColumnSpeed").Tag = mUrls
                    DVMusic.Rows(mIndex).Cells("ColumnContent").Tag = mLyric
                    ' Row headers are hidden, so this 1-based number is stored but not displayed.
                    DVMusic.Rows(mIndex).HeaderCell.Value = (mIndex + 1).ToString
                    mIndex += 1
                Next
            End If
        Catch ex As Exception
            PictureBox2.Visible = False
            modFunction.ShowStandardError(ex, "bwAsyncSearch_RunWorkerCompleted")
        End Try
    End Sub
#End Region 'background search music 


    '总的按钮事件
    Private Sub DVList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVMusic.CellContentClick
        Try
            Select Case e.ColumnIndex
                Case 4
                    Dim frm As New frmMusicGet
                    ' The links come from the current row's tags, not e.RowIndex. A missing Tag
                    ' makes ToString fail, and the catch reports it.
                    frm.mLrcLink = DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnContent").Tag.ToString
                    frm.mDownLink = DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnSpeed").Tag.ToString
                    frm.ShowDialog()
                    ' booOK and the result fields are read from the closed dialog, before the
                    ' Dispose below.
                    If frm.booOK Then
                        Dim txtMusicList2 As String = ""
                        If frm.mDownLinkResult <> "" Then
                            ' The save path is the text before the first ▓ in the download result,
                            ' or the whole result when it has no ▓.
                            Dim strSaveFile As String = frm.mDownLinkResult.Split("▓"c)(0)
                            ' Stores the track and reads the new record's M_ID from the first row
                            ' of the first returned table. If that table is empty, this throws and
                            ' the catch reports it before the download list changes.
                            Dim newMID As String = Database.DataDowith_TMUSIC(sysParams, "", DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnName").Value.ToString _
                       , DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnSinger").Value.ToString, DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnFormat").Value.ToString, frm.mLrcLinkResult _
                       , frm.mDownLinkResult, DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnMusic").Value.ToString, DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnSize").Value.ToString, _
                       "", "", "", strSaveFile, "", "0", Now.ToString).Tables(0).Rows(0)("M_ID").ToString

                            ' The entry's label is numbered with the download list's row count
                            ' before this add; for example, three existing rows give "3.Name -
                            ' Singer".
                            G_Music.MusicPlay1.MusciDownload1.DVList.Rows.Add(New Object() _
                             {G_Music.MusicPlay1.MusciDownload1.DVList.RowCount.ToString.Trim & "." & DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnName").Value.ToString.Trim + " - " + DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnSinger").Value.ToString.Trim, _
                              DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnSize").Value.ToString, newMID, frm.mLrcLinkResult, frm.mDownLinkResult, "", strSaveFile, DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnFormat").Value.ToString, DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnName").Value.ToString.Trim})
                            DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnLision").Value = "完成"
                            ' The docked panel is shown only when it is hidden, docked on the
                            ' right of the main dock panel.
                            If Not G_Main.SolutionExplorer.Visible Then
                                G_Main.SolutionExplorer.Show(G_Main.DockPanel, WeifenLuo.WinFormsUI.DockState.DockRight)
                            End If
                        End If
                    Else
                        ' A dialog closed without OK clears the label. An OK with an empty
                        ' download result leaves the label unchanged.
                        DVMusic.Rows(DVMusic.CurrentCell.RowIndex).Cells("ColumnLision").Value = ""
                    End If
                    frm.Dispose()
                Case 1, 2, 3
                    ' The clicked text becomes the search text and is appended to the combo's
                    ' items, duplicates included. Then the host's search button handler is called
                    ' directly, with no sender or arguments.
                    mfrmMusicList.ToolStripComboBox1.Text = DVMusic.CurrentCell.Value.ToString.Trim
                    mfrmMusicList.ToolStripComboBox1.Items.Add(DVMusic.CurrentCell.Value.ToString.Trim)
                    mfrmMusicList.ToolStripButton1_Click(Nothing, Nothing)
            End Select
        Catch ex As Exception
            modFunction.ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub

End Class
