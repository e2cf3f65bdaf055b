Imports System.IO
Imports DBBase
Imports Xunit

' DBBase's jobs on a temporary database built from BestReader's shipped script, with sysParams
' shaped like BestReader's (OLE DB connection string, direct mode "0").
Public Class DbTests
    Implements IDisposable
    ''' <summary>
    ''' The sysParams array passed to each DBBase call here. sp(1) is the user name that lands in
    ''' B_USER, and sp(2) is the connection string, whose data source lies in this test's folder.
    ''' </summary>
    Private ReadOnly sp As String()
    Private ReadOnly dir As String

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test gets its own database, made here by
    ''' running the shipped script.
    ''' </summary>
    Public Sub New()
        dir = Path.Combine(Path.GetTempPath(), "dbtests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        ' Trailing separators are trimmed so the base directory can be stored in sp and joined
        ' with file names.
        Dim baseDir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
        sp = {"S0001", "tester", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(dir, "BestReader.db"), baseDir, "GB", "HS0002", "0", ""}
        ' The script is split at each semicolon, and blank pieces such as the one after the last
        ' statement are skipped. A statement holding a semicolon inside a literal would therefore
        ' be cut in two.
        For Each stmt As String In File.ReadAllText(Path.Combine(baseDir, "BestReader.sql")).Split(";"c)
            If stmt.Trim <> "" Then AppDB.ExecuteSql(sp, stmt)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' Field values go in as "NAME〓value" strings, and "B_UPDATE_DATE〓" passes an empty value.
    ''' AddNew returns the inserted row, whose B_ID is the key it drew from TIDF.
    ''' </summary>
    Private Function Book(ByVal name As String) As String
        Return AppDB.AddNew(sp, "TBOOK", "B_ID", {"B_NAME〓" & name, "B_UPDATE_DATE〓", "B_STATUS〓0", "B_CREATE_DATE〓2020-01-02 03:04:05"}).Tables(0).Rows(0)("B_ID").ToString
    End Function

    Private Function Rows(ByVal sql As String) As DataRowCollection
        Return AppDB.getDataSet(sp, sql).Tables(0).Rows
    End Function

    Private Shared Function Cond(ByVal name As String, ByVal value As String, ByVal op As CompareOp) As ConditionItem
        Dim c As New ConditionItem
        c.FldName = name : c.FldValue = value : c.FldDataType = FieldDataType.FldString : c.CompareOp = op : c.LogicOp = LogicOp.And
        Return c
    End Function

    <Fact>
    Public Sub AddNewWritesOneRowAndManyRowsWithKeysFromTIDF()
        ' On an empty database the first TBOOK key is B followed by ten digits ending in 1, and
        ' the name with a quote is stored as typed.
        Assert.Equal("B0000000001", Book("O'Brien"))
        Dim r As DataRow = Rows("select * from TBOOK")(0)
        Assert.Equal("O'Brien", r("B_NAME"))
        ' The create date text is stored as a date and read back as a DateTime.
        Assert.Equal(New DateTime(2020, 1, 2, 3, 4, 5), r("B_CREATE_DATE"))

        ' The first index picks the field and the second picks the row, so this 2 by 3 array
        ' inserts three rows of two fields each.
        Dim many(1, 2) As String
        For j As Integer = 0 To 2
            many(0, j) = "BC_BOOK〓B0000000001"
            many(1, j) = "BC_SORT〓2020010203040500000" & j
        Next
        AppDB.AddNew(sp, "TBOOK_CONTENT", "BC_ID", many)
        Dim chaps = Rows("select BC_ID, BC_SORT from TBOOK_CONTENT order by BC_SORT")
        ' Keys are drawn in row order, one per row, ending in 1, 2 and 3.
        Assert.Equal({"BC0000000001", "BC0000000002", "BC0000000003"}, chaps.Cast(Of DataRow).Select(Function(c) c("BC_ID").ToString))
        ' BC_SORT keeps all 20 characters, so it is stored as text and not as a number.
        Assert.Equal("20200102030405000002", chaps(2)("BC_SORT"))
    End Sub

    <Fact>
    Public Sub BestReadersTBOOKPathInsertsThenUpdatesByID()
        ' With an empty ID the call inserts a book and returns its row; the returned B_ID is
        ' passed back in the next call.
        Dim id As String = BestReader.Database.DataDowith_TBOOK(sp, "", "三国", "罗贯中", "", "历史", "", "", "第一章", "", "", "http://x/List.htm", "0", "0", "1", sp(1), Now.ToString, "").Tables(0).Rows(0)("B_ID").ToString
        ' Given the ID, the same call updates that row in place: the new chapter and B_DOWITH
        ' change, and no second row appears, which the read of row 0 relies on.
        BestReader.Database.DataDowith_TBOOK(sp, id, "三国", "罗贯中", "", "历史", "", "", "第二章", "", "", "http://x/List.htm", "0", "0", "1", sp(1), Now.ToString, "1|0")
        Dim r As DataRow = Rows("select * from TBOOK")(0)
        Assert.Equal({id, "第二章", "1|0", "tester"}, {r("B_ID").ToString, r("B_NEW_CHAP").ToString, r("B_DOWITH").ToString, r("B_USER").ToString})
    End Sub

    <Fact>
    Public Sub IDsTakePrefixLengthAndStepFromTIDF()
        AppDB.ExecuteSql(sp, "update TIDF set IDF_PREFIX='X', IDF_SUFFIX='Z', IDF_LENGTH=3, IDF_VALUE=7, IDF_STEP=5 where IDF_COL='M_ID'")
        ' The step is added before use: 7 + 5 = 12 is padded to three digits as 012 and wrapped as
        ' X012Z. The next call gives 12 + 5 = 17.
        Assert.Equal("X012Z", IDGenerator.GenerateID(sp, "M_ID"))
        Assert.Equal("X017Z", IDGenerator.GenerateID(sp, "M_ID"))
        ' A column with no TIDF row still yields an ID, here "0002".
        Assert.Equal("0002", IDGenerator.GenerateID(sp, "NO_SUCH_COL"))
    End Sub

    <Fact>
    Public Sub UpdateDataByKeyFieldQueryAndFieldCollection()
        Dim id As String = Book("a")
        Book("other")
        ' The key-field form updates only the row whose B_ID matches and sets two fields at once.
        AppDB.UpdateData(sp, "TBOOK", "B_ID", id, False, {"B_NAME〓b", "B_FLAG〓1"})
        Assert.Equal("b", Rows("select B_NAME from TBOOK where B_ID='" & id & "'")(0)(0))
        ' This form takes the where clause as text; the quote in "it's" is doubled when the value
        ' is written, so it survives.
        AppDB.UpdateData(sp, "TBOOK", "B_ID='" & id & "'", {"B_REMARK〓it's"})
        Dim fc As New FieldCollection
        Dim f As New Field : f.FldName = "B_ID" : f.FldValue = id : f.FldDataType = FieldDataType.FldString : fc.Add(f)
        ' This form builds its where clause from the fields, here B_ID as a quoted string.
        AppDB.UpdateData(sp, "TBOOK", fc, {"B_STATUS〓2"})
        Dim r As DataRow = Rows("select * from TBOOK where B_ID='" & id & "'")(0)
        Assert.Equal({"b", "it's", "1", "2"}, {r("B_NAME").ToString, r("B_REMARK").ToString, r("B_FLAG").ToString, r("B_STATUS").ToString})
        ' The second book keeps its name, which shows that each update touched one row.
        Assert.Equal("other", Rows("select B_NAME from TBOOK where B_ID<>'" & id & "'")(0)(0))
    End Sub

    <Fact>
    Public Sub ReadsThroughGetDataSetQueryDataAndGetStruct()
        Dim a As String = Book("a")
        Dim b As String = Book("b")
        ' With empty SQL the call builds a select from the table, the where clause and the field
        ' list, so only the two named columns come back.
        Dim ds As DataSet = AppDB.getDataSet(sp, "", "TBOOK", "B_NAME='b'", "B_ID", "B_NAME")
        Assert.Equal(2, ds.Tables(0).Columns.Count)
        Assert.Equal(b, ds.Tables(0).Rows(0)("B_ID"))
        Assert.Equal(2, AppDB.getDataSet(sp, "select * from TBOOK").Tables(0).Rows.Count)

        Dim cc As New ConditionCollection
        cc.Add(Cond("B_NAME", "a", CompareOp.NotEqual))
        cc.Add(Cond("B_STATUS", "0", CompareOp.Equal))
        ' The two conditions are joined with And, so only b passes: its name is not a and its
        ' status is 0.
        Dim q As DataTable = AppDB.QueryData(sp, cc, "TBOOK", "B_ID, B_NAME", "", "ORDER BY B_ID").Tables(0)
        Assert.Equal(1, q.Rows.Count)
        Assert.Equal("b", q.Rows(0)("B_NAME"))

        ' GetStruct returns an empty table named after the database table and carrying its
        ' columns.
        Dim st As DataTable = AppDB.GetStruct(sp, "TWORK_LOG").Tables(0)
        Assert.Equal("TWORK_LOG", st.TableName)
        Assert.Equal(0, st.Rows.Count)
        Assert.True(st.Columns.Contains("WL_LAST_DATETIME"))
    End Sub

    <Fact>
    Public Sub DelDataDeletesByTextNumberAndQueryOnTheOleDbBranch()
        Book("O'Brien")
        Dim keep As String = Book("keep")
        Dim two As String = Book("two")
        AppDB.UpdateData(sp, "TBOOK", "B_ID", two, False, {"B_STATUS〓2"})
        ' Deletes by a text value; the quote in O'Brien has to be doubled in the SQL for the one
        ' row to match.
        Assert.Equal(1, AppDB.DelData(sp, "TBOOK", "B_NAME", "O'Brien"))
        ' The True flag compares B_STATUS as a number, so only the book set to 2 above is deleted.
        Assert.Equal(1, AppDB.DelData(sp, "TBOOK", "B_STATUS", "2", True))
        ' With no field given, the extra text is appended to the where clause. By now only keep is
        ' left and it is excluded, so the count is 0.
        Assert.Equal(0, AppDB.DelData(sp, "TBOOK", "", "", False, " and B_ID<>'" & keep & "'"))
        Assert.Equal(keep, Rows("select B_ID from TBOOK")(0)(0))
        Assert.Equal(1, Rows("select B_ID from TBOOK").Count)
    End Sub

    <Fact>
    Public Sub ExecuteSqlAndStoredSqlFromTB_SQL()
        ' ExecuteSql returns the number of rows affected, and the doubled quotes inside the SQL
        ' text are stored as single ones.
        Assert.Equal(1, AppDB.ExecuteSql(sp, "insert into TB_SQL (SQL_CODE, SQL_VALUE) values ('BOOKS', 'select * from TBOOK where B_NAME=''x''')"))
        Assert.Equal("select * from TBOOK where B_NAME='x'", AppTable.getDoSql(sp, "BOOKS"))
        ' An unknown code, even one holding a quote, gives an empty string rather than an error.
        Assert.Equal("", AppTable.getDoSql(sp, "O'MISSING"))
    End Sub

    <Fact>
    Public Sub DuplicateKeyResetsTIDFSoTheRetrySucceeds()
        ' A row already holds B0000000004, and the counter is set so that the next key drawn is
        ' that same one.
        AppDB.ExecuteSql(sp, "insert into TBOOK (B_ID, B_NAME) values ('B0000000004', 'old')")
        AppDB.ExecuteSql(sp, "update TIDF set IDF_VALUE=3 where IDF_COL='B_ID'")
        ' The insert fails on the primary key and comes back as an ACException carrying the
        ' database's message.
        Dim ex = Assert.Throws(Of ACException)(Sub() Book("new"))
        Assert.Contains("PRIMARY KEY", ex.Message)
        ' The failed draw still moved the counter to 4, so the retry draws 5 and succeeds.
        Assert.Equal("4", Rows("select IDF_VALUE from TIDF where IDF_COL='B_ID'")(0)(0).ToString)
        Assert.Equal("B0000000005", Book("new"))
    End Sub

    <Fact>
    Public Sub DalBaseAddsUpdatesAndDeletesWithLog()
        Dim dal As New DalBase("TBOOK", sp)
        Dim ds As DataSet = AppDB.GetStruct(sp, "TBOOK")
        ' A new row built on the table structure has no B_ID; Add writes the drawn key into that
        ' same row.
        Dim nr As DataRow = ds.Tables(0).NewRow
        nr("B_NAME") = "dal"
        ds.Tables(0).Rows.Add(nr)
        dal.Add(sp, ds)
        Assert.Equal("B0000000001", nr("B_ID"))

        Dim fc As New FieldCollection
        Dim f As New Field : f.FldName = "B_ID" : f.FldValue = "B0000000001" : f.FldDataType = FieldDataType.FldString : fc.Add(f)
        Dim item As DataSet = dal.GetItemByKey(sp, fc)
        item.Tables(0).Rows(0)("B_NAME") = "dal2"
        Assert.True(dal.Update(sp, item))
        Assert.Equal("dal2", Rows("select B_NAME from TBOOK")(0)(0))
        item.Tables(0).Rows(0)("B_NAME") = "dal3"
        ' AddUpdateDel writes the modified row as an update, which the log records as a second
        ' UPDATE.
        dal.AddUpdateDel(sp, item)
        Assert.Equal("dal3", Rows("select B_NAME from TBOOK")(0)(0))

        Assert.True(dal.Delete(sp, fc))
        Assert.Equal(0, Rows("select * from TBOOK").Count)
        ' Each DalBase write adds one TSYS_LOG row, in the order the calls were made.
        Assert.Equal({"ADD", "UPDATE", "UPDATE", "DELETE"}, Rows("select SYS_LOG_ACTION from TSYS_LOG order by SYS_LOG_ID").Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Sub

    <Fact>
    Public Sub DalBaseListsCountsAndSearches()
        Book("a") : Book("b") : Book("c")
        Dim dal As New DalBase("TBOOK", sp)
        Assert.Equal(3, dal.GetList(sp).Tables(0).Rows.Count)
        Assert.Equal(3, dal.GetRecordCount(sp))
        Dim cc As New ConditionCollection
        ' GreaterThanEqual on strings keeps b and c.
        cc.Add(Cond("B_NAME", "b", CompareOp.GreaterThanEqual))
        Assert.Equal(2, dal.GetRecordCount(sp, cc))
        ' Search takes the columns, the order text and the conditions, so only B_NAME comes back,
        ' in descending order.
        Assert.Equal({"c", "b"}, dal.Search(sp, "B_NAME", "B_NAME DESC", cc).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Sub

    <Fact>
    Public Sub DalBasePagedCallsReturnThePage()
        For Each name As String In {"a", "b", "c", "d", "e"} : Book(name) : Next
        Dim dal As New DalBase("TBOOK", sp)
        Dim names As Func(Of DataSet, IEnumerable(Of String)) = Function(ds) ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("B_NAME").ToString)
        ' With arguments 2 and 2, GetList returns the third and fourth of five names, c and d.
        Assert.Equal({"c", "d"}, names(dal.GetList(sp, 2, 2)))
        Assert.Equal({"c", "d"}, names(dal.Query(sp, "B_STATUS = '0'", 2, 2)))
        Dim cc As New ConditionCollection
        cc.Add(Cond("B_NAME", "b", CompareOp.GreaterThanEqual))
        ' With the same paging arguments, the search still returns both matching rows, c then b.
        Assert.Equal({"c", "b"}, names(dal.Search(sp, "B_NAME", "B_NAME DESC", cc, 2, 2)))
    End Sub

    <Fact>
    Public Sub ListAndComboFillFromATableAndSelectTheValue()
        Dim a As String = Book("a")
        Dim b As String = Book("b")
        Dim combo As New ComboData
        combo.mComName = New ComboBox : combo.mComValue = New ComboBox
        combo.mStrTable = "TBOOK" : combo.mStrNameField = "B_NAME" : combo.mStrValueField = "B_ID" : combo.mStrValue = b
        ' Fills the name box from B_NAME and selects the entry whose B_ID equals mStrValue.
        combo.Get_SYS_DATA(sp)
        Assert.Equal({"a", "b"}, combo.mComName.Items.Cast(Of String))
        Assert.Equal("b", combo.mComName.Text)

        Dim list As New ListData
        list.mListName = New ListBox : list.mListValue = New ListBox
        list.mStrTable = "TBOOK" : list.mStrQuery = "B_ID='" & a & "'" : list.mStrNameField = "B_NAME" : list.mStrValueField = "B_ID"
        list.Get_SYS_DATA(sp)
        list.Get_SYS_DATA(sp) ' a reload builds its where clause afresh
        Assert.Equal({a}, list.mListValue.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ErrorsAreLoggedAndCodesReadTheirMessage()
        Dim log As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "log", "error.txt")
        ApplicationLog.WriteToFile(sp, New InvalidOperationException("db-test marker"), "DbTests")
        Assert.Contains("db-test marker", File.ReadAllText(log))
        ' An ACException built from a code takes its message from the database's message table; a
        ' code that is not found gives the fixed text below.
        Assert.Equal("编号表 TIDF 更新失败。", New ACException(sp, "01.001.00008").Message)
        Assert.Equal("The TipMessage code is not fount!", New ACException(sp, "09.999.99999").Message)
    End Sub
End Class
