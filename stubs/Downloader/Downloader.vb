' Stands in for the third-party Downloader.Core component (Downloader.Core.Downloader), which is not
' available. Only the members that AutoUpdate's frmMain and BestReader's frmUpdate, Download,
' MusciDownload and frmSwf use: it downloads FileURL to DownloadPath over HTTP on a background
' thread and posts its events to the thread that called TryDownload.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Threading

Namespace Global.Downloader.Core

    Public Class Downloader
        Inherits Component

        Public Event DownloadCompleted As EventHandler(Of DownloadCompleteEventArgs)
        Public Event DownloadError As EventHandler(Of DownloadErrorEventArgs)
        Public Event DownloadProgressChanged As EventHandler(Of DownloadProgressEventArgs)

        Public Property FileURL As String
        Public Property DownloadPath As String
        Public Property ProxyEnabled As Boolean
        Public Property ProxyURL As String
        Public Property LoginUsername As String
        Public Property LoginPassword As String

        Private _running As Boolean
        Private _abort As Boolean
        Private _progressPending As Boolean
        Private _context As SynchronizationContext

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return _running
            End Get
        End Property

        ''' <summary>Starts the download on a background thread and returns at once.</summary>
        Public Sub TryDownload()
            If _running Then Exit Sub
            _running = True
            _abort = False
            _context = SynchronizationContext.Current
            Dim worker As New Thread(AddressOf Work)
            worker.IsBackground = True
            worker.Start()
        End Sub

        ''' <summary>Asks the running download to stop; DownloadCompleted then reports it as aborted.</summary>
        Public Sub AbortDownload()
            _abort = True
        End Sub

        Private Sub Work()
            Dim ok As Boolean = False
            Try
                Dim request As HttpWebRequest = CType(WebRequest.Create(FileURL), HttpWebRequest)
                If ProxyEnabled Then
                    request.Proxy = New WebProxy(ProxyURL)
                    If Not String.IsNullOrEmpty(LoginUsername) Then request.Proxy.Credentials = New NetworkCredential(LoginUsername, LoginPassword)
                End If
                Using response As WebResponse = request.GetResponse(), input As Stream = response.GetResponseStream(), output As New FileStream(DownloadPath, FileMode.Create)
                    Dim total As Long = response.ContentLength
                    Dim read As Long = 0
                    Dim buffer(8191) As Byte
                    Dim count As Integer = input.Read(buffer, 0, buffer.Length)
                    Do While count > 0 AndAlso Not _abort
                        output.Write(buffer, 0, count)
                        read += count
                        ' At most one progress event waits on the caller's thread (a handler that calls DoEvents
                        ' would run the queued ones inside each other); reads made meanwhile go in the next one,
                        ' and the last read is always told.
                        If Not _progressPending OrElse read = total Then
                            _progressPending = True
                            Dim progress As New DownloadProgressEventArgs(read, total, "Downloading " & FileURL)
                            Raise(Sub()
                                      Try
                                          RaiseEvent DownloadProgressChanged(Me, progress)
                                      Finally
                                          _progressPending = False
                                      End Try
                                  End Sub)
                        End If
                        count = input.Read(buffer, 0, buffer.Length)
                    Loop
                    ok = Not _abort
                End Using
            Catch ex As Exception
                Raise(Sub() RaiseEvent DownloadError(Me, New DownloadErrorEventArgs(ex.Message, ex)))
            End Try
            Dim aborted As Boolean = _abort
            ' IsRunning turns False on the caller's thread, just before DownloadCompleted: a timer there
            ' that starts the next download on IsRunning False then runs after this one's handlers.
            Raise(Sub()
                      _running = False
                      RaiseEvent DownloadCompleted(Me, New DownloadCompleteEventArgs(ok, aborted))
                  End Sub)
        End Sub

        ' Posts the handlers to the caller's thread without waiting for them (its message loop may be
        ' gone, e.g. after Application.Exit), or runs them on this worker when the caller had no
        ' synchronization context. A handler that fails (e.g. its form is gone) ends nothing but itself.
        Private Sub Raise(ByVal handler As Action)
            Dim guarded As SendOrPostCallback = Sub(state)
                                                    Try
                                                        handler()
                                                    Catch
                                                    End Try
                                                End Sub
            Try
                If _context Is Nothing Then
                    guarded(Nothing)
                Else
                    _context.Post(guarded, Nothing)
                End If
            Catch
            End Try
        End Sub
    End Class

    Public Class DownloadCompleteEventArgs
        Inherits EventArgs
        Public ReadOnly IsSuccessfull As Boolean
        Public ReadOnly IsAborted As Boolean
        Public Sub New(ByVal isSuccessfull As Boolean, ByVal isAborted As Boolean)
            Me.IsSuccessfull = isSuccessfull
            Me.IsAborted = isAborted
        End Sub
    End Class

    Public Class DownloadErrorEventArgs
        Inherits EventArgs
        Public ReadOnly Message As String
        Public ReadOnly Exception As Exception
        Public Sub New(ByVal message As String, ByVal exception As Exception)
            Me.Message = message
            Me.Exception = exception
        End Sub
    End Class

    Public Class DownloadProgressEventArgs
        Inherits EventArgs
        Public ReadOnly BytesRead As Long
        Public ReadOnly TotalBytes As Long
        Public ReadOnly Message As String
        Public Sub New(ByVal bytesRead As Long, ByVal totalBytes As Long, ByVal message As String)
            Me.BytesRead = bytesRead
            Me.TotalBytes = totalBytes
            Me.Message = message
        End Sub
    End Class
End Namespace
