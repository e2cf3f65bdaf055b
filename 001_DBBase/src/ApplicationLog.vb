Imports System
Imports System.Collections.Specialized
Imports System.Text
Imports System.IO

''' <summary>
''' Static-only helper that appends formatted error entries to a text file. The private constructor
''' stops instances from being made.
''' </summary>
Public NotInheritable Class ApplicationLog

#Region "私有属性"
    ''' <summary>
    ''' Default log path, used until LogFileName is set to another path.
    ''' </summary>
    Private Shared m_logFileName As String = AppDomain.CurrentDomain.BaseDirectory & "\log\error.txt"
#End Region

    Private Sub New()
    End Sub

#Region "公共属性"
    '文件的完整路径。包含创建日志文件目录
    Public Shared Property LogFileName() As String
        Get
            Return m_logFileName
        End Get
        Set(ByVal Value As String)
            m_logFileName = Value
        End Set
    End Property
#End Region

#Region "公共静态方法和函数"

    Public Shared Sub WriteToFile(ByVal sysParams As String(), ByVal ex As Exception, ByVal methodDesc As String, Optional ByVal additionalInformation As NameValueCollection = Nothing)
        ' Any exception from creating the folder, opening the file or writing is caught and
        ' dropped, so a logging failure does not throw back into the caller's own error handling.
        ' Only the log folder under the base directory is created, so a LogFileName in another
        ' folder needs that folder to exist already.
        Try

            '如果目录门不存在，新建一个
            If Not Directory.Exists(AppDomain.CurrentDomain.BaseDirectory & "\log") Then
                Directory.CreateDirectory(AppDomain.CurrentDomain.BaseDirectory & "\log")
            End If
            '如果文件不存在，新建一个
            Dim sw As StreamWriter
            ' Both branches give a writer at the end of the file, so each call adds one entry
            ' after the existing text.
            If (Not File.Exists(m_logFileName)) Then
                sw = File.CreateText(m_logFileName)
            Else
                '打开现有的日志文件
                Dim fs As New FileStream(m_logFileName, FileMode.Append, FileAccess.Write)
                sw = New StreamWriter(fs)
            End If
            Dim log As String = BuildErrorMessage(ex, methodDesc, additionalInformation)
            sw.Write(log)
            sw.Close()
        Catch
        Finally
        End Try
    End Sub


#End Region

#Region "私有方法"

    Private Shared Function BuildErrorMessage(ByVal ex As Exception, ByVal methodDesc As String, ByVal additionalInformation As NameValueCollection) As String

        Dim sb As New StringBuilder
        Dim machineName As String = Environment.MachineName
        Dim errorTime As DateTime = DateTime.Now
        ' For an ACException, the machine name and time recorded when it was created are used; for
        ' other exceptions, the current machine and time are used.
        If TypeOf ex Is ACException Then
            machineName = (CType(ex, ACException)).MachineName
            errorTime = (CType(ex, ACException)).CreatedDateTime
        End If
        ' Writes a dashed separator line, then the time, machine and methodDesc on one line, then
        ' the exception message on its own tab-indented line.
        sb.AppendFormat("{0}{1}{2}在机器{3}上调用{4}方法时发生错误：{1}{6}{5}{1}", "------------------------------------------------------", vbCrLf, errorTime, machineName, methodDesc, ex.Message, vbTab)
        If Not (additionalInformation Is Nothing) Then
            sb.AppendFormat("附加信息：{0}", vbCrLf)
            Dim i As Integer
            For i = 0 To additionalInformation.Count - 1
                ' Each extra entry becomes one tab-indented "key=value" line, read by index in
                ' collection order.
                sb.AppendFormat("{3}{0}={1}{2}", additionalInformation.Keys(i), additionalInformation(i), vbCrLf, vbTab)
            Next
        End If
        sb.AppendFormat("调用堆栈：{0}{1}{0}", vbCrLf, ex.StackTrace)
        Return sb.ToString
    End Function

#End Region

End Class
