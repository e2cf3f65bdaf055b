Imports System.Xml
Public NotInheritable Class ResourceCenter
    Private Const RES_ASSEMBLY_PATH As String = "_Cfg"
    Private Const RES_NAME_SPACE As String = "TipMessage"
    Private Const DEFAULT_LANG As String = "GB"

    ''' <summary>
    ''' Loaded once and shared by every call; RefreshMessageXml replaces it, and the read methods
    ''' load it on first use.
    ''' </summary>
    Private Shared xd As XmlDocument    '定义静态变量，使资源在内存中只放一份
    Private Sub New() '禁止创建实例
    End Sub
    ''' <summary>
    ''' 重新取最新的信息提示文件
    ''' </summary>
    Public Shared Sub RefreshMessageXml(ByVal sysParams As String())
        ' sysParams(3) is the base folder: the file read is base\_Cfg\TipMessage.xml.
        Dim strFilePath As String = sysParams(3) + "\" + RES_ASSEMBLY_PATH + "\" + RES_NAME_SPACE + ".xml"
        If Not System.IO.File.Exists(strFilePath) Then
            Throw New Exception("The TipMessage file is not found!")
        End If
        xd = New XmlDocument
        ' With no resolver, external DTDs and entities referenced by the file are not fetched
        ' during Load.
        xd.XmlResolver = Nothing
        xd.Load(strFilePath)
    End Sub
    ''' <summary>
    ''' 读取对应的错误代码所表示的错误信息
    ''' </summary>
    ''' <param name="errorCode">错误代码</param>
    Public Shared Function ReadErrorMessage(ByVal sysParams As String(), ByVal errorCode As String) As String
        Dim strMsg As String = String.Empty

        'DW装载的时候，没有运行application事件，导致这里xd对象为空。加上下列代码，为构造xd对象。
        If xd Is Nothing Then RefreshMessageXml(sysParams)
        ' sysParams(4) picks the child element under TipMessage, and each message is an element
        ' named Msg_ followed by the code.
        Dim xn As XmlNode = xd.SelectSingleNode("/TipMessage/" + sysParams(4) + "/Msg_" + errorCode)
        If Not (xn Is Nothing) Then
            strMsg = xn.InnerText
        End If
        ' A missing node and an empty message both return the same fallback text.
        If (strMsg Is Nothing Or strMsg = "") Then
            Return "The TipMessage code is not fount!"
        Else
            Return strMsg
        End If

    End Function
    Public Shared Function ReadWebErrorMessage(ByVal sysParams As String()) As String
        If xd Is Nothing Then RefreshMessageXml(sysParams)

        Dim xnErrorcode As XmlNode
        Dim strErrorcode As String = String.Empty
        Dim strMsg As String = String.Empty
        Dim sbErrorMsg As New System.Text.StringBuilder
        Dim beginStr As String = "02.001."
        ' Reads codes 02.001.000001 upward and stops at the first missing one, so the numbering
        ' must have no gaps; at most 99 are read.
        For i As Integer = 1 To 99 Step 1
            strErrorcode = i.ToString("000000")
            strErrorcode = beginStr + strErrorcode
            xnErrorcode = xd.SelectSingleNode("/TipMessage/" + sysParams(4) + "/Msg_" + strErrorcode)
            If xnErrorcode Is Nothing Then
                Exit For
            End If
            strMsg = xnErrorcode.InnerText
            If (strMsg Is Nothing Or strMsg = "") Then
                strMsg = "The TipMessage code is not fount!"
            End If
            ' Emits one JavaScript declaration per code with dots turned into underscores, e.g.
            ' var _ERROR_02_001_000001 = "message";.
            sbErrorMsg.Append("var _ERROR_" + strErrorcode.Replace(".", "_") + " = """ + strMsg + """;")
        Next
        Return sbErrorMsg.ToString
    End Function
End Class
