''' <summary>
''' Offers static helpers that read, insert, update and delete table rows through one of two back
''' ends, chosen on every call by sysParams(6): "0" goes straight to DbUtil, and any other value
''' goes through the localhost.WebService proxy, whose address is taken from sysParams(7) and
''' written into a shared application setting just before the proxy is created. Inserts and updates
''' follow the same path. The code fetches a DataSet (an empty schema via "where 1=2" for inserts,
''' or the matching rows for updates), fills its columns from "Field〓Value" strings, and then sends
''' the DataSet back through CommonManipulate to be saved. Key columns of new rows are filled by
''' IDGenerator. When a save fails with a PRIMARY KEY message, DoWithTIDF resets the TIDF counters
''' from the table's highest existing key before the error is passed on. Most failures are logged
''' through ApplicationLog and rethrown as ACException.
''' </summary>
Public Class AppDB

    ''' <summary>
    ''' 获取空表
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="Table"></param>
    ''' <param name="Key"></param>
    ''' <param name="FieldAndValue"></param>
    ''' <param name="BooSure"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AddNew(ByVal sysParams As String(), ByVal Table As String, ByVal Key As String, ByVal FieldAndValue As String(), Optional ByVal BooSure As Boolean = True) As DataSet
        Dim ds As DataSet

        Try
            ds = Nothing
            Select Case sysParams(6)
                Case "0"    ''odbc
                    ' The where 1=2 condition matches no row, so the DataSet holds only the
                    ' table's columns, named after Table, and serves as a blank row template.
                    ds = DbUtil.GetDataSetTable(sysParams, "select * from " & Table & " where 1=2", Table)
                Case Else   ''web
                    ' The web service proxy reads its address from this application setting, so
                    ' the setting is assigned before each New. Because the setting is shared, the
                    ' last address assigned stays in effect for later proxies.
                    My.Settings.DBBase_localhost_WebService = sysParams(7)
                    Dim objWeb As New localhost.WebService()
                    ds = objWeb.GetDataSetTable(sysParams, "select * from " & Table & " where 1=2", Table)
            End Select

            '5、定义返回表
            Dim dr As DataRow
            ' NewRow builds a row with the table's columns that is not yet part of the table; it
            ' joins the table at Rows.Add below.
            dr = ds.Tables(0).NewRow
            '得到主键
            If Key <> "" Then
                ' Key is a comma-separated list of key columns, and empty pieces such as those in
                ' "ID," are skipped. Each named column gets a value from IDGenerator before the
                ' caller's values are applied, so a FieldAndValue entry for the same column
                ' overwrites the generated value.
                Dim array_key As String() = Key.Split(",")
                Dim i As Integer
                For i = 0 To array_key.Length - 1
                    If array_key(i) <> "" Then
                        dr.Item(array_key(i)) = IDGenerator.GenerateID(sysParams, array_key(i))
                    End If
                Next
            End If
            '增加字段循环－－－－－－－－－－－－－－－－－－－－－－－－－－－－
            For Each strTemp As String In FieldAndValue
                ' Entries take the form Field〓Value, and an entry without the separator or
                ' starting with it (IndexOf 0) is ignored. For example, "NAME〓Bob" sets column
                ' NAME to "Bob"; with "A〓1〓2" only the first two pieces count, so A gets "1".
                If strTemp.IndexOf("〓") > 0 Then
                    Dim array_Value As String() = strTemp.Split("〓")
                    dr.Item(array_Value(0)) = array_Value(1)
                End If
            Next

            ' The row is added in Added state, so it is inserted when the DataSet is saved.
            ds.Tables(0).Rows.Add(dr)

            ' With BooSure set to False nothing is written: the caller gets the DataSet with its
            ' pending row and can save it later through AddNew(sysParams, ds) or CommonManipulate.
            If BooSure Then
                Select Case sysParams(6)
                    Case "0"
                        DbUtil.CommonManipulate(sysParams, ds)
                    Case Else
                        My.Settings.DBBase_localhost_WebService = sysParams(7)
                        Dim objWeb As New localhost.WebService()
                        objWeb.CommonManipulate(sysParams, ds)
                End Select
            End If

            Return ds
        Catch ex As Exception
            Dim MethodStr As String = "Public Shared Function AddNew(ByVal sysParams As String(), ByVal Table As String, ByVal Key As String, ByVal FieldAndValue As String(), Optional ByVal BooSure As Boolean = True) As DataSet"
            ApplicationLog.WriteToFile(sysParams, ex, MethodStr)
            '添加核实主键是否重复的处理，如果返回结果重复，则需要再次处理TIDF
            If ex.Message.IndexOf("PRIMARY KEY") > -1 Then
                ' On a duplicate-key failure, the TIDF counters are moved up to the highest stored
                ' key. The insert itself is not repeated here; the ACException below asks the user
                ' to try again.
                DoWithTIDF(sysParams, Table, Key)
            End If
            Throw New ACException(ex.Message & vbCrLf & vbCrLf & "系统已处理，请重试！")
        End Try

    End Function

#Region "多行写入一个表"
    ''' <summary>
    ''' 多行写入一个表
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="Table"></param>
    ''' <param name="Key"></param>
    ''' <param name="FieldAndValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AddNew(ByVal sysParams As String(), _
                                  ByVal Table As String, _
                                  ByVal Key As String, _
                                  ByVal FieldAndValue(,) As String, _
                                  Optional ByVal BooSure As Boolean = True) As DataSet
        Dim ds As DataSet

        Try
            ds = Nothing
            Select Case sysParams(6)
                Case "0"    ''odbc
                    ' Same schema-only fetch as the single-row AddNew, giving an empty table to
                    ' append the new rows to.
                    ds = DbUtil.GetDataSetTable(sysParams, "select * from " & Table & " where 1=2", Table)
                Case Else   ''web
                    My.Settings.DBBase_localhost_WebService = sysParams(7)
                    Dim objWeb As New localhost.WebService()
                    ds = objWeb.GetDataSetTable(sysParams, "select * from " & Table & " where 1=2", Table)
            End Select

            '5、定义返回表
            Dim dr As DataRow = Nothing
            '增加记录
            For j As Integer = 0 To FieldAndValue.GetUpperBound(1)
                Try
                    ' FieldAndValue is read by columns: the second index j picks the row and the
                    ' first index i picks the field. For example, a String(2, 4) array yields up
                    ' to five rows with up to three fields each.
                    dr = ds.Tables(0).NewRow
                    '得到主键
                    If Key <> "" Then
                        ' Key values are generated for each candidate row before its fields are
                        ' checked, so IDGenerator is also called for a row that ends up not being
                        ' added.
                        Dim array_key As String() = Key.Split(",")
                        Dim i As Integer
                        For i = 0 To array_key.Length - 1
                            If array_key(i) <> "" Then
                                dr.Item(array_key(i)) = IDGenerator.GenerateID(sysParams, array_key(i))
                            End If
                        Next
                    End If
                    '增加字段循环－－－－－－－－－－－－－－－－－－－－－－－－－－－－
                    Dim tmpRecord As Boolean = False
                    For i As Integer = 0 To FieldAndValue.GetUpperBound(0)
                        Dim strTemp As String = FieldAndValue(i, j)
                        ' Unused array slots stay Nothing and are skipped, which lets rows carry
                        ' different numbers of fields.
                        If Not strTemp Is Nothing Then
                            If strTemp.IndexOf("〓") > 0 Then
                                Dim array_Value As String() = strTemp.Split("〓")
                                dr.Item(array_Value(0)) = array_Value(1)
                                tmpRecord = True
                            End If
                        End If
                    Next
                    ' tmpRecord is set only when at least one Field〓Value entry was applied. An
                    ' array column with no such entry adds no row.
                    If tmpRecord Then
                        If Not dr Is Nothing Then
                            ds.Tables(0).Rows.Add(dr)
                        End If
                    End If
                Catch ex As Exception
                    Dim MethodStr As String = "00010101 ds.Tables(0).Rows.Add(dr) error"
                    ApplicationLog.WriteToFile(sysParams, ex, MethodStr)
                    ' A failure on one row is logged here and rethrown. The outer Catch then logs
                    ' it again and checks for PRIMARY KEY, so the call fails before the save below
                    ' and none of the rows is written.
                    Throw New ACException(ex.Message)
                End Try
            Next

            ' All collected rows are sent to the back end together in a single CommonManipulate
            ' call after the loop.
            If BooSure Then
                Select Case sysParams(6)
                    Case "0"
                        DbUtil.CommonManipulate(sysParams, ds)
                    Case Else
                        My.Settings.DBBase_localhost_WebService = sysParams(7)
                        Dim objWeb As New localhost.WebService()
                        objWeb.CommonManipulate(sysParams, ds)
                End Select
            End If

            Return ds
        Catch ex As Exception
            Dim MethodStr As String = "Public Shared Function AddNew(ByVal sysParams As String(), ByVal Table As String, ByVal Key As String, ByVal FieldAndValue As String(,), Optional ByVal BooSure As Boolean = True) As DataSet"
            ApplicationLog.WriteToFile(sysParams, ex, MethodStr)
            '添加核实主键是否重复的处理，如果返回结果重复，则需要再次处理TIDF
            If ex.Message.IndexOf("PRIMARY KEY") > -1 Then
                ' As in the single-row overload, a duplicate-key failure resets the TIDF counters
                ' before the error is rethrown.
                DoWithTIDF(sysParams, Table, Key)
            End If
            Throw New ACException(ex.Message & vbCrLf & vbCrLf & "系统已处理，请重试！")
        End Try

    End Function
#End Region

    ''' <summary>
    ''' 处理精度库中的 TIDF 中的计数器
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="Table"></param>
    ''' <param name="Key"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <example>unit_data_ia_sales|fx_no --->  unit_page
    ''' </example>
    Public Shared Function DoWithTIDF(ByVal sysParams As String(), ByVal Table As String, ByVal Key As String) As DataSet
        Dim ds As DataSet
        Dim strSQL As String
        Dim lngTIDF As Long
        Dim strUpdateTIDF As String
        Try
            '从系统数据表中得到最大序号
            For Each strKey As String In Key.Split(",")
                ' Each comma-separated key column is handled on its own, and empty pieces are
                ' skipped.
                If strKey = "" Then Continue For
                ' TOP 1 with DESC ordering returns the largest stored value of the key column. For
                ' a text column this is the largest value in text order, so "A9" sorts above
                ' "A10".
                strSQL = "select  TOP 1 " & strKey & " from " & Table & " order by " & strKey & " DESC"
                ds = getDataSet(sysParams, strSQL)
                If ds.Tables(0).Rows.Count > 0 Then
                    ' GetNumbers keeps only the digits, so a stored key "FX000123" gives "000123",
                    ' which CLng turns into 123.
                    lngTIDF = CLng(GetNumbers(ds.Tables(0).Rows(0)(strKey).ToString))
                    '更新TIDF,因为库中已经存在该序号的记录。取下一号码开始创建
                    strUpdateTIDF = "update TIDF set idf_value=" & lngTIDF & " where idf_col ='" & Replace(strKey, "'", "''") & "' and idf_site='" & Replace(sysParams(0), "'", "''") & "' and idf_table='" & Replace(Table, "'", "''") & "'"
                    ' The TIDF row is matched by key column, site sysParams(0) and table, with
                    ' single quotes doubled in each; when no TIDF row matches, the update changes
                    ' nothing.
                    ExecuteSql(sysParams, strUpdateTIDF)
                End If
            Next

            ' Returns the DataSet from the query for the last key column processed.
            Return ds
        Catch ex As Exception
            Dim MethodStr As String = "   Private Function DoWithTIDF(ByVal sysParams As String(), ByVal Table As String, ByVal Key As String) As DataSet"
            ApplicationLog.WriteToFile(sysParams, ex, MethodStr)
            Throw New ACException(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 从字符串中取数字
    ''' </summary>
    ''' <param name="p_str"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetNumbers(ByVal p_str As String) As String
        Dim strnumber As String = String.Empty
        If p_str Is Nothing OrElse p_str.Trim() = "" Then
            ''异常处理
            strnumber = "0"
        End If
        ' Keeps each character that Char.IsNumber accepts, in order, and drops the rest, so
        ' "ab12c3" gives "123".
        For Each item As Char In p_str
            If Char.IsNumber(item) Then
                strnumber += item.ToString()
            End If
        Next
        ' A value with no digits, such as "ABC", or a blank value returns "0", so CLng in
        ' DoWithTIDF always gets digits to convert.
        If strnumber = "" Then
            strnumber = "0"
        End If
        Return strnumber
    End Function

    ''' <summary>
    ''' Saves a DataSet the caller built or received earlier, such as one returned by AddNew with
    ''' BooSure set to False, and returns that same DataSet.
    ''' </summary>
    Public Shared Function AddNew(ByVal sysParams As String(), ByVal ds As DataSet) As DataSet
        Try
            Select Case sysParams(6)
                Case "0"
                    DbUtil.CommonManipulate(sysParams, ds)
                Case Else
                    My.Settings.DBBase_localhost_WebService = sysParams(7)
                    Dim objWeb As New localhost.WebService()
                    objWeb.CommonManipulate(sysParams, ds)
            End Select

            Return ds
        Catch ex As Exception
            Dim MethodStr As String = "Public Shared Function AddNew(ByVal sysParams As String(), ByVal ds As DataSet) As DataSet"
            ApplicationLog.WriteToFile(sysParams, ex, MethodStr)
            Throw New ACException(ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' 修改数据表单条记录
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="Table"></param>
    ''' <param name="KeyField"></param>
    ''' <param name="KeyValue"></param>
    ''' <param name="KeyBooNumber"></param>
    ''' <param name="FieldAndValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function UpdateData(ByVal sysParams As String(), _
                                      ByVal Table As String, _
                                      ByVal KeyField As String, _
                                      ByVal KeyValue As String, _
                                      ByVal KeyBooNumber As Boolean, _
                                      ByVal FieldAndValue As String()) As DataSet


        Try
            '0、构造条件
            Dim fc As New FieldCollection
            ' The single key is wrapped in a one-field FieldCollection so
            ' BuildSql.BuildAndSqlWhere can produce the condition. KeyBooNumber decides whether
            ' the key value is handled there as a string or as a number.
            Dim f As New Field
            f.FldName = KeyField
            If Not KeyBooNumber Then
                f.FldDataType = FieldDataType.FldString
            Else
                f.FldDataType = FieldDataType.FldNumber
            End If
            f.FldValue = KeyValue
            fc.Add(f)

            Dim sqlQuery As String = BuildSql.BuildAndSqlWhere(sysParams, fc)

            '2、定义sql语句
            Dim sql As String = "select * from " & Table & " WHERE " & sqlQuery
            '3、得到数据表
            Dim ds As DataSet = Nothing
            Select Case sysParams(6)
                Case "0"    ''odbc
                    ds = DbUtil.GetDataSetTable(sysParams, sql, Table)
                Case Else   ''web
                    My.Settings.DBBase_localhost_WebService = sysParams(7)
                    Dim objWeb As New localhost.WebService()
                    ds = objWeb.GetDataSetTable(sysParams, sql, Table)
            End Select
            '5、更新表

            If ds.Tables(0).Rows.Count > 0 Then
                ' Only the first returned row is changed, even when the key matches several rows.
                ' BeginEdit and EndEdit group the field assignments into one edit. When nothing
                ' matches, nothing is saved and the empty DataSet is returned.
                ds.Tables(0).Rows(0).BeginEdit()
                '增加字段循环－－－－－－－－－－－－－－－－－－－－－－－－－－－－
                For Each strTemp As String In FieldAndValue
                    ' Nothing entries are skipped, and entries without 〓 at position 1 or later
                    ' are ignored, as in AddNew.
                    If strTemp Is Nothing Then Continue For
                    If strTemp.IndexOf("〓") > 0 Then
                        Dim array_Value As String() = strTemp.Split("〓")
                        ds.Tables(0).Rows(0).Item(array_Value(0)) = array_Value(1)
                    End If
                Next

                ds.Tables(0).Rows(0).EndEdit()

                ' The edited row is sent back through the same back end that loaded it.
                Select Case sysParams(6)
                    Case "0"
                        DbUtil.CommonManipulate(sysParams, ds)
                    Case Else
                        My.Settings.DBBase_localhost_WebService = sysParams(7)
                        Dim objWeb As New localhost.WebService()
                        objWeb.CommonManipulate(sysParams, ds)
                End Select
            End If

            Return ds
        Catch ex As Exception
            Dim MethodStr As String = "DataSet UpdateData"
            ApplicationLog.WriteToFile(sysParams, ex, MethodStr)
            Throw New ACException(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 把数据表更新到库中
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="ds"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CommonManipulate(ByVal sysParams As String(), ByVal ds As DataSet) As DataSet
        Try
            ' Same dispatch as AddNew(sysParams, ds): the DataSet's pending row changes are handed
            ' to DbUtil or to the web service to be written.
            Select Case sysParams(6)
                Case "0"    ''odbc
                    DbUtil.CommonManipulate(sysParams, ds)
                Case Else   ''web
                    My.Settings.DBBase_localhost_WebService = sysParams(7)
                    Dim objWeb As New localhost.WebService()
                    objWeb.CommonManipulate(sysParams, ds)
            End Select

            Return ds
        Catch ex As Exception
            Dim MethodStr As String = " Public Shared Function UpdateData(ByVal sysParams As String(), ByVal ds As DataSet) As DataSet"
            ApplicationLog.WriteToFile(sysParams, ex, MethodStr)
            Throw New ACException(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' 修改数据表单条记录
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="Table"></param>
    ''' <param name="Query"></param>
    ''' <param name="FieldAndValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function UpdateData(ByVal sysParams As String(), ByVal Table As String, ByVal Query As String, ByVal FieldAndValue As String()) As DataSet

        Try
            '1、得到主键
            '2、定义sql语句
            Dim sql As String = ""
            ' Query is placed after WHERE as raw SQL text. A blank or whitespace-only Query
            ' selects the whole table, and then only the first row the database returns gets the
            ' new values.
            If Query.Trim <> "" Then
                sql = "select * from " & Table & " WHERE " & Query
            Else
                sql = "select * from " & Table
            End If
            '3、得到数据表
            Dim ds As DataSet = Nothing
            Select Case sysParams(6)
                Case "0"    ''odbc
                    ds = DbUtil.GetDataSetTable(sysParams, sql, Table)
                Case Else   ''web
                    My.Settings.DBBase_localhost_WebService = sysParams(7)
                    Dim objWeb As New localhost.WebService()
                    ds = objWeb.GetDataSetTable(sysParams, sql, Table)
            End Select

            '5、更新表
            If ds.Tables(0).Rows.Count > 0 Then
                ds.Tables(0).Rows(0).BeginEdit()
                '增加字段循环－－－－－－－－－－－－－－－－－－－－－－－－－－－－
                For Each strTemp As String In FieldAndValue
                    If strTemp Is Nothing Then Continue For

                    If strTemp.IndexOf("〓") > 0 Then
                        Dim array_Value As String() = strTemp.Split("〓")
                        ds.Tables(0).Rows(0).Item(array_Value(0)) = array_Value(1)
                    End If
                Next

                ds.Tables(0).Rows(0).EndEdit()

                Select Case sysParams(6)
                    Case "0"    ''odbc
                        DbUtil.CommonManipulate(sysParams, ds)
                    Case Else   ''web
                        My.Settings.DBBase_localhost_WebService = sysParams(7)
                        Dim objWeb As New localhost.WebService()
                        objWeb.CommonManipulate(sysParams, ds)
                End Select
            End If

            Return ds
        Catch ex As Exception
            Dim MethodStr As String = "DataSet UpdateData"
            ApplicationLog.WriteToFile(sysParams, ex, MethodStr)
            Throw New ACException(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 修改数据表单条记录
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="Table"></param>
    ''' <param name="fc"></param>
    ''' <param name="FieldAndValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function UpdateData(ByVal sysParams As String(), ByVal Table As String, ByVal fc As FieldCollection, ByVal FieldAndValue As String()) As DataSet

        Try
            '0、构造条件
            Dim sqlQuery As String = BuildSql.BuildAndSqlWhere(sysParams, fc)

            '2、定义sql语句
            Dim sql As String = "select * from " & Table & " WHERE " & sqlQuery
            '3、得到数据表
            Dim ds As DataSet = Nothing

            Select Case sysParams(6)
                Case "0"    ''odbc
                    ds = DbUtil.GetDataSetTable(sysParams, sql, Table)
                Case Else   ''web
                    My.Settings.DBBase_localhost_WebService = sysParams(7)
                    Dim objWeb As New localhost.WebService()
                    ds = objWeb.GetDataSetTable(sysParams, sql, Table)
            End Select
            '5、更新表
            If ds.Tables(0).Rows.Count > 0 Then
                ds.Tables(0).Rows(0).BeginEdit()
                '增加字段循环－－－－－－－－－－－－－－－－－－－－－－－－－－－－
                For Each strTemp As String In FieldAndValue
                    If strTemp Is Nothing Then Continue For

                    If strTemp.IndexOf("〓") > 0 Then
                        Dim array_Value As String() = strTemp.Split("〓")
                        ds.Tables(0).Rows(0).Item(array_Value(0)) = array_Value(1)
                    End If
                Next

                ds.Tables(0).Rows(0).EndEdit()

                Select Case sysParams(6)
                    Case "0"    ''odbc
                        DbUtil.CommonManipulate(sysParams, ds)
                    Case Else   ''web
                        My.Settings.DBBase_localhost_WebService = sysParams(7)
                        Dim objWeb As New localhost.WebService()
                        objWeb.CommonManipulate(sysParams, ds)
                End Select
            End If

            Return ds
        Catch ex As Exception
            Dim MethodStr As String = "DataSet UpdateData"
            ApplicationLog.WriteToFile(sysParams, ex, MethodStr)
            Throw New ACException(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 取数据集
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="SQL"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getDataSet(ByVal sysParams As String(), ByVal SQL As String) As DataSet
        Dim ds As DataSet = Nothing
        Try
            Select Case sysParams(6)
                Case "0"    ''odbc
                    ' Runs the given SELECT text as is and returns the result. Errors are wrapped
                    ' in ACException without being logged.
                    ds = DbUtil.GetDataSetSql(sysParams, SQL)
                Case Else   ''web
                    My.Settings.DBBase_localhost_WebService = sysParams(7)
                    Dim objWeb As New localhost.WebService()
                    ds = objWeb.GetDataSetSql(sysParams, SQL)
            End Select
        Catch ex As Exception
            Throw New ACException(ex.Message)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' 取数据集
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="strTable"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetStruct(ByVal sysParams As String(), ByVal strTable As String, Optional ByVal Sql As String = "") As DataSet
        Dim strSQL As String = ""
        ' With no Sql, the where 1=2 query returns the table's columns without rows. When Sql is
        ' given it runs instead, but the result table is still named after strTable.
        If Sql = "" Then
            strSQL = "select * from " & strTable & " WHERE 1=2"
        Else
            strSQL = Sql
        End If
        Dim ds As DataSet = Nothing
        Try
            Select Case sysParams(6)
                Case "0"    ''odbc
                    ds = DbUtil.GetDataSetTable(sysParams, strSQL, strTable)
                Case Else   ''web
                    My.Settings.DBBase_localhost_WebService = sysParams(7)
                    Dim objWeb As New localhost.WebService()
                    ds = objWeb.GetDataSetTable(sysParams, strSQL, strTable)
            End Select
            Return ds
        Catch ex As Exception
            Throw New ACException(ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' 根据不同条件生成不同的sql，并返回DataSet
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="sql"></param>
    ''' <param name="tTable"></param>
    ''' <param name="strQuery"></param>
    ''' <param name="strFieldName"></param>
    ''' <param name="strFieldValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getDataSet(ByVal sysParams As String(), ByVal sql As String,
                                      ByVal tTable As String, Optional ByVal strQuery As String = "",
                                      Optional ByVal strFieldName As String = "", Optional ByVal strFieldValue As String = "") As DataSet
        Dim ds As New DataSet
        Dim tmpFieldStr = ""
        ' strFieldName and strFieldValue are joined with a comma into one column list, and either
        ' one may be empty.
        If strFieldName <> "" Then
            tmpFieldStr = strFieldName
        End If
        If strFieldValue <> "" Then
            If tmpFieldStr <> "" Then
                tmpFieldStr = tmpFieldStr & "," & strFieldValue
            Else
                tmpFieldStr = strFieldValue
            End If
        End If

        ' Example: sql "", tTable "T_USER", strQuery "AGE>20", strFieldName "NAME" and
        ' strFieldValue "AGE" build "select * from T_USER where AGE>20", which then becomes
        ' "select NAME,AGE from T_USER where AGE>20".
        If sql = "" Then
            sql = "select * from " + tTable
        End If
        ' strQuery is appended after " where ", so a caller-supplied sql must not already contain
        ' a WHERE clause.
        If strQuery <> "" Then
            sql = sql + " where " + strQuery
        End If
        If tmpFieldStr <> "" Then
            ' Replace starts at position 1 with a count of 1, so only the first * becomes the
            ' column list. If sql contains no *, the column list has no effect.
            sql = Replace(sql, "*", tmpFieldStr, 1, 1)
        End If

        ' This overload has no Try block, so back-end errors reach the caller unwrapped and
        ' unlogged.
        Select Case sysParams(6)
            Case "0"    ''odbc
                ds = DbUtil.GetDataSetSql(sysParams, sql)
            Case Else   ''web
                My.Settings.DBBase_localhost_WebService = sysParams(7)
                Dim objWeb As New localhost.WebService()
                ds = objWeb.GetDataSetSql(sysParams, sql)
        End Select
        ' The first result table is renamed to tTable so callers can address it by that name.
        ds.Tables(0).TableName = tTable
        Return ds
    End Function

    ''' <summary>
    ''' 得到sql
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="conCol"></param>
    ''' <param name="Table"></param>
    ''' <param name="sqlTop"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function QueryData(ByVal sysParams As String(),
                                     ByVal conCol As ConditionCollection,
                                     ByVal Table As String,
                                     Optional ByVal sqlTop As String = "*",
                                     Optional ByVal sqlGroup As String = "",
                                     Optional ByVal sqlOrder As String = "") As DataSet
        Dim sql As String
        Dim condition As String
        Try
            condition = ""
            ' A Nothing conCol means no WHERE clause. Otherwise BuildSql turns the conditions into
            ' one condition string, and an empty string from it also means no WHERE clause.
            If Not (conCol Is Nothing) Then
                condition = BuildSql.BuildSqlByConditionCollection(sysParams, conCol)
            End If

            ' sqlTop is the column list placed after Select, and an empty value is treated as *.
            If sqlTop = "" Then
                sqlTop = "*"
            End If
            sql = "Select " + " " + sqlTop + "  From " + Table

            ' sqlGroup and sqlOrder are appended verbatim, so they must carry their own GROUP BY
            ' and ORDER BY keywords. For example, Table "T", no conditions, sqlTop "A,B" and
            ' sqlOrder "order by A" give "Select  A,B  From T  order by A".
            If condition = "" Then
                sql = sql.Trim + " " + sqlGroup + " " + sqlOrder
            Else
                sql = sql.Trim + " WHERE " + condition + " " + sqlGroup + " " + sqlOrder
            End If
            ' An ACException from getDataSet is caught below, logged and wrapped again.
            Return getDataSet(sysParams, sql)

        Catch ex As Exception
            Dim MethodStr As String = "DataSet QueryData"
            ApplicationLog.WriteToFile(sysParams, ex, MethodStr)
            Throw New ACException(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 根据不同条件生成不同的sql，并删除记录
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="Table"></param>
    ''' <param name="Field"></param>
    ''' <param name="Value"></param>
    ''' <param name="BooNumber"></param>
    ''' <param name="Query"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DelData(ByVal sysParams As String(), ByVal Table As String, ByVal Field As String, ByVal Value As String, Optional ByVal BooNumber As Boolean = False, Optional ByVal Query As String = "") As Integer
        Dim sql As String
        Dim tablePrefix As String
        Try
            Dim result As Integer = 0
            ' When the connection text in sysParams(2) contains "Provider", the statement is
            ' written as "delete * from"; otherwise it is written as "delete from".
            If sysParams(2).IndexOf("Provider") >= 0 Then
                tablePrefix = " * "
            Else
                tablePrefix = " "
            End If
            ' A non-empty Query takes over, and Field, Value and BooNumber are ignored. Because
            ' Query follows "where 1=1 ", it must start with a connector, for example "and
            ' STATUS=0".
            If Query = "" Then
                If Not BooNumber Then
                    ' Text values are quoted with single quotes doubled, so a'b becomes 'a''b'.
                    sql = "delete" + tablePrefix + "from " + Table + " where " + Field + "='" + Replace(Value, "'", "''") + "'"
                Else
                    Dim numValue As Decimal
                    ' Numbers are parsed with the invariant culture and written back from the
                    ' Decimal, so "1,234.50" becomes 1234.50. Text that is not a number raises an
                    ' ArgumentException, which the Catch below logs and rethrows as an
                    ' ACException.
                    If Not Decimal.TryParse(Value, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, numValue) Then
                        Throw New ArgumentException("Value is not a number: " & Value, "Value")
                    End If
                    sql = "delete" + tablePrefix + "from " + Table + " where " + Field + "=" + numValue.ToString(Globalization.CultureInfo.InvariantCulture)
                End If
            Else
                sql = "delete" + tablePrefix + "from " + Table + " where 1=1 " + Query
            End If


            ' The result starts at 0 and is replaced by the Integer that the chosen back end's
            ' ExecuteSql reports.
            Select Case sysParams(6)
                Case "0"    ''odbc
                    result = DbUtil.ExecuteSql(sysParams, sql)
                Case Else   ''web
                    My.Settings.DBBase_localhost_WebService = sysParams(7)
                    Dim objWeb As New localhost.WebService()
                    result = objWeb.ExecuteSql(sysParams, sql)
            End Select

            Return result
        Catch ex As Exception
            Dim MethodStr As String = "DataSet DelData"
            ApplicationLog.WriteToFile(sysParams, ex, MethodStr)
            Throw New ACException(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 执行SQL语句Update,Insert,Delete
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="sql"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteSql(ByVal sysParams As String(), ByVal Sql As String) As Integer
        Dim reslut As Integer
        Try
            reslut = 0
            ' Runs a statement on the chosen back end and returns its Integer result; DoWithTIDF
            ' uses this method to write the TIDF counter.
            Select Case sysParams(6)
                Case "0"    ''odbc
                    reslut = DbUtil.ExecuteSql(sysParams, Sql)
                Case Else   ''web
                    My.Settings.DBBase_localhost_WebService = sysParams(7)
                    Dim objWeb As New localhost.WebService()
                    reslut = objWeb.ExecuteSql(sysParams, Sql)
            End Select
            Return reslut
        Catch ex As Exception
            Dim MethodStr As String = "Public Shared Function ExecuteSql(ByVal sysParams As String(), ByVal Sql As String) As Integer"
            ApplicationLog.WriteToFile(sysParams, ex, MethodStr)
            Throw New ACException(ex.Message)
        End Try
    End Function

End Class
