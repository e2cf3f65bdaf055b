' Stand-in for the web service that DBBase reaches through its proxy localhost.WebService
' (001_DBBase/src/localhost/Reference.vb) when sysParams(6) is not "0"; the real server is not
' in the repo. It publishes the proxy's methods under http://tempuri.org/ (document/literal):
' the database methods hand on to DBBase.DbUtil with the sysParams they receive, the file
' methods work on the folder named by appSetting FilesFolder, and GetDatabaseConnect returns
' appSetting DatabaseConnect (both in web.config).
' Host/WebServiceHost.exe serves the site (WebService.asmx, web.config, bin/) that its build lays out:
'   Start:  mono stubs/WebService/Host/bin/Debug/WebServiceHost.exe 8080 stubs/WebService/Host/bin/Debug/site
'   URL:    http://127.0.0.1:8080/WebService.asmx  (goes in sysParams(7))
Imports System.Configuration
Imports System.IO
Imports System.Web.Services
Imports DBBase

<WebService(Namespace:="http://tempuri.org/")>
<WebServiceBinding(Name:="WebServiceSoap", ConformsTo:=WsiProfiles.BasicProfile1_1)>
Public Class WebService
    Inherits System.Web.Services.WebService

    <WebMethod()>
    Public Function GetDataSetTable(ByVal sysParams() As String, ByVal sql As String, ByVal tName As String) As DataSet
        Return DbUtil.GetDataSetTable(sysParams, sql, tName)
    End Function

    <WebMethod()>
    Public Function GetDataSetSql(ByVal sysParams() As String, ByVal sql As String) As DataSet
        Return DbUtil.GetDataSetSql(sysParams, sql)
    End Function

    <WebMethod()>
    Public Function CommonManipulate(ByVal sysParams() As String, ByVal ds As DataSet) As Boolean
        Return DbUtil.CommonManipulate(sysParams, ds)
    End Function

    <WebMethod()>
    Public Function ExecuteSql(ByVal sysParams() As String, ByVal sql As String) As Integer
        Return DbUtil.ExecuteSql(sysParams, sql)
    End Function

    <WebMethod()>
    Public Function GetFile(ByVal VirtualPath As String, ByVal FileName As String) As Byte()
        Return File.ReadAllBytes(FilePath(VirtualPath, FileName))
    End Function

    <WebMethod()>
    Public Function UploadFile(ByVal VirtualPath As String, ByVal FileName As String, ByVal data() As Byte) As Boolean
        Dim target As String = FilePath(VirtualPath, FileName)
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        File.WriteAllBytes(target, data)
        Return True
    End Function

    <WebMethod()>
    Public Function DeleteFile(ByVal VirtualPath As String, ByVal FileName As String) As Boolean
        Dim target As String = FilePath(VirtualPath, FileName)
        If Not File.Exists(target) Then Return False
        File.Delete(target)
        Return True
    End Function

    <WebMethod()>
    Public Function GetDatabaseConnect() As String
        Return ConfigurationManager.AppSettings("DatabaseConnect")
    End Function

    ' VirtualPath is a folder below FilesFolder, written with / or \.
    Private Shared Function FilePath(ByVal VirtualPath As String, ByVal FileName As String) As String
        Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("FilesFolder"))
        Dim parts() As String = (VirtualPath & "").Split(New Char() {"/"c, "\"c, "~"c}, StringSplitOptions.RemoveEmptyEntries)
        Return Path.Combine(Path.Combine(folder, String.Join(Path.DirectorySeparatorChar, parts)), FileName)
    End Function
End Class
