Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Xml
Imports DBBase
Imports Xunit

''' <summary>
''' A database made from 004's schema in a temp folder, and the web-service stand-in
''' (stubs/WebService) serving it on a free local port, with its files folder in the same temp
''' folder. Direct are the sysParams of the direct mode, Web the same with sysParams(6) = "1"
''' and sysParams(7) = the service URL.
''' </summary>
Public NotInheritable Class WebServiceFixture
    Implements IDisposable

    ''' <summary>
    ''' Each fixture gets its own GUID-named temp folder, so separate runs never share a database or
    ''' files folder; Dispose deletes it recursively.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "webmode-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly FilesFolder As String = Path.Combine(Folder, "files")
    Public ReadOnly Direct(), Web() As String
    Private ReadOnly mProcess As Process

    Public Sub New()
        Dim here As String = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Folder)
        ' Index 2 holds the connection string, pointing at a database file inside Folder, so every
        ' fixture starts from a fresh database; the service is given the same string below, so
        ' both modes read and write one file.
        Direct = New String() {"S0001", "tester", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Folder, "BestReader.db"), here, "GB", "HS0002", "0", ""}
        ' The schema script runs one statement at a time by splitting on semicolons; blank pieces,
        ' such as the text after the last semicolon, are skipped.
        For Each statement As String In File.ReadAllText(Path.Combine(here, "BestReader.sql")).Split(";"c)
            If statement.Trim() <> "" Then DbUtil.ExecuteSql(Direct, statement)
        Next

        Dim site As String = Path.Combine(Folder, "site")
        ' The page and config sit at the site root and the assemblies go under bin, the usual
        ' ASP.NET layout the host loads from.
        Directory.CreateDirectory(Path.Combine(site, "bin"))
        For Each name As String In New String() {"WebService.asmx", "web.config"}
            File.Copy(Path.Combine(here, "site", name), Path.Combine(site, name))
        Next
        For Each name As String In New String() {"WebServiceStandIn.dll", "DBBase.dll"}
            File.Copy(Path.Combine(here, name), Path.Combine(site, "bin", name))
        Next
        Dim config As New XmlDocument
        config.Load(Path.Combine(site, "web.config"))
        ' Each XPath selects the value attribute of an appSettings entry by key; if the entry were
        ' absent, SelectSingleNode returns Nothing and the assignment throws, so setup fails at
        ' once.
        config.SelectSingleNode("//appSettings/add[@key='FilesFolder']/@value").Value = FilesFolder
        config.SelectSingleNode("//appSettings/add[@key='DatabaseConnect']/@value").Value = Direct(2)
        config.Save(Path.Combine(site, "web.config"))

        ' Binding to port 0 lets the operating system choose a free port; the listener is stopped
        ' straight away so the host can bind that port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start() : Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port : probe.Stop()
        ' The host gets the port and the site folder as arguments, with each path quoted so spaces
        ' in it survive.
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(here, "WebServiceHost.exe") & """ " & port & " """ & site & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        mProcess = Process.Start(info)
        ' Blocking on the first output line waits until the host is up, so no test sends a request
        ' before it listens; the text of the line is not checked.
        mProcess.StandardOutput.ReadLine() ' "listening"
        ' Cloning keeps Direct unchanged when the two web-mode entries are set.
        Web = CType(Direct.Clone(), String())
        Web(6) = "1"
        Web(7) = "http://127.0.0.1:" & port & "/WebService.asmx"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill runs only if the host is still running, since Kill on an exited process throws;
        ' WaitForExit lets the host release its files before the folder is deleted.
        If Not mProcess.HasExited Then mProcess.Kill()
        mProcess.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>DBBase's jobs in web mode, through localhost.WebService and the stand-in service.</summary>
Public Class WebModeTests
    Implements IClassFixture(Of WebServiceFixture)

    ''' <summary>
    ''' xUnit creates this fixture once and shares it across every test in the class, so tests see
    ''' each other's rows and must not assume an empty table.
    ''' </summary>
    Private ReadOnly F As WebServiceFixture

    Public Sub New(ByVal fixture As WebServiceFixture)
        F = fixture
    End Sub

    Private Function AddLog(ByVal sp() As String, ByVal remark As String) As String
        ' Values go in as "column〓value" pairs, and the new key is read back from the first row of
        ' the returned DataSet.
        Return AppDB.AddNew(sp, "TWORK_LOG", "WL_ID", New String() {"WL_REMARK〓" & remark, "WL_TYPE〓web"}).Tables(0).Rows(0)("WL_ID").ToString()
    End Function

    Private Shared Function Num(ByVal id As String) As Long
        ' Drops the two-letter prefix and parses the rest, e.g. "WL0000000042" gives 42, so
        ' consecutive ids can be compared as numbers.
        Return CLng(id.Substring(2)) ' "WL0000000001"
    End Function

    Private Function Remark(ByVal id As String) As Object
        ' Always reads through Direct, so a value found here shows the write reached the database
        ' file, not just a web response.
        Dim rows As DataRowCollection = AppDB.getDataSet(F.Direct, "select WL_REMARK from TWORK_LOG where WL_ID='" & id & "'").Tables(0).Rows
        ' Returning Nothing for a missing row lets deletion be checked with Assert.Null.
        Return If(rows.Count = 0, Nothing, rows(0)(0))
    End Function

    <Fact>
    Public Sub AddNewWritesTheRowThroughTheService()
        Dim webId As String = AddLog(F.Web, "by web")
        Dim directId As String = AddLog(F.Direct, "by direct")
        Assert.Equal("by web", Remark(webId))
        Assert.Equal(Num(webId) + 1, Num(directId)) ' both modes number from the one TIDF row
    End Sub

    <Fact>
    Public Sub AddNewAfterAKeyClashRepairsTIDFThroughTheService()
        Dim id As String = AddLog(F.Direct, "taken")
        ' Stepping the counter back by one makes the next generated id equal to the one just used.
        AppDB.ExecuteSql(F.Direct, "update TIDF set IDF_VALUE = IDF_VALUE - 1 where IDF_COL = 'WL_ID'")
        ' The web insert then hits the duplicate key, and the service's failure must come back as
        ' ACException carrying the database's PRIMARY KEY text.
        Dim clash As ACException = Assert.Throws(Of ACException)(Function() AddLog(F.Web, "clash"))
        Assert.Contains("PRIMARY KEY", clash.Message)
        ' The retry gets the id after the taken one, showing the failed insert left TIDF moved on
        ' rather than still one behind.
        Assert.Equal(Num(id) + 1, Num(AddLog(F.Web, "retried")))
    End Sub

    <Fact>
    Public Sub UpdateDataChangesTheRowThroughTheService()
        Dim id As String = AddLog(F.Direct, "before")
        ' This overload takes a whole where clause; the call below passes the key column and value
        ' separately.
        AppDB.UpdateData(F.Web, "TWORK_LOG", "WL_ID='" & id & "'", New String() {"WL_REMARK〓query form"})
        Assert.Equal("query form", Remark(id))
        AppDB.UpdateData(F.Web, "TWORK_LOG", "WL_ID", id, False, New String() {"WL_REMARK〓key form"})
        Assert.Equal("key form", Remark(id))
    End Sub

    <Fact>
    Public Sub GetDataSetGivesTheSameRowsAsDirectMode()
        AddLog(F.Direct, "one") : AddLog(F.Direct, "two")
        Dim sql As String = "select WL_ID, WL_REMARK from TWORK_LOG order by WL_ID"
        Dim web As DataSet = AppDB.getDataSet(F.Web, sql)
        ' At least two rows, because other tests in the class add rows as well.
        Assert.True(web.Tables(0).Rows.Count >= 2)
        ' Comparing the XML checks that rows, column order and values come back through the
        ' service unchanged.
        Assert.Equal(AppDB.getDataSet(F.Direct, sql).GetXml(), web.GetXml())
    End Sub

    <Fact>
    Public Sub DelDataDeletesTheRowThroughTheService()
        Dim id As String = AddLog(F.Direct, "to delete")
        Assert.Equal(1, AppDB.DelData(F.Web, "TWORK_LOG", "WL_ID", id))
        Assert.Null(Remark(id))
        ' The row is already gone, so both modes must report the same count for a delete that
        ' matches nothing.
        Assert.Equal(AppDB.DelData(F.Direct, "TWORK_LOG", "WL_ID", id), AppDB.DelData(F.Web, "TWORK_LOG", "WL_ID", id))
    End Sub

    <Fact>
    Public Sub ExecuteSqlCountsTheSameRowsAsDirectMode()
        AddLog(F.Direct, "exec") : AddLog(F.Direct, "exec")
        Dim sql As String = "update TWORK_LOG set WL_STATUS = '9' where WL_REMARK = 'exec'"
        Assert.Equal(2, AppDB.ExecuteSql(F.Web, sql))
        ' The second run still expects 2 although WL_STATUS is already '9', so matched rows are
        ' what is counted.
        Assert.Equal(2, AppDB.ExecuteSql(F.Direct, sql))
    End Sub

    <Fact>
    Public Sub GenerateIDNumbersOnFromTheDirectMode()
        Dim first As String = IDGenerator.GenerateID(F.Direct, "WL_ID")
        Dim second As String = IDGenerator.GenerateID(F.Web, "WL_ID")
        Assert.Equal(first.Length, second.Length)
        ' The web id must follow the direct one by exactly one, at the same width, so both modes
        ' pad and count alike.
        Assert.Equal(Num(first) + 1, Num(second))
    End Sub

    <Fact>
    Public Sub GetDoSqlReadsTB_SQLThroughTheService()
        AppDB.AddNew(F.Direct, "TB_SQL", "", New String() {"SQL_CODE〓WEB_TEST", "SQL_VALUE〓select 1"})
        Assert.Equal("select 1", AppTable.getDoSql(F.Web, "WEB_TEST"))
        ' An unknown code yields an empty string, not an exception.
        Assert.Equal("", AppTable.getDoSql(F.Web, "NO_SUCH_CODE"))
    End Sub

    <Fact>
    Public Sub FileServerUploadsGetsAndDeletesAFile()
        ' Bytes 0, 254, 255 and CR LF would be altered by any text or line-ending conversion on
        ' the way.
        Dim data() As Byte = {0, 1, 2, 254, 255, 13, 10}
        Dim source As String = Path.Combine(F.Folder, "source.bin")
        File.WriteAllBytes(source, data)
        Dim ws As localhost.WebService = Nothing
        ' The first upload returns the service proxy through ws for reuse below; the folder is
        ' given with a backslash here and with slashes later, and both reach files/books/1.
        Assert.True(FileServer.uploadFileFromWS(F.Web, "books\1", "a.bin", source, ws))
        Assert.NotNull(ws)
        Assert.Equal(data, File.ReadAllBytes(Path.Combine(F.FilesFolder, "books", "1", "a.bin")))
        Assert.True(New FileServer().uploadFileFromWSNew(F.Web, "books/1", "b.bin", source, ws))
        Dim saved As String = Path.Combine(F.Folder, "saved.bin")
        ' On success the local path it saved to is returned.
        Assert.Equal(saved, FileServer.getFileFromWS(F.Web, "books/1", "b.bin", saved))
        Assert.Equal(data, File.ReadAllBytes(saved))
        Assert.True(FileServer.deleteFileFromWS(F.Web, "books/1", "a.bin"))
        Assert.False(File.Exists(Path.Combine(F.FilesFolder, "books", "1", "a.bin")))
        ' A second delete of the same file returns False instead of throwing.
        Assert.False(FileServer.deleteFileFromWS(F.Web, "books/1", "a.bin"))
    End Sub

    <Fact>
    Public Sub GettingAMissingFileThrowsACException()
        Assert.Throws(Of ACException)(Function() FileServer.getFileFromWS(F.Web, "books", "missing.bin", Path.Combine(F.Folder, "m.bin")))
    End Sub

    <Fact>
    Public Sub ConnectStringComesFromTheServer()
        ' The service reports the connection string set in its web.config, which is Direct(2).
        Assert.Equal(F.Direct(2), FileServer.getDatabaseConnetString(F.Web))
    End Sub
End Class
