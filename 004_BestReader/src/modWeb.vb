Imports System.Net
Module modWeb
    ''' <summary>
    ''' Fetches a page and returns its text decoded with the given encoding; errors go to the caller.
    ''' </summary>
    Public Function GetPage(ByVal url As String, ByVal enc As System.Text.Encoding) As String
        Using client As New WebClient
            client.Encoding = enc
            Return client.DownloadString(url)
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
