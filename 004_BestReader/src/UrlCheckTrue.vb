''' <summary>
''' 起个程序里判断地址是否存在的后台进程
''' </summary>
''' <remarks></remarks>
Public Class UrlCheckTrue
    Private m_AsyncWorkerSearch As New System.ComponentModel.BackgroundWorker
    Public mUrl As String = ""
    ''' <summary>
    ''' Set to "1" or "0" when a check completes normally. It keeps its previous value, initially
    ''' empty, after an error or a cancellation.
    ''' </summary>
    Public mOK As String = ""
    Sub New()
        ' Handlers are wired at construction, so a caller only sets mUrl and calls
        ' startRunBGSearch.
        iniBackGroundSearch()
    End Sub
    Private Sub iniBackGroundSearch()
        m_AsyncWorkerSearch.WorkerReportsProgress = True
        m_AsyncWorkerSearch.WorkerSupportsCancellation = True
        AddHandler m_AsyncWorkerSearch.RunWorkerCompleted, AddressOf bwAsyncSearch_RunWorkerCompleted
        AddHandler m_AsyncWorkerSearch.DoWork, AddressOf bwAsyncSearch_DoWork
    End Sub
    Private Sub bwAsyncSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim workerSearch As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
            ' Exceptions are swallowed here, leaving Result as Nothing; e.Result.ToString then
            ' fails inside the completion's Try, and mOK is left unchanged.
            e.Result = CheckUri(mUrl)
        Catch ex As Exception
        End Try
    End Sub
    Sub startRunBGSearch()
        Try
            ' While busy, this only requests cancellation. DoWork never reads CancellationPending,
            ' so the running check still completes and reports its result.
            If (m_AsyncWorkerSearch.IsBusy = True) Then
                m_AsyncWorkerSearch.CancelAsync()
            Else
                m_AsyncWorkerSearch.RunWorkerAsync()
            End If
        Catch ex As Exception
        End Try
    End Sub
   
    Private Sub bwAsyncSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If e.Error IsNot Nothing Then
                Exit Sub
            ElseIf e.Cancelled Then
            Else
                Dim result As String = e.Result.ToString
                ' The comparison is case-insensitive, so "True" or "TRUE" also yields "1"; any
                ' other text yields "0".
                If result.ToLower = "true" Then
                    mOK = "1"
                Else
                    mOK = "0"
                End If

            End If
        Catch ex As Exception
        End Try


    End Sub

End Class
