Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Test helper: runs stubs/WebStandIn (the web-site stand-in) under mono on a free local port,
''' serving a temp folder, and points this process's WebRequests at it. Use:
'''   Using sites As New WebSites()
'''       sites.Add("http://www.bookge.com/List.htm", html)            ' GB2312 text/html
'''       sites.Add("http://x.com/a.xml", xml, "utf-8", "text/xml")
'''       sites.AddBytes("http://x.com/p.jpg", bytes)
'''       ... code under test (WebRequest goes through the stand-in; a child program gets
'''       the environment variable http_proxy = sites.ProxyUrl) ...
'''   End Using  ' stops the stand-in, deletes the folder, restores the proxy
''' </summary>
Public NotInheritable Class WebSites
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "websites-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Port As Integer
    Private ReadOnly mProcess As Process
    Private ReadOnly mOldProxy As IWebProxy = WebRequest.DefaultWebProxy
    Private ReadOnly mLog As New StringBuilder()
    Private ReadOnly mStarted As New Threading.ManualResetEvent(False)

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start() : Port = CType(probe.LocalEndpoint, IPEndPoint).Port : probe.Stop()
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebStandIn.exe") & """ " & Port & " """ & Folder & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        mProcess = Process.Start(info)
        AddHandler mProcess.OutputDataReceived, AddressOf Logged
        mProcess.BeginOutputReadLine()
        mStarted.WaitOne(30000) ' its first line ("WebStandIn on ...") says it is listening
        WebRequest.DefaultWebProxy = New WebProxy(ProxyUrl)
    End Sub

    Private Sub Logged(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        If e.Data Is Nothing Then Return
        SyncLock mLog
            mLog.AppendLine(e.Data)
        End SyncLock
        mStarted.Set()
    End Sub

    ''' <summary>"http://127.0.0.1:PORT", the value for http_proxy.</summary>
    Public ReadOnly Property ProxyUrl As String
        Get
            Return "http://127.0.0.1:" & Port
        End Get
    End Property

    ''' <summary>Stores a page, encoded as its site sent it, with "contentType; charset=encoding".</summary>
    Public Sub Add(ByVal url As String, ByVal text As String, Optional ByVal encoding As String = "gb2312", Optional ByVal contentType As String = "text/html")
        AddBytes(url, System.Text.Encoding.GetEncoding(encoding).GetBytes(text), contentType & "; charset=" & encoding)
    End Sub

    ''' <summary>Stores a file as is; without contentType the stand-in sends one by extension.</summary>
    Public Sub AddBytes(ByVal url As String, ByVal data As Byte(), Optional ByVal contentType As String = Nothing)
        Dim file As String = Global.WebStandIn.WebStandIn.StoredPath(Folder, New Uri(url))
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllBytes(file, data)
        If contentType IsNot Nothing Then IO.File.WriteAllText(file & ".type", contentType)
    End Sub

    ''' <summary>The stand-in's output: one line per request, "200 GET http://..." or "404 ...".</summary>
    Public ReadOnly Property Log As String
        Get
            SyncLock mLog
                Return mLog.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = mOldProxy
        If Not mProcess.HasExited Then mProcess.Kill()
        mProcess.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub
End Class
