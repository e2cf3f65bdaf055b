Imports System.Net
Module modWeb
    ''' <summary>
    ''' Fetches a page and returns its text decoded in the charset its site sent (Content-Type), else
    ''' with the given encoding; errors go to the caller. (Callers pass Encoding.Default, the system's
    ''' ANSI code page: GBK on a Chinese Windows, but UTF-8 under Mono.)
    ''' </summary>
    Public Function GetPage(ByVal url As String, ByVal enc As System.Text.Encoding) As String
        Using client As New WebClient
            Dim data As Byte() = client.DownloadData(url)
            Dim charset As String = System.Text.RegularExpressions.Regex.Match(client.ResponseHeaders("Content-Type") & "", "charset=([\w-]+)").Groups(1).Value
            If charset <> "" Then enc = System.Text.Encoding.GetEncoding(charset)
            Return enc.GetString(data)
        End Using
    End Function
    ''' <summary>
    ''' Chinese sites' pages in GB2312/GBK.
    ''' </summary>
    Public Function GetSourceHtml(ByVal url As String) As String
        Return GetPage(url, System.Text.Encoding.GetEncoding("GB2312"))
    End Function
    Public Function GetSourceUtf8(ByVal url As String) As String
        Return GetPage(url, System.Text.Encoding.UTF8)
    End Function
    Public Function GetHtml(ByVal url As String) As String
        Return GetPage(url, System.Text.Encoding.Default)
    End Function
End Module
