' Searches for books and resolves their download links in the background, then passes a chosen
' book to the download panel. A BackgroundWorker fetches the page at URL. Its completion handler
' first reads that page as a result list and fills DVList. It then restarts the worker once per
' row to fetch each book's page and stores the found download link in the Tag of that row's hidden
' link cell. mType and mRow carry this state from one run to the next, and startRunBGSearch starts
' nothing while a fetch is running. Clicking a name or download link, or double-clicking a row,
' saves the book to the database and adds it to the download grid of G_Main.PropertiesWindow.
Imports System.Web
Imports System.ComponentModel
Imports VIPSearch

Public Class BookGetDown
    Public mfrmTxtSearch As frmTxtSearch
    Dim m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    Private mSearchUrl As String = ""
    Private mSearchLink As String = ""
    ''' <summary>
    ''' Empty means the next completed fetch is a search results page; any other value (the code
    ''' sets "download") means it is one book's page.
    ''' </summary>
    Public mType As String = ""
    ''' <summary>
    ''' Index of the next row whose link is to be resolved; while a book page is being fetched, the
    ''' row in work is mRow - 1. Loading a new list does not reset it.
    ''' </summary>
    Public mRow As Integer = 0
    ''' <summary>
    ''' Row and time of the last link-cell click, which DVList_DoubleClick uses to drop the
    ''' double-click that follows it.
    ''' </summary>
    Private mContentClickRow As Integer = -1
    Private mContentClickTime As DateTime = DateTime.MinValue

    Public Property URL() As String
        Get
            Return _URL
        End Get
        Set(ByVal value As String)
            _URL = value
        End Set
    End Property

    Private _URL As String = ""
    '初始化TreeGridView
    Private Sub ini_TreeGridView(ByVal myDVData As DataGridView)
        ' Returning here when columns already exist keeps a second call from adding a second set
        ' of nine columns.
        If myDVData.Columns.Count > 0 Then
            Return
        End If
        myDVData.AllowUserToAddRows = False
        myDVData.AllowUserToResizeColumns = False
        myDVData.AllowUserToResizeRows = False
        myDVData.EditMode = DataGridViewEditMode.EditOnF2
        myDVData.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill '自动填满,DataGridViewAutoSizeColumnsMode.AllCells 自动填满内容
        myDVData.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
        myDVData.CellBorderStyle = DataGridViewCellBorderStyle.None
        myDVData.BorderStyle = BorderStyle.None
        myDVData.GridColor = SystemColors.ActiveBorder '给DataGridView或TreeGridView赋上颜色 
        myDVData.RowHeadersVisible = False
        myDVData.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        myDVData.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        myDVData.MultiSelect = False
        myDVData.BackgroundColor = Color.White
        myDVData.ReadOnly = False
        myDVData.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        myDVData.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(234, 246, 250)
        myDVData.DefaultCellStyle.SelectionBackColor = Color.FromArgb(196, 238, 146)
        myDVData.DefaultCellStyle.SelectionForeColor = Color.FromArgb(44, 90, 154)
        With myDVData
            .AllowUserToAddRows = False
            ' Column 8 (link) holds each book's page URL in its Value and, once resolved, the
            ' download link in its Tag; column 0 is hidden.
            .Columns.AddRange(New DataGridViewColumn() {New DataGridViewImageColumn, New DataGridViewLinkColumn, New DataGridViewLinkColumn, New DataGridViewTextBoxColumn, New DataGridViewTextBoxColumn, New DataGridViewTextBoxColumn, New DataGridViewTextBoxColumn, New DataGridViewImageColumn, New DataGridViewTextBoxColumn})
            .Columns(0).Name = " "
            .Columns(1).Name = "名称"
            .Columns(2).Name = "下载"
            .Columns(3).Name = "大小"
            .Columns(4).Name = "格式"
            .Columns(5).Name = "人气"
            .Columns(6).Name = "更新时间"
            .Columns(7).Name = "状态"
            .Columns(8).Name = "link"
            .Columns(8).Visible = False
            .Columns(0).Visible = False
            For i As Integer = 2 To 7
                .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter '设置标题的水平、垂直对齐方式：
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '设置列中单元格内容文本的对齐方式
            Next
            For i As Integer = 2 To 7
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            For i As Integer = 1 To 7
                .Columns(i).ReadOnly = True
            Next
            .Columns(4).DefaultCellStyle.ForeColor = Color.Red
            .Columns(2).DefaultCellStyle.ForeColor = Color.Red
        End With
        setDVTaskWidth(myDVData)
    End Sub
    Private Sub setDVTaskWidth(ByVal myDVData As DataGridView)
        With myDVData
            .Columns(2).Width = 50
            .Columns(3).Width = 50
            .Columns(4).Width = 50
            .Columns(5).Width = 50
            .Columns(6).Width = 80
            .Columns(7).Width = 50
        End With
    End Sub

    Private Sub BookGetDown_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ini_TreeGridView(DVList)
        ' Widths are set again here because ini_TreeGridView returns early, without setting them,
        ' when the columns already exist.
        setDVTaskWidth(DVList)
        iniBackGroundSearch()
    End Sub
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        ' Both handlers are attached here, so this must run once; a second call would make each
        ' handler run twice per fetch.
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, _
              ByVal e As DoWorkEventArgs)
        Try
            Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
            ' Runs on the worker thread, and the page text becomes e.Result for the completion
            ' handler. Exceptions are caught here, so e.Error stays Nothing and Result stays
            ' Nothing.
            e.Result = GetSourceHtml(_URL)
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub
    Public Sub startRunBGSearch()
        Try
            ' A call while a fetch is running starts nothing. It only sets the cancellation
            ' request, which DoWork never reads, so the running fetch still completes normally.
            If m_AsyncWorkerSearch.IsBusy <> True Then
                m_AsyncWorkerSearch.RunWorkerAsync()
            Else
                m_AsyncWorkerSearch.CancelAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, _
           ByVal e As RunWorkerCompletedEventArgs)
        Try
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then

            Else
                Dim strBookSouGou As String = ""
                ' If DoWork caught an error, Result is Nothing and is read as an empty page. A
                ' per-row fetch still moves on to the next row.
                Dim strResult As String = ""
                If e.Result IsNot Nothing Then strResult = e.Result.ToString
                ' With mType empty and an empty page nothing changes. A book page is handled even
                ' when empty, so its row is marked and the chain goes on.
                If strResult <> "" OrElse mType <> "" Then
                    Select Case mType
                        Case ""
                            ''获取搜索地址
                            DVList.Rows.Clear()
                            Dim getBook As New VIPSearch.BookGet
                            strBookSouGou = getBook.getSouGouList(e.Result.ToString)
                            If strBookSouGou <> "" Then
                                Try
                                    ' getSouGouList returns records split by ▓, each with
                                    ' |-separated fields: 0 page link, 1 name, 2 size, 3 format, 4
                                    ' update time, 5 popularity (a "0" is shown blank).
                                    Dim abooks As String() = strBookSouGou.Split("▓"c)
                                    Dim strLink As String = ""
                                    Dim para() As String
                                    ' A record with fewer than six fields throws, and the empty
                                    ' Catch then ends the loop, keeping the rows already added.
                                    For Each strLink In abooks
                                        para = strLink.Split("|"c)
                                        If para(5).Trim = "0" Then
                                            para(5) = ""
                                        End If
                                        DVList.Rows.Add(ImageListFlag.Images(11), para(1), "下载", para(2).ToUpper, para(3).ToUpper, para(5), para(4), ImageListFlag.Images(7), para(0))  '状态加载
                                    Next
                                Catch ex As Exception

                                End Try
                                ' Starts the per-row chain at row mRow. For example, with 3 rows
                                ' and mRow 0, row 0's page is fetched and mRow becomes 1. With no
                                ' rows nothing is fetched.
                                If mRow <= DVList.RowCount - 1 Then
                                    mType = "download"
                                    _URL = DVList.Rows(mRow).Cells("link").Value.ToString
                                    DVList.Rows(mRow).Cells("状态").Value = ImageListFlag.Images(8) ''状态加载
                                    mRow += 1
                                    ' IsBusy is already False when RunWorkerCompleted is raised,
                                    ' so this starts a new fetch rather than cancelling one.
                                    startRunBGSearch()
                                End If
                            Else
                                '搜狗没有搜索到 
                            End If
                        Case Else
                            Dim getBook As New VIPSearch.BookGet
                            If strResult <> "" Then
                                strBookSouGou = getBook.getSouGouLink(strResult)
                            End If
                            If strBookSouGou <> "" Then
                                ' The result belongs to row mRow - 1, the row that was stepped
                                ' past when the fetch began. A found link goes into the Tag, which
                                ' DVList_DoubleClick requires; a row with no link keeps Tag
                                ' Nothing.
                                DVList.Rows(mRow - 1).Cells("link").Tag = strBookSouGou
                                DVList.Rows(mRow - 1).Cells("状态").Value = ImageListFlag.Images(9)
                            Else
                                DVList.Rows(mRow - 1).Cells("状态").Value = ImageListFlag.Images(10)
                            End If
                            ' Continuing the 3-row example: after row 2 is handled mRow is 3, so 3
                            ' <= 2 fails and the chain stops, leaving mType as "download".
                            If mRow <= DVList.RowCount - 1 Then
                                mType = "download"
                                _URL = DVList.Rows(mRow).Cells("link").Value.ToString
                                mRow += 1
                                DVList.Rows(mRow - 1).Cells("状态").Value = ImageListFlag.Images(8) ''状态加载
                                startRunBGSearch()
                            Else
                                ''分析完毕
                            End If
                    End Select

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
            If e.RowIndex = -1 Then
                Exit Sub
            End If
            ' Columns 1 and 2 are the name and download links. The download runs at once through
            ' the double-click handler, and sender Nothing makes it skip its repeat check.
            If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Then
                mContentClickRow = e.RowIndex
                DVList_DoubleClick(Nothing, Nothing)
                ' Stamped after the download call returns, so the double-click window is measured
                ' from that moment.
                mContentClickTime = DateTime.Now
            End If
        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub

    Private Sub DVList_DoubleClick(sender As Object, e As System.EventArgs) Handles DVList.DoubleClick
        Try
            If DVList.CurrentCell Is Nothing OrElse DVList.CurrentCell.RowIndex = -1 Then
                Exit Sub
            End If
            ' A double-click on a link cell first raises CellContentClick, which has already
            ' downloaded the row. For example, with a 500 ms system double-click time, a
            ' DoubleClick on the same row 200 ms after that call is dropped.
            If sender IsNot Nothing AndAlso DVList.CurrentCell.RowIndex = mContentClickRow AndAlso (DateTime.Now - mContentClickTime).TotalMilliseconds <= SystemInformation.DoubleClickTime Then
                Exit Sub
            End If
            ' Tag stays Nothing until the row's link has been resolved, and also for rows where no
            ' link was found.
            If DVList.Rows(DVList.CurrentCell.RowIndex).Cells("link").Tag Is Nothing Then
                MsgBox("链接分析尚未完成或链接出错，请重新搜索或使用别的下载链接！", MsgBoxStyle.Information, "系统提示")
            Else
                If G_Main.PropertiesWindow.Visible = False Then
                    G_Main.PropertiesWindow.Show(G_Main.DockPanel, WeifenLuo.WinFormsUI.DockState.DockRight)
                End If
                Dim rParam() As String = sysParams
                Dim rBookType As String = ""
                Dim rBookName As String = DVList.Rows(DVList.CurrentCell.RowIndex).Cells("名称").Value.ToString
                Dim rBookAuthor As String = ""
                Dim rBookType1 As String = DVList.Rows(DVList.CurrentCell.RowIndex).Cells("格式").Value.ToString
                Dim rSite As String = DVList.Rows(DVList.CurrentCell.RowIndex).Cells("link").Tag.ToString
                Dim rSize As String = DVList.Rows(DVList.CurrentCell.RowIndex).Cells("大小").Value.ToString
                Dim rCutNumber As String = "0"
                Dim rComment As String = ""
                Dim rAddUser As String = sysParams(1)
                ' Saves the book to the download table; the D_ID of the first returned row becomes
                ' the id column in the download grid.
                Dim rdbid As String = Database.DataDowith_TDOWNLOAD(rParam, rBookType, rBookName, rBookAuthor, rBookType1, rSite, rSize, rCutNumber, rComment, rAddUser, Now().ToString).Tables(0).Rows(0)("D_ID").ToString
                ' mRow comes from the count before the new row is added; stratDownFile, called once
                ' the row is in, moves from there to the new row.
                G_Main.PropertiesWindow.Download1.mRow = G_Main.PropertiesWindow.Download1.DVList.RowCount - 1
                G_Main.PropertiesWindow.Download1.DVList.Rows.Add(G_Main.PropertiesWindow.Download1.ImageListFlag.Images(0), DVList.Rows(DVList.CurrentCell.RowIndex).Cells("名称").Value.ToString, DVList.Rows(DVList.CurrentCell.RowIndex).Cells("格式").Value.ToString, rdbid, DVList.Rows(DVList.CurrentCell.RowIndex).Cells("link").Tag.ToString, "", "0")
                G_Main.PropertiesWindow.Download1.stratDownFile()
            End If

        Catch ex As Exception
            ShowStandardError(ex, "DVList_CellContentClick")
        End Try
    End Sub

End Class
