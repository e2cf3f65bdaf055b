' Fetches a song's download links and then its lyrics in two background requests run one after the
' other, leaving the results in public fields for the caller. Loading the form points mSearchUrl
' at mDownLink and starts the worker. DoWork fetches the text with GetSourceHtml, and the
' completion handler parses it on the UI thread. mType selects the stage: the empty stage parses
' links, switches to "lrc", retargets mSearchUrl to mLrcLink and restarts the same worker. The
' "lrc" stage stores the lyrics, sets booOK and closes.
Imports System.ComponentModel
Imports System.Xml

Public Class frmMusicGet

    Inherits System.Windows.Forms.Form
    Private m_AsyncWorkerSearch As BackgroundWorker = New BackgroundWorker()
    Public mSearchUrl As String = ""
    Public mDownLink As String = ""
    Public mLrcLink As String = ""
    ''' <summary>
    ''' Gets each urls and urlsource text, each followed by "▓"; this code only appends to it and
    ''' never clears it.
    ''' </summary>
    Public mDownLinkResult As String = ""
    Public mLrcLinkResult As String = ""
    ''' <summary>
    ''' Stage selector read by the completion handler: "" for download links, "lrc" for lyrics.
    ''' </summary>
    Private mType As String = ""
    Private mIPage As Integer = 1
    Private mIRows As Integer = 1
    ''' <summary>
    ''' Set True only when the lyrics stage finishes; cancelling or any caught failure leaves it
    ''' False.
    ''' </summary>
    Public booOK As Boolean = False

    Private Sub iniBackGroundSearch()
        ''将worker设置为可以报告进度
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        ''设置worker可以取消
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        ''添加异步操作完成时执行的函数
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf Me.bwAsyncSearch_RunWorkerCompleted
        ''添加做异步操作时执行的函数
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf Me.bwAsyncSearch_DoWork
    End Sub
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim myWorker As BackgroundWorker = TryCast(sender, BackgroundWorker)
            e.Result = GetSourceHtml(mSearchUrl)
            ' Cancellation is checked only after the fetch returns, so a cancel request cannot
            ' interrupt GetSourceHtml.
            If myWorker.CancellationPending Then e.Cancel = True
        Catch ex As Exception
            ' The exception is only shown, so e.Result stays Nothing and e.Result.ToString in the
            ' completion handler then throws, ending in "下载失败!".
            ShowStandardError(ex, "bwAsyncSearch_DoWork frmmain")
        End Try
    End Sub

    Public Sub startRunBGSearch()
        Try
            If (Not m_AsyncWorkerSearch.IsBusy) Then
                m_AsyncWorkerSearch.RunWorkerAsync()
            Else
                ' A call while a fetch is running requests cancellation instead of starting
                ' another request.
                m_AsyncWorkerSearch.CancelAsync()
            End If

        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try
    End Sub
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)

        Try
            ''如果有异常抛出，必须在下面的代码区捕获
            If Not (e.Error Is Nothing) Then
                MessageBox.Show(e.Error.Message)
                Return
            End If
            ' A cancelled run does nothing, leaving the form open with booOK False.
            If e.Cancelled Then
                '' Next, handle the case where the user cancelled 
                '     ' the operation.
                '     ' Note that due to a race condition in 
                '     ' the DoWork event handler, the Cancelled
                '     ' flag may not have been set, even though
                '     ' CancelAsync was called.
            Else
                '     ' Finally, handle the case where the operation 
                '     ' succeeded.
                Dim strData As String = e.Result.ToString
                Select Case mType
                    Case ""
                        ' A response without a downloadList element skips parsing but still moves
                        ' on to the lyrics stage.
                        If strData.IndexOf("<downloadList>") > -1 Then
                            Dim doc As XmlDocument = New XmlDocument
                            ' With no resolver, LoadXml does not fetch external DTDs or entities
                            ' named in the response.
                            doc.XmlResolver = Nothing
                            doc.LoadXml(strData)
                            Dim xnl As XmlNodeList = doc.GetElementsByTagName("downloadList")
                            strData = ""
                            For Each xnf As XmlNode In xnl
                                For Each xns As XmlNode In xnf.ChildNodes
                                    If xns.Name = "urls" Then
                                        mDownLinkResult = mDownLinkResult & xns.InnerText & "▓"
                                    ElseIf xns.Name = "urlsource" Then
                                        mDownLinkResult = mDownLinkResult & xns.InnerText & "▓"
                                    End If
                                Next
                            Next
                            ' Example: urls text "a" CR LF "b" and urlsource "c" give "a▓▓b▓c▓"
                            ' after both replacements; empty entries are kept.
                            mDownLinkResult = mDownLinkResult.Replace(Chr(10), "▓"c)
                            mDownLinkResult = mDownLinkResult.Replace(Chr(13), "▓"c)
                        End If
                        Me.Label1.Text = "下载地址已成功获取,正在下载歌词..."
                        mType = "lrc"
                        mSearchUrl = mLrcLink
                        ' By the time this handler runs, the worker no longer reports busy, so
                        ' this call starts the lyrics fetch instead of cancelling.
                        startRunBGSearch()
                    Case "lrc"
                        If strData <> "" Then
                            ''解析歌词
                            Dim doc As XmlDocument = New XmlDocument
                            doc.XmlResolver = Nothing
                            doc.LoadXml(strData)
                            ' If several item elements hold geci, the last one wins because each
                            ' overwrites mLrcLinkResult.
                            Dim xnl As XmlNodeList = doc.GetElementsByTagName("item")

                            For Each xnf As XmlNode In xnl
                                For Each xns As XmlNode In xnf.ChildNodes
                                    If xns.Name = "geci" Then
                                        mLrcLinkResult = xns.InnerText
                                    End If
                                Next
                            Next
                        End If
                        booOK = True
                        Me.Close()
                End Select
            End If
        Catch ex As Exception
            Me.Label1.Text = "下载失败!"
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Handlers must be attached before the first start; calling iniBackGroundSearch again would
    ''' attach them twice.
    ''' </summary>
    Private Sub BookSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iniBackGroundSearch()
        mSearchUrl = mDownLink
        startRunBGSearch()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Closes without waiting for the fetch; booOK stays False so the caller can ignore any
        ' partial results.
        m_AsyncWorkerSearch.CancelAsync()
        Me.Close()
    End Sub
End Class
