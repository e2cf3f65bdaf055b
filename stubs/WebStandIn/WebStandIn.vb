' Stand-in for the public web sites BestReader reads (novel, search, music, forum and picture
' sites), which cannot be reached here. It is an HTTP proxy on 127.0.0.1 that answers for any
' host from stored files; it serves, it does not make up pages. Programs reach it through
' http_proxy=http://127.0.0.1:PORT.
'   Start:  mono WebStandIn.exe PORT FOLDER
'   A request for http://host/path?query is served from FOLDER/host/path?query, where the path
'   and query are taken as sent (percent escapes kept), a path ending in "/" gets "index.html",
'   and in the name each of \ : * ? " < > | becomes "_" (so "s.asp?k=1" is stored as "s.asp_k=1").
'   A file "<stored file>.type" beside it holds the Content-Type to send, e.g.
'   "text/html; charset=gb2312"; without one the type follows the extension. Missing: 404.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Module WebStandIn
    Private mFolder As String

    Sub Main(ByVal args As String())
        mFolder = Path.GetFullPath(args(1))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("WebStandIn on 127.0.0.1:" & args(0) & " serving " & mFolder)
        Do
            ThreadPool.QueueUserWorkItem(AddressOf Serve, listener.AcceptTcpClient())
        Loop
    End Sub

    ''' <summary>The stored file for a URL under a folder (the rule in the header).</summary>
    Public Function StoredPath(ByVal folder As String, ByVal url As Uri) As String
        Dim name As String = url.PathAndQuery.TrimStart("/"c)
        If name = "" OrElse name.EndsWith("/") Then name &= "index.html"
        For Each c As Char In "\:*?""<>|"
            name = name.Replace(c, "_"c)
        Next
        Return Path.Combine(Path.Combine(folder, url.Host), name.Replace("/"c, Path.DirectorySeparatorChar))
    End Function

    Private Sub Serve(ByVal state As Object)
        Using client As TcpClient = CType(state, TcpClient)
            Try
                Dim stream As NetworkStream = client.GetStream()
                Dim lines As String() = ReadHead(stream).Split(New String() {vbCrLf}, StringSplitOptions.None)
                Dim request As String() = lines(0).Split(" "c)
                Dim host As String = "", length As Integer = 0
                For Each line As String In lines
                    Dim colon As Integer = line.IndexOf(":"c)
                    If colon < 0 Then Continue For
                    Dim value As String = line.Substring(colon + 1).Trim()
                    Select Case line.Substring(0, colon).Trim().ToLowerInvariant()
                        Case "host" : host = value
                        Case "content-length" : length = CInt(value)
                        Case "expect" : Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf, Nothing)
                    End Select
                Next
                ' A request body (POST) is read and dropped, so the client is not cut off.
                Dim body(length - 1) As Byte, got As Integer = 0
                While got < length
                    Dim n As Integer = stream.Read(body, got, length - got)
                    If n <= 0 Then Exit While
                    got += n
                End While
                Dim target As String = request(1)
                If Not target.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Then target = "http://" & host & target
                Dim url As New Uri(target)
                Dim file As String = StoredPath(mFolder, url)
                If request(0) <> "CONNECT" AndAlso IO.File.Exists(file) Then
                    Dim type As String = If(IO.File.Exists(file & ".type"), IO.File.ReadAllText(file & ".type").Trim(), ContentTypeFor(url.AbsolutePath))
                    Dim data As Byte() = IO.File.ReadAllBytes(file)
                    Console.WriteLine("200 " & request(0) & " " & target)
                    Send(stream, "HTTP/1.1 200 OK" & vbCrLf & "Content-Type: " & type & vbCrLf & "Content-Length: " & data.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf, If(request(0) = "HEAD", Nothing, data))
                Else
                    Console.WriteLine("404 " & request(0) & " " & target)
                    Send(stream, "HTTP/1.1 404 Not Found" & vbCrLf & "Content-Type: text/plain" & vbCrLf & "Content-Length: 9" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf, Encoding.ASCII.GetBytes("Not Found"))
                End If
            Catch ex As Exception
                Console.WriteLine("error " & ex.Message)
            End Try
        End Using
    End Sub

    ''' <summary>Reads the request line and headers, up to the blank line.</summary>
    Private Function ReadHead(ByVal stream As Stream) As String
        Dim head As New MemoryStream()
        Dim b As Integer = stream.ReadByte()
        While b >= 0
            head.WriteByte(CByte(b))
            If head.Length >= 4 AndAlso Encoding.ASCII.GetString(head.GetBuffer(), CInt(head.Length) - 4, 4) = vbCrLf & vbCrLf Then Exit While
            b = stream.ReadByte()
        End While
        Return Encoding.UTF8.GetString(head.ToArray())
    End Function

    Private Sub Send(ByVal stream As Stream, ByVal head As String, ByVal data As Byte())
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(head)
        stream.Write(bytes, 0, bytes.Length)
        If data IsNot Nothing Then stream.Write(data, 0, data.Length)
        stream.Flush()
    End Sub

    Private Function ContentTypeFor(ByVal urlPath As String) As String
        Select Case Path.GetExtension(urlPath).ToLowerInvariant()
            Case ".jpg", ".jpeg" : Return "image/jpeg"
            Case ".gif" : Return "image/gif"
            Case ".png" : Return "image/png"
            Case ".xml" : Return "text/xml"
            Case ".txt", ".lrc" : Return "text/plain"
            Case ".mp3" : Return "audio/mpeg"
            Case ".zip", ".rar", ".exe", ".wma", ".swf" : Return "application/octet-stream"
            Case Else : Return "text/html"
        End Select
    End Function
End Module
