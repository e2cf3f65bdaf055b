Module modFunction
    ''' <summary>
    ''' Writes the error to log\error.txt through DBBase's ApplicationLog; where names the caller.
    ''' </summary>
    Public Sub ShowStandardError(ByVal ex As Exception, ByVal where As String)
        DBBase.ApplicationLog.WriteToFile(sysParams, ex, where)
    End Sub
    ''' <summary>
    ''' URL-encodes text as GB2312 bytes, the way the search sites read their query strings.
    ''' </summary>
    Public Function getURLEncode(ByVal strText As String) As String
        Return System.Web.HttpUtility.UrlEncode(strText, System.Text.Encoding.GetEncoding("GB2312"))
    End Function
    ''' <summary>
    ''' The encrypted values in the status-bar Tags are the maker's own secrets: nothing is decoded
    ''' here, so the remote queries built from them fail and the program stays signed out.
    ''' </summary>
    Public Function DecryptContent(ByVal strContent As String, ByVal strKey As String) As String
        Return ""
    End Function
End Module
