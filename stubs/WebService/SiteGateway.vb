' Part of the stand-in for DBBase's web service (see WebService.vb): the bridge by which
' Host/WebServiceHost.exe hands an HTTP request to ASP.NET (System.Web) in the site's own
' application domain. It lives in the site's bin folder because ASP.NET loads it from there.
Imports System.IO
Imports System.Threading
Imports System.Web
Imports System.Web.Hosting

''' <summary>
''' Runs each request in the site's ASP.NET domain through GatewayRequest. Unlike its base
''' SimpleWorkerRequest, which reports GET with no body, it passes on the caller's verb, body,
''' Content-Type and SOAPAction. It keeps the status, content type and output in memory and sets
''' Done at EndOfRequest, and Process waits for that before reading them.
''' </summary>
Public Class SiteGateway
    Inherits MarshalByRefObject

    ' Runs one request through ASP.NET; returns the response body, with its status and type.
    Public Function Process(ByVal verb As String, ByVal page As String, ByVal query As String, ByVal contentType As String,
                            ByVal soapAction As String, ByVal body() As Byte, ByRef status As Integer, ByRef responseType As String) As Byte()
        Dim wr As New GatewayRequest(page, query, verb, contentType, soapAction, body)
        HttpRuntime.ProcessRequest(wr)
        wr.Done.WaitOne()
        status = wr.Status
        responseType = wr.ResponseType
        Return wr.Output.ToArray()
    End Function

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

    Private Class GatewayRequest
        Inherits SimpleWorkerRequest

        Private ReadOnly mVerb, mContentType, mSoapAction As String
        Private ReadOnly mBody() As Byte
        Public ReadOnly Output As New MemoryStream
        Public ReadOnly Done As New ManualResetEvent(False)
        Public Status As Integer = 200
        Public ResponseType As String = "text/xml; charset=utf-8"

        Public Sub New(ByVal page As String, ByVal query As String, ByVal verb As String, ByVal contentType As String, ByVal soapAction As String, ByVal body() As Byte)
            MyBase.New(page, query, TextWriter.Null)
            mVerb = verb : mContentType = contentType : mSoapAction = soapAction : mBody = body
        End Sub

        Public Overrides Function GetHttpVerbName() As String
            Return mVerb
        End Function

        Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
            Select Case index
                Case HeaderContentType : Return mContentType
                Case HeaderContentLength : Return mBody.Length.ToString()
            End Select
            Return Nothing
        End Function

        Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
            If String.Equals(name, "SOAPAction", StringComparison.OrdinalIgnoreCase) Then Return mSoapAction
            Return Nothing
        End Function

        Public Overrides Function GetUnknownRequestHeaders() As String()()
            If mSoapAction Is Nothing Then Return New String()() {}
            Return New String()() {New String() {"SOAPAction", mSoapAction}}
        End Function

        Public Overrides Function GetPreloadedEntityBody() As Byte()
            Return mBody
        End Function

        Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
            Return True
        End Function

        Public Overrides Function GetTotalEntityBodyLength() As Integer
            Return mBody.Length
        End Function

        Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
            Status = statusCode
        End Sub

        Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
            If index = HeaderContentType Then ResponseType = value
        End Sub

        Public Overrides Sub SendResponseFromMemory(ByVal data() As Byte, ByVal length As Integer)
            Output.Write(data, 0, length)
        End Sub

        Public Overrides Sub EndOfRequest()
            Done.Set()
        End Sub
    End Class
End Class
