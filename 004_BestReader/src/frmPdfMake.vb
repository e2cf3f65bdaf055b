' Exports the rows of frmNC's DVList grid to an A4 PDF on a BackgroundWorker, one chapter per row.
' The caller sets frmNC and FileName before the worker runs. Load attaches the worker's handlers,
' and Timer1's first tick starts the worker, whose DoWork calls makePDF on the background thread.
' makePDF picks a font that can show Chinese, writes each row as a bold heading followed by its
' content or a link, and stops early once cancellation is requested. RunWorkerCompleted reports
' the result on the UI thread and closes the form only on success.
Imports System.ComponentModel
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Public Class frmPdfMake
    Private m_AsyncWorkerSearch As New Global.System.ComponentModel.BackgroundWorker '后台线程
    Private _frmNC As frmNovelConetnt
    Public Property frmNC() As frmNovelConetnt
        Get
            Return _frmNC
        End Get
        Set(ByVal value As frmNovelConetnt)
            _frmNC = value
        End Set
    End Property
    Private _FileName As String
    Public Property FileName() As String
        Get
            Return _FileName
        End Get
        Set(ByVal value As String)
            _FileName = value
        End Set
    End Property
    
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' CancelAsync only sets CancellationPending, which makePDF checks once per row, so the
        ' form can close while the current row is still being written.
        If Me.m_AsyncWorkerSearch.IsBusy Then Me.m_AsyncWorkerSearch.CancelAsync()
        Me.Close()
    End Sub

#Region "后台线程搜索"
    ''' <summary>
    ''' 初始化线程
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True '通知完成进度
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True '线程可取消

        ' 线程事件执行完成事件以及线程启动需要处理的事件
        AddHandler Me.m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf Me.bwAsyncSearch_RunWorkerCompleted
        ' These handlers must be attached before startRunBGSearch runs, or RunWorkerAsync would
        ' start a worker with no DoWork work to do.
        AddHandler Me.m_AsyncWorkerSearch.DoWork, AddressOf Me.bwAsyncSearch_DoWork
    End Sub

    ''' <summary>
    ''' 线程执行
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
        e.Result = makePDF(_FileName)
        ' Cancellation is recorded only after makePDF returns, so a cancelled build still closes
        ' the document and leaves a partial file, and the completed handler then shows no message.
        e.Cancel = worker.CancellationPending
    End Sub
    ''' <summary>
    ''' 启动后台线程
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub startRunBGSearch()
        Try
            ' RunWorkerAsync throws if the worker is busy, so a second start request cancels the
            ' running build instead of starting another.
            If Me.m_AsyncWorkerSearch.IsBusy Then
                Me.m_AsyncWorkerSearch.CancelAsync()
                Return
            End If
            '线程开始执行
            Me.m_AsyncWorkerSearch.RunWorkerAsync()
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub
    ''' <summary>
    ''' 线程完成事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        Try

            ' The form closes by itself only on success. On error it stays open for Button1
            ' (取消), which cancels a running build and closes the form.
            If Not (e.Error Is Nothing) Then
                Windows.Forms.MessageBox.Show(e.Error.Message)
            ElseIf e.Cancelled Then
                '进程取消
            Else
                MsgBox(_FileName & " 文件生成完成！", MsgBoxStyle.Information, "系统提示")
                Me.Close()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_RunWorkerCompleted")
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Returns True on success. Failures are written to standard error and rethrown, and the document
    ''' is closed either way.
    ''' </summary>
    Private Function makePDF(ByVal strFile As String) As Boolean
        Dim document As New Document(PageSize.A4, 50, 50, 50, 50)
        document.AddAuthor("QQ10000")
        document.AddCreationDate()
        Dim writer As PdfWriter
        Try
            ' FileMode.Create overwrites any existing file at strFile.
            writer = PdfWriter.GetInstance(document, New FileStream(strFile, FileMode.Create))
            document.Open()
            
            ' Takes the drive letter of the system directory, so "C:\Windows\System32" gives
            ' "C:\Windows\Fonts\SIMSUN.TTC,1". The ",1" picks the second font in the collection
            ' and is stripped before the existence check.
            Dim strFont As String = Strings.Left(System.Environment.SystemDirectory, 1) & ":\Windows\Fonts\SIMSUN.TTC,1"
            ' Where that file is missing (Mono), the first font fontconfig lists for Chinese and English
            ' (so with Latin letters and digits) is used, or else the built-in Helvetica, which has no
            ' Chinese glyphs.
            If Not File.Exists(strFont.Replace(",1", "")) Then strFont = getChineseFont()
            ' The built-in Helvetica only accepts WINANSI encoding, while a TrueType file needs
            ' IDENTITY_H so that Unicode text maps to glyphs.
            Dim bfont As BaseFont = BaseFont.CreateFont(strFont, If(strFont = BaseFont.HELVETICA, BaseFont.WINANSI, BaseFont.IDENTITY_H), BaseFont.NOT_EMBEDDED)
            Dim font As New Font(bfont, 12)


            Dim i As Integer
            For i = 0 To _frmNC.DVList.RowCount - 1
                If Me.m_AsyncWorkerSearch.CancellationPending Then Exit For
                ' Style 1 is bold for the heading, and style 0 below is normal for the body.
                font = New Font(bfont, 12, 1)
                Dim para As New Paragraph(_frmNC.DVList.Rows(i).Cells("标题").Value.ToString, font)
                Dim ch As Chapter = New Chapter(para, 2)
                ' NumberDepth 0 hides the chapter number, so the same number 2 on every chapter
                ' never shows.
                ch.NumberDepth = 0

                font = New Font(bfont, 12, 0)
                ' Rows whose content contains this marker get a notice paragraph and a blue
                ' underlined (style 4) link in place of their text.
                If _frmNC.DVList.Rows(i).Cells("content").Value.ToString.IndexOf("images:▓") > -1 Then
                    Dim subPara1 As New Paragraph(vbCrLf & "该章节为图片，请点击下面的链接阅读（阅读时不用担心不小心点到广告，在线阅读），如果你不喜欢看图片请重新搜索小说下载别的文字版本：" & vbCrLf, font)
                    ch.Add(subPara1)
                    Dim link1 As New Anchor("website", FontFactory.GetFont("Helvetica", 12, 4, New iTextSharp.text.BaseColor(0, 0, 255)))
                    link1.Reference = _frmNC.DVList.Rows(i).Cells(7).Value.ToString
                    link1.Name = "点击浏览 " & _frmNC.DVList.Rows(i).Cells("标题").Value.ToString
                    ch.Add(link1)
                Else
                    ' The leading vbCrLf separates the body from the heading.
                    Dim subPara As New Paragraph(vbCrLf & _frmNC.DVList.Rows(i).Cells("content").Value.ToString, font)
                    ch.Add(subPara)
                End If
                document.Add(ch)
            Next
        Catch ex As Exception
            System.Console.Error.WriteLine(ex.StackTrace)
            Try
                ' A failure while closing is swallowed so that Throw rethrows the original
                ' exception.
                document.Close()
            Catch
            End Try
            Throw
        End Try
        document.Close()


        Return True
    End Function

    Private Function getChineseFont() As String
        Try
            ' Asks fc-list for the file paths of fonts that cover both Chinese and English, one
            ' per line. If fc-list cannot be started, the Catch falls through to Helvetica.
            Dim p As Process = Process.Start(New ProcessStartInfo("fc-list", ":lang=zh:lang=en file") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim strFile As String = p.StandardOutput.ReadLine()
            p.WaitForExit()
            If strFile IsNot Nothing Then
                ' A line such as "/usr/share/fonts/a.ttc: " becomes "/usr/share/fonts/a.ttc", then
                ' ",0" is added because a TTC path needs a font index.
                strFile = strFile.TrimEnd(":"c, " "c)
                Return If(strFile.ToLower.EndsWith(".ttc"), strFile & ",0", strFile)
            End If
        Catch
        End Try
        ' Also reached when fc-list prints nothing.
        Return BaseFont.HELVETICA
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turning the timer off first makes this tick start the worker only once.
        Timer1.Enabled = False
        startRunBGSearch()

    End Sub

    Private Sub frmPdfMake_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iniBackGroundSearch()
    End Sub
End Class
