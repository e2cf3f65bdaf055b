' Converts HTML fragments to plain text, tests whether a URI answers a request, and cuts out the
' text between two markers. The functions share no state and can be called in any order.
' getNoHtmlText keeps line structure by turning br and p tags into line breaks. StripHTML runs an
' ordered table of regex substitutions and then removes every angle bracket and CRLF pair, so its
' result is one line.
Imports Microsoft.VisualBasic
Imports System.Text.RegularExpressions

Public Module modFunction
    Public Function getNoHtmlText(ByVal strContent As String) As String
        Dim retString As String = ""
        Dim mtchs As MatchCollection
        Try
            ' A Nothing input makes Trim throw, which is caught below, so the function returns "".
            ' Whitespace-only input also returns "".
            If Not strContent.Trim() = "" Then
                strContent = strContent.ToLower()
                ' CR and LF each become a br tag, and the loop turns that into CRLF, so "a\r\nb"
                ' ends as "a", two CRLFs, then "b".
                strContent = strContent.Replace(vbCr, "<br>")
                strContent = strContent.Replace(vbLf, "<br>")
                strContent = strContent.Replace("&nbsp;", " ")
                strContent = strContent.Replace("&#8226;", "")
                strContent = strContent.Replace("&amp;", "")
                strContent = strContent.Replace("&quot;", " ")
                strContent = strContent.Replace("&#215;", "")
                strContent = strContent.Replace("&#39;", "")
                strContent = strContent.Replace("&lt;", "")
                strContent = strContent.Replace("&gt;", "")
                strContent = strContent.Replace("&nbsp", " ")
                strContent = strContent.Replace("nbsp", " ")
                retString = strContent
                Dim Strpattern As String = "<.*?>"
                ' The lazy ".*?" stops each match at the first ">", so "<b>x</b>" gives two
                ' matches, not one.
                mtchs = New Regex(Strpattern, RegexOptions.IgnoreCase).Matches(strContent)
                Dim i As Integer = 0
                Dim maxNum As Integer
                maxNum = mtchs.Count - 1
                For i = 0 To maxNum
                    Dim strItem As String = mtchs(i).Value
                    ' This accepts "<br>", "</br>" and "< br/>". The \b keeps tags such as "<bra>"
                    ' out.
                    If Regex.IsMatch(strItem, "^<\s*/?\s*br\b") Then
                        ' Replace changes every copy of the tag at once, so later duplicate
                        ' matches find nothing left to replace.
                        retString = retString.Replace(strItem, vbCrLf)
                    ElseIf strItem = "<p>" Then
                        retString = retString.Replace(strItem, vbCrLf & vbCrLf)
                    Else
                        retString = retString.Replace(strItem, "")
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("getNoHtmlText" & ex.Message)
        End Try
        Return retString
    End Function

    Public Function StripHTML(ByVal strHtml As String) As String
        Dim aryReg As String() = { _
            "<script[^>]*?>.*?</script>", _
            "<(\/\s*)?!?((\w+:)?\w+)(\w+(\s*=?\s*(([""])(\\[""tbnr]|[^\7])*?\7|\w+)|.{0})|\s)*?(\/\s*)?>", _
            "([\r\n])[\s]+", _
            "&(quot|#34);", _
            "&(amp|#38);", _
            "&(lt|#60);", _
            "&(gt|#62);", _
            "&(nbsp|#160);", _
            "&(iexcl|#161);", _
            "&(cent|#162);", _
            "&(pound|#163);", _
            "&(copy|#169);", _
            "&#(\d+);", _
            "-->", _
            "<!--.*\n" _
            }
        ' aryRep(i) replaces matches of aryReg(i), so both arrays must keep the same length and
        ' order.
        Dim aryRep As String() = { _
            "", _
            "", _
            "", _
            """", _
            "&", _
            "<", _
            ">", _
            " ", _
            "¡", _
            "¢", _
            "£", _
            "©", _
            "", _
            vbCrLf, _
            "" _
        }
        Dim newReg As String = aryReg(0)
        Dim strOutput As String
        strOutput = strHtml
        Dim i As Integer = 0
        ' Order matters: script blocks go before the general tag pattern, and "&amp;" is
        ' decoded before "&lt;", so "&amp;lt;" ends as "<".
        For i = 0 To aryReg.Length - 1
            Dim regex As Regex = New Regex(aryReg(i), RegexOptions.IgnoreCase)
            strOutput = regex.Replace(strOutput, aryRep(i))
        Next

        ' This runs after entity decoding, so "&lt;b&gt;" ends as "b".
        strOutput = strOutput.Replace("<", "")
        strOutput = strOutput.Replace(">", "")
        strOutput = strOutput.Replace(vbCrLf, "")
        Return strOutput
    End Function

    Public Function CheckUri(ByVal strUri As String) As Boolean
        Try
            Dim req As Net.WebRequest = Net.WebRequest.Create(strUri)
            ' Any response counts as reachable. Malformed URIs, failed lookups and error statuses
            ' throw, and return False.
            Using resp As Net.WebResponse = req.GetResponse()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function getMidString(ByVal strContent As String, ByVal strStart As String, ByVal strEnd As String) As String
        Dim retStr As String = ""
        Try
            Dim startPos As Integer = strContent.IndexOf(strStart)
            Dim endPos As Integer = -1
            If startPos >= 0 Then endPos = strContent.IndexOf(strEnd, startPos + strStart.Length)
            ' Mid is 1-based, hence the +1. For "a[xy]b" with "[" and "]", startPos is 1 and
            ' endPos is 4, so Mid(…, 3, 2) gives "xy".
            If endPos >= 0 Then retStr = Mid(strContent, startPos + strStart.Length + 1, (endPos - startPos - strStart.Length))
        Catch ex As Exception
        End Try
        ' The result is "" when either marker is missing or the input is Nothing.
        Return retStr
    End Function
End Module
