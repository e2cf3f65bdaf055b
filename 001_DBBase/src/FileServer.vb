imports System.IO

''' <summary>
''' Wraps a web service proxy for moving files to and from a server path and for reading a database
''' connection string. Every method logs failures with ApplicationLog and rethrows them as
''' ACException carrying only the original message.
''' </summary>
Public Class FileServer

#Region "static Function getFileFromWS "
    '下载文件
    Public Shared Function getFileFromWS(ByVal sysParams As String(), ByVal VirtualPath As String, ByVal FileName As String, ByVal SaveAsFile As String, Optional ByRef WS As localhost.WebService = Nothing) As String
        Dim WSPath As String = SaveAsFile
        Dim fs As FileStream = Nothing
        Dim Bdata As Byte() = Nothing
        Dim lngLen As Long
        Try
            If WS Is Nothing Then
                ' sysParams(7) is stored in the DBBase_localhost_WebService setting before the
                ' proxy is constructed.
                My.Settings.DBBase_localhost_WebService = sysParams(7)
                Dim WS1 As New localhost.WebService
                '文件获取
                Bdata = WS1.GetFile(VirtualPath, FileName)
                WS = WS1
            Else
                Bdata = WS.GetFile(VirtualPath, FileName)
            End If
            ' FileMode.Create replaces any existing file. If GetFile returned Nothing,
            ' Bdata.Length throws, and the Catch logs and rethrows it.
            fs = File.Open(SaveAsFile, FileMode.Create, FileAccess.Write)
            lngLen = Bdata.Length
            fs.Write(Bdata, 0, lngLen)

        Catch err As Exception
            Dim methodDesc As String = "Public Shared Function getXmlContentWeb(ByVal sysParams As String(), ByVal FilePath As String, Optional ByRef WS As localhost.WebService = Nothing) As String"
            ApplicationLog.WriteToFile(sysParams, err, methodDesc, Nothing)
            Throw New ACException(err.Message)
        Finally
            ' Runs after both success and failure. fs is still Nothing if the download failed
            ' before the file was opened.
            If fs IsNot Nothing Then
                fs.Flush()
                fs.Close()
            End If
        End Try
        Return WSPath
    End Function
#End Region
    '文件上传
#Region "Function uploadFileFromWS "
    ''' <summary>
    ''' Reads SourceFile whole into memory and sends it as FileName under VirtualPath, returning the
    ''' service's Boolean answer. WS and sysParams(7) work as in getFileFromWS.
    ''' </summary>
    Public Shared Function uploadFileFromWS(ByVal sysParams As String(), ByVal VirtualPath As String, ByVal FileName As String, ByVal SourceFile As String, Optional ByRef WS As localhost.WebService = Nothing) As Boolean
        Dim Result As Boolean = False
        Dim fi As FileStream = Nothing
        Try
            Dim lngTotal As Long = 0
            fi = File.Open(SourceFile, FileMode.Open, FileAccess.Read)
            lngTotal = fi.Length
            ' An upper bound of lngTotal - 1 gives exactly lngTotal bytes; a zero-length file
            ' gives bound -1, an empty array.
            Dim Bdata(lngTotal - 1) As Byte
            fi.Read(Bdata, 0, lngTotal)
            Dim Temp() As Byte = Nothing
            If WS Is Nothing Then
                My.Settings.DBBase_localhost_WebService = sysParams(7)
                Dim WS1 As New localhost.WebService
                Result = WS1.UploadFile(VirtualPath, FileName, Bdata)
                WS = WS1
            Else
                Result = WS.UploadFile(VirtualPath, FileName, Bdata)
            End If
        Catch err As Exception
            Dim methodDesc As String = "Public Shared Function uploadFileFromWS(ByVal sysParams As String(), ByVal VirtualPath As String, ByVal FileName As String, ByVal SourceFile As String, Optional ByRef WS As localhost.WebService = Nothing) As Boolean"
            ApplicationLog.WriteToFile(sysParams, err, methodDesc, Nothing)
            Throw New ACException(err.Message)
        Finally
            ' The source file is closed whether or not the upload succeeded.
            If fi IsNot Nothing Then fi.Close()
        End Try
        Return Result
    End Function
#End Region

#Region "Function uploadFileFromWSNew "
    ''' <summary>
    ''' Same steps as uploadFileFromWS, but as an instance method, so it needs a FileServer object.
    ''' Its log entry uses the same method description.
    ''' </summary>
    Public Function uploadFileFromWSNew(ByVal sysParams As String(), ByVal VirtualPath As String, ByVal FileName As String, ByVal SourceFile As String, Optional ByRef WS As localhost.WebService = Nothing) As Boolean
        Dim Result As Boolean = False
        Dim fi As FileStream = Nothing
        Try
            Dim lngTotal As Long = 0
            fi = File.Open(SourceFile, FileMode.Open, FileAccess.Read)
            lngTotal = fi.Length
            Dim Bdata(lngTotal - 1) As Byte
            fi.Read(Bdata, 0, lngTotal)
            Dim Temp() As Byte = Nothing
            If WS Is Nothing Then
                My.Settings.DBBase_localhost_WebService = sysParams(7)
                Dim WS1 As New localhost.WebService
                Result = WS1.UploadFile(VirtualPath, FileName, Bdata)
                WS = WS1
            Else
                Result = WS.UploadFile(VirtualPath, FileName, Bdata)
            End If
        Catch err As Exception
            Dim methodDesc As String = "Public Shared Function uploadFileFromWS(ByVal sysParams As String(), ByVal VirtualPath As String, ByVal FileName As String, ByVal SourceFile As String, Optional ByRef WS As localhost.WebService = Nothing) As Boolean"
            ApplicationLog.WriteToFile(sysParams, err, methodDesc, Nothing)
            Throw New ACException(err.Message)
        Finally
            If fi IsNot Nothing Then fi.Close()
        End Try
        Return Result
    End Function
#End Region

#Region "Function deleteFileFromWS "
    ''' <summary>
    ''' Asks the service to delete FileName under VirtualPath and returns its Boolean answer. There
    ''' is no Finally because nothing local is opened.
    ''' </summary>
    Public Shared Function deleteFileFromWS(ByVal sysParams As String(), ByVal VirtualPath As String, ByVal FileName As String, Optional ByRef WS As localhost.WebService = Nothing) As Boolean
        Dim Result As Boolean = False

        Try
            If WS Is Nothing Then
                My.Settings.DBBase_localhost_WebService = sysParams(7)
                Dim WS1 As New localhost.WebService
                Result = WS1.DeleteFile(VirtualPath, FileName)
                WS = WS1
            Else
                Result = WS.DeleteFile(VirtualPath, FileName)
            End If
        Catch err As Exception
            Dim methodDesc As String = " Public Function deleteFileFromWS "
            ApplicationLog.WriteToFile(sysParams, err, methodDesc, Nothing)
            Throw New ACException(err.Message)
        End Try

        Return Result
    End Function
#End Region

#Region "Function getDatabaseConnetString "
    ''' <summary>
    ''' Returns the connection string the service reports; sysParams(7) and WS work as in
    ''' getFileFromWS.
    ''' </summary>
    Public Shared Function getDatabaseConnetString(ByVal sysParams As String(), Optional ByRef WS As localhost.WebService = Nothing) As String
        Dim Result As String = CStr(False)

        Try
            If WS Is Nothing Then
                My.Settings.DBBase_localhost_WebService = sysParams(7)
                Dim WS1 As New localhost.WebService
                Result = WS1.GetDatabaseConnect()
                WS = WS1
            Else
                Result = WS.GetDatabaseConnect()
            End If
        Catch err As Exception
            Dim methodDesc As String = " Public Function getDatabaseConnetString "
            ApplicationLog.WriteToFile(sysParams, err, methodDesc, Nothing)
            Throw New ACException(err.Message)
        End Try

        Return Result
    End Function
#End Region

End Class
