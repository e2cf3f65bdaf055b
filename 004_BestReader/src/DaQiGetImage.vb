' Downloads a sequence of numbered HTML pages on a background worker and collects image lists from
' them into the attached frmSwf. DoWork fetches the current page. The completion handler passes
' the HTML to VIPSearch.BookGet to extract images. When a page yields images, it appends them,
' enables Timer1, advances the page and starts the next fetch. The first page without images calls
' iniSwf instead. mfrmSwf and mPageID must be set before startRunBGSearch is called.
Imports VIPSearch
Imports System.ComponentModel
Public Class DaQiGetImage

#Region "变量"
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker()
    Private mSearchUrl As String = "http://ent.daqi.com/editor/huandeng/ent_huandeng/"
    Public mPageID As String = ""
    ''' <summary>
    ''' The page number starts at 1 and advances only after a page yields images, so pages are
    ''' requested in order 1, 2, 3 and so on.
    ''' </summary>
    Private mIPage As Integer = 1
    Private mIRows As Integer = 1
    Public mfrmSwf As frmSwf = Nothing
#End Region

#Region "方法"

    Public Sub New()
        iniBackGroundSearch()
    End Sub


    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf Me.bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf Me.bwAsyncSearch_DoWork
    End Sub


    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
            ' For example, with mIPage = 2 the address ends in mPageID & "/2.html".
            e.Result = GetSourceHtml(mSearchUrl & mPageID & "/" & mIPage.ToString & ".html")
            If worker IsNot Nothing AndAlso worker.CancellationPending Then
                e.Cancel = True
            End If

        Catch ex As Exception
            ShowStandardError(ex, "bwAsyncSearch_DoWork BaiduBook")
            ' An empty result makes the completion handler skip all work, which ends the chain
            ' without calling iniSwf.
            e.Result = ""
        End Try
    End Sub

    Public Sub startRunBGSearch()
        Try

            ' A call while a fetch is running only requests cancellation; it does not queue
            ' another fetch.
            If m_AsyncWorkerSearch.IsBusy Then
                m_AsyncWorkerSearch.CancelAsync()
            Else

                m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
            ShowStandardError(ex, "startRunBGSearch")
        End Try

    End Sub

    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try

            If Not (e.Error Is Nothing) Then
                MessageBox.Show(e.Error.Message)

            ElseIf e.Cancelled Then

            Else
                Dim strImageList As String = ""

                If Not e.Result.ToString = "" Then
                    Dim mModelShortBook As New VIPSearch.BookGet

                    strImageList = mModelShortBook.getDaiQiImagesValue(e.Result.ToString)
                    If strImageList <> "" Then

                        ' Each page's list is followed by "|", which separates it from the next
                        ' page's list.
                        mfrmSwf.mImage = mfrmSwf.mImage & strImageList & "|"
                        mfrmSwf.Timer1.Enabled = True
                        mIPage = mIPage + 1
                        startRunBGSearch()
                        Application.DoEvents()
                    Else
                        mfrmSwf.iniSwf()
                    End If
                End If
            End If
        Catch ex1 As Exception
            ShowStandardError(ex1, "bwAsync1_RunWorkerCompleted BaiduBook")
        End Try
    End Sub

#End Region

End Class
