' Part of the stand-in for DBBase's web service (see ../WebService.vb). It serves the site
' folder (WebService.asmx, web.config, bin/) on 127.0.0.1 through Mono's ASP.NET (System.Web),
' as xsp4 would; Debian's xsp4 4.2 stops at start under Mono 6.8 (it needs the TLS classes that
' Mono.Security no longer has).
'   Start:  mono WebServiceHost.exe PORT SITEFOLDER      (prints "listening" when ready)
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Web.Hosting
Imports WebServiceStandIn

Module Host
    Private mGateway As SiteGateway

    Sub Main(ByVal args As String())
        mGateway = CType(ApplicationHost.CreateApplicationHost(GetType(SiteGateway), "/", Path.GetFullPath(args(1))), SiteGateway)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("listening")
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            ThreadPool.QueueUserWorkItem(Sub() Serve(ctx))
        Loop
    End Sub

    Private Sub Serve(ByVal ctx As HttpListenerContext)
        Try
            Dim body As New MemoryStream
            ctx.Request.InputStream.CopyTo(body)
            Dim status As Integer, responseType As String = Nothing
            Dim page As String = ctx.Request.Url.AbsolutePath.TrimStart("/"c)
            Dim query As String = ctx.Request.Url.Query.TrimStart("?"c)
            Dim data() As Byte = mGateway.Process(ctx.Request.HttpMethod, page, query, ctx.Request.ContentType,
                                                  ctx.Request.Headers("SOAPAction"), body.ToArray(), status, responseType)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = responseType
            ctx.Response.ContentLength64 = data.Length
            ctx.Response.OutputStream.Write(data, 0, data.Length)
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
            ctx.Response.StatusCode = 500
        Finally
            ctx.Response.Close()
        End Try
    End Sub
End Module
