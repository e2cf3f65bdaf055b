Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text
Imports Microsoft.VisualBasic

''' <summary>
''' Wraps ADO.NET data access in shared helpers that read a connection string from index 2 of a
''' parameter array. If that string contains "Provider", the helper uses OleDb; otherwise it uses
''' SqlClient. Each database helper opens its own connection, runs one command, query or adapter
''' fill, and closes the connection in a Finally block. GetDataReader is the exception: the returned
''' reader owns the connection. Paging uses either the adapter's start-record Fill or row copies
''' from a loaded DataSet. The other helpers build SQL text, such as quoted literals, IN lists and
''' AND-joined conditions, with values rendered by GetFieldValue.
''' </summary>
Public Class DbUtil

#Region "执行非查询SQL语句，返回受影响的行数"
    ''' <summary>
    ''' Runs a non-query statement and returns the affected-row count from ExecuteNonQuery. The
    ''' Provider test is case-sensitive, so only a connection string with that exact spelling takes
    ''' the OleDb branch.
    ''' </summary>
    Public Shared Function ExecuteSql(ByVal sysParams() As String, ByVal sql As String) As Integer
        Dim srcNameConstr As String = sysParams(2)
        If srcNameConstr.IndexOf("Provider") >= 0 Then
            Dim srcNameConn As New OleDb.OleDbConnection(srcNameConstr)
            Try
                srcNameConn.Open()
                Dim srcNameCmd As New OleDbCommand(sql, srcNameConn)
                Return srcNameCmd.ExecuteNonQuery
            Finally
                ' The State check means the Finally closes only a connection that Open actually
                ' opened. If Open throws, the exception goes straight to the caller.
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        Else
            Dim srcNameConn As New SqlConnection(srcNameConstr)
            Try
                srcNameConn.Open()
                Dim srcNameCmd As New SqlCommand(sql, srcNameConn)
                Return srcNameCmd.ExecuteNonQuery
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        End If
        'sql 要执行的sql语句
    End Function
#End Region

#Region "执行SQL语句，返回第一行第一列的数据"
    ''' <summary>
    ''' Returns the first column of the first row. With no rows the result is Nothing, and a
    ''' database NULL comes back as DBNull.Value, so callers must check for both before converting.
    ''' </summary>
    Public Shared Function ExecuteScalar(ByVal sysParams() As String, ByVal sql As String) As Object
        Dim srcNameConstr As String = sysParams(2)
        If srcNameConstr.IndexOf("Provider") >= 0 Then
            Dim srcNameConn As New OleDb.OleDbConnection(srcNameConstr)
            Try
                srcNameConn.Open()
                Dim srcNameCmd As New OleDbCommand(sql, srcNameConn)
                Return srcNameCmd.ExecuteScalar
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        Else
            Dim srcNameConn As New SqlConnection(srcNameConstr)
            Try
                srcNameConn.Open()
                Dim srcNameCmd As New SqlCommand(sql, srcNameConn)
                Return srcNameCmd.ExecuteScalar
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        End If
        'sql 要执行的sql语句
    End Function
#End Region

#Region "获取分页数据集"
    ''' <summary>
    ''' Loads one page of a free-form query into a table named tableName. startTemp is the
    ''' zero-based row to begin at: pageSize 20 and pageNo 3 give 20*(3-1)=40, so rows 40 to 59 are
    ''' kept. pageNo must be at least 1, since a negative start makes Fill throw.
    ''' </summary>
    Public Shared Function GetDataSetPageNo(ByVal sysParams() As String, ByVal sql As String, ByVal tableName As String, ByVal pageSize As Integer, ByVal pageNo As Integer) As DataSet
        Dim srcNameConstr As String = sysParams(2)
        Dim myds As New DataSet
        Dim startTemp As Integer
        startTemp = pageSize * (pageNo - 1)
        If (srcNameConstr.IndexOf("Provider") >= 0) Then
            Dim srcNameConn As New OleDbConnection(srcNameConstr)
            Try
                srcNameConn.Open()
                Dim srcNameDa As New OleDbDataAdapter(sql, srcNameConn)
                ' The adapter still reads the skipped rows from the server and discards them, so a
                ' late page costs as much reading as all the rows before it.
                srcNameDa.Fill(myds, startTemp, pageSize, tableName)
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        Else
            Dim srcNameConn As New SqlConnection(srcNameConstr)
            Try
                srcNameConn.Open()
                Dim srcNameDa As New SqlDataAdapter(sql, srcNameConn)
                srcNameDa.Fill(myds, startTemp, pageSize, tableName)
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        End If
        Return myds
    End Function
#End Region

#Region "获取分页数据集"
    ''' <summary>
    ''' Pages rows already in memory instead of querying again. Only ds.Tables(0) is paged; the
    ''' clone carries the schema of every table but no rows. An empty first table returns the same
    ''' ds object, not a copy.
    ''' </summary>
    Public Shared Function GetDataSetPage(ByVal sysParams() As String, ByVal ds As DataSet, ByVal pageSize As Integer, ByVal pageNo As Integer) As DataSet
        Dim iRecordSet As Integer
        iRecordSet = ds.Tables(0).Rows.Count
        If iRecordSet = 0 Then
            Return ds
        End If
        Dim iBegin As Integer
        Dim iEnd As Integer
        Dim i As Integer
        Dim newds As DataSet = ds.Clone
        Dim newdr As DataRow
        ' With 45 rows, pageSize 20 and pageNo 3, iBegin is 40, and since 60 exceeds 45, iEnd
        ' becomes 44, so rows 40 to 44 are copied. A page past the end, such as pageNo 4, gives
        ' iBegin 60, which is above iEnd 44, so the loop never runs and the page is empty.
        iBegin = pageSize * (pageNo - 1)
        iEnd = IIf(pageSize * pageNo > iRecordSet, iRecordSet - 1, pageSize * pageNo - 1)
        For i = iBegin To iEnd
            newdr = newds.Tables(0).NewRow
            ' The values are copied into a fresh row because a DataRow belongs to one table and
            ' cannot be added to the clone directly. The copied rows are in Added state.
            newdr.ItemArray = ds.Tables(0).Rows(i).ItemArray
            newds.Tables(0).Rows.Add(newdr)
        Next i
        Return newds
    End Function
#End Region

#Region "根据数据库连接获取数据表名数据集"
    ''' <summary>
    ''' Fills the query result into a table named tName. Because the connection is already open when
    ''' Fill starts, the adapter leaves it open and the Finally closes it.
    ''' </summary>
    Public Shared Function GetDataSetTable(ByVal sysParams() As String, ByVal sql As String, ByVal tName As String) As DataSet
        Dim dsDbStructure As New DataSet
        Dim srcNameConstr As String = sysParams(2).ToString
        If srcNameConstr.IndexOf("Provider") >= 0 Then
            Dim srcNameConn As New OleDb.OleDbConnection(srcNameConstr)
            Try
                srcNameConn.Open()
                Dim srcNameDa As OleDbDataAdapter
                srcNameDa = New OleDbDataAdapter(sql, srcNameConn)
                srcNameDa.Fill(dsDbStructure, tName)
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        Else
            Dim srcNameConn As New SqlConnection(srcNameConstr)
            Try
                srcNameConn.Open()
                Dim srcNameDa As SqlDataAdapter
                srcNameDa = New SqlDataAdapter(sql, srcNameConn)
                srcNameDa.Fill(dsDbStructure, tName)
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        End If
        Return dsDbStructure
        'sql 查询sql
        'tName 表名
    End Function
#End Region

#Region "查询获取数据集"
    ''' <summary>
    ''' Fills the query result without a table name, so result sets land in tables named Table,
    ''' Table1 and so on.
    ''' </summary>
    Public Shared Function GetDataSetSql(ByVal sysParams() As String, ByVal sql As String) As DataSet
        Dim srcNameConstr As String = sysParams(2)
        Dim dsDbStructure As New DataSet
        If srcNameConstr.IndexOf("Provider") >= 0 Then
            Dim srcNameConn As New OleDbConnection(srcNameConstr)
            Try
                srcNameConn.Open()
                Dim srcNameDa As OleDbDataAdapter
                srcNameDa = New OleDbDataAdapter(sql, srcNameConn)
                srcNameDa.Fill(dsDbStructure)
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        Else
            Dim srcNameConn As New SqlConnection(srcNameConstr)
            Try
                srcNameConn.Open()
                Dim srcNameDa As SqlDataAdapter
                srcNameDa = New SqlDataAdapter(sql, srcNameConn)
                srcNameDa.Fill(dsDbStructure)
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        End If
        Return dsDbStructure
        '  sql sql语句
    End Function

    ''' <summary>
    ''' Overload that takes the connection string directly instead of reading sysParams(2). The same
    ''' Provider test picks the provider.
    ''' </summary>
    Public Shared Function GetDataSetSql(ByVal conString As String, ByVal sql As String) As DataSet
        Dim dsDbStructure As New DataSet
        If conString.IndexOf("Provider") >= 0 Then
            Dim srcNameConn As New OleDbConnection(conString)
            Try
                srcNameConn.Open()
                Dim srcNameDa As OleDbDataAdapter
                srcNameDa = New OleDbDataAdapter(sql, srcNameConn)
                srcNameDa.Fill(dsDbStructure)
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        Else
            Dim srcNameConn As New SqlConnection(conString)
            Try
                srcNameConn.Open()
                Dim srcNameDa As SqlDataAdapter
                srcNameDa = New SqlDataAdapter(sql, srcNameConn)
                srcNameDa.Fill(dsDbStructure)
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        End If
        Return dsDbStructure
    End Function
#End Region

#Region "获取数据集"
    ''' <summary>
    ''' Returns an open reader opened with CloseConnection, so closing the reader also closes its
    ''' connection. The caller owns the reader and must close it, as GetDbDateTime does.
    ''' </summary>
    Public Shared Function GetDataReader(ByVal sysParams() As String, ByVal sql As String) As IDataReader
        Dim srcNameConstr As String = sysParams(2)
        If srcNameConstr.IndexOf("Provider") >= 0 Then
            Dim srcNameConn As New OleDbConnection(srcNameConstr)
            Dim srcNameCmd As New OleDbCommand(sql, srcNameConn)
            ' Open sits outside the Try because a failed Open leaves no open connection to close.
            ' If ExecuteReader fails, the Catch closes the connection, which no reader owns yet,
            ' and rethrows.
            srcNameConn.Open()
            Try
                Return srcNameCmd.ExecuteReader(CommandBehavior.CloseConnection)
            Catch
                srcNameConn.Close()
                Throw
            End Try
        Else
            Dim srcNameConn As New SqlConnection(srcNameConstr)
            Dim srcNameCmd As New SqlCommand(sql, srcNameConn)
            srcNameConn.Open()
            Try
                Return srcNameCmd.ExecuteReader(CommandBehavior.CloseConnection)
            Catch
                srcNameConn.Close()
                Throw
            End Try
        End If
        'sql 要执行的sql语句
    End Function
#End Region

#Region "执行存储过程"
    ''' <summary>
    ''' Runs a stored procedure for its side effects. It returns True whenever it completes; any
    ''' database error surfaces as an exception rather than as False.
    ''' </summary>
    Public Shared Function ExecuteSP(ByVal sysParams() As String, ByVal spName As String, ByVal paramCol() As SqlParameter) As Boolean
        Dim srcNameConstr As String = sysParams(2)
        If srcNameConstr.IndexOf("Provider") >= 0 Then
            Dim srcNameConn As New OleDbConnection(srcNameConstr)
            Dim srcNameCmd As New OleDbCommand
            srcNameCmd.CommandType = CommandType.StoredProcedure
            srcNameCmd.CommandText = spName
            srcNameCmd.Connection = srcNameConn
            ' OleDb cannot take SqlParameter objects, so each one is copied into an
            ' OleDbParameter. OleDb binds procedure parameters by position, so on this branch
            ' paramCol must follow the procedure's parameter order.
            For Each sp As SqlParameter In paramCol
                srcNameCmd.Parameters.Add(ToOleDbParameter(sp))
            Next
            Try
                srcNameConn.Open()
                srcNameCmd.ExecuteNonQuery()
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        Else
            Dim srcNameConn As New SqlConnection(srcNameConstr)
            Dim srcNameCmd As New SqlCommand
            srcNameCmd.CommandType = CommandType.StoredProcedure
            srcNameCmd.CommandText = spName
            srcNameCmd.Connection = srcNameConn
            For Each sp As SqlParameter In paramCol
                ' The caller's own SqlParameter objects are attached here, so output and return
                ' values written by the procedure can be read from them after the call.
                srcNameCmd.Parameters.Add(sp)
            Next
            Try
                srcNameConn.Open()
                srcNameCmd.ExecuteNonQuery()
            Finally
                If srcNameConn.State = ConnectionState.Open Then
                    srcNameConn.Close()
                End If
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Copies only the name, value, direction and size; the OleDb type is inferred from the value.
    ''' Output values written by the procedure land in this new object, not in the caller's
    ''' SqlParameter.
    ''' </summary>
    Private Shared Function ToOleDbParameter(ByVal sp As SqlParameter) As OleDbParameter
        Dim op As New OleDbParameter(sp.ParameterName, sp.Value)
        op.Direction = sp.Direction
        op.Size = sp.Size
        Return op
    End Function
#End Region

#Region "调用存储获取数据集"
    ''' <summary>
    ''' Fills every result set the procedure returns into myds, as tables Table, Table1 and so on.
    ''' Parameters are converted the same way ExecuteSP converts them.
    ''' </summary>
    Public Shared Function CreateSPDataSetCol(ByVal SysParams() As String, ByVal mySPName As String, ByVal paramCol() As SqlParameter) As DataSet
        Dim srcNameConstr As String = SysParams(2)
        Dim myds As New DataSet
        If srcNameConstr.IndexOf("Provider") >= 0 Then
            Dim srcNameConn As New OleDbConnection(srcNameConstr)
            ' Open is called before the Try, so a failed Open leaves nothing to close. Once the
            ' connection is open, the Finally closes it whether Fill succeeds or not.
            srcNameConn.Open()
            Try
                Dim srcNameDa As New OleDbDataAdapter
                Dim srcNameCmd As New OleDbCommand(mySPName, srcNameConn)
                srcNameCmd.CommandType = CommandType.StoredProcedure
                For Each sp As SqlParameter In paramCol
                    srcNameCmd.Parameters.Add(ToOleDbParameter(sp))
                Next
                srcNameDa.SelectCommand = srcNameCmd
                srcNameDa.Fill(myds)
            Finally
                srcNameConn.Close()
            End Try
        Else
            Dim srcNameConn As New SqlConnection(srcNameConstr)
            srcNameConn.Open()
            Try
                Dim srcNameDa As New SqlDataAdapter
                Dim srcNameCmd As New SqlCommand(mySPName, srcNameConn)
                srcNameCmd.CommandType = CommandType.StoredProcedure
                For Each sp As SqlParameter In paramCol
                    srcNameCmd.Parameters.Add(sp)
                Next
                srcNameDa.SelectCommand = srcNameCmd
                srcNameDa.Fill(myds)
            Finally
                srcNameConn.Close()
            End Try
        End If
        Return myds
    End Function

    ''' <summary>
    ''' Stored-procedure counterpart of GetDataSetPageNo with the same start calculation. For
    ''' example, pageSize 10 and pageNo 2 give start 10, so rows 10 to 19 are filled into tableName.
    ''' </summary>
    Public Shared Function CreateSPDataSetTable(ByVal SysParams() As String, ByVal mySPName As String, ByVal paramCol() As SqlParameter, ByVal tableName As String, ByVal pageSize As Integer, ByVal pageNo As Integer) As DataSet
        Dim srcNameConstr As String = SysParams(2)
        Dim myds As New DataSet
        If srcNameConstr.IndexOf("Provider") >= 0 Then
            Dim srcNameConn As New OleDbConnection(srcNameConstr)
            srcNameConn.Open()
            Try
                Dim srcNameDa As New OleDbDataAdapter
                Dim srcNameCmd As New OleDbCommand(mySPName, srcNameConn)
                srcNameCmd.CommandType = CommandType.StoredProcedure
                For Each sp As SqlParameter In paramCol
                    srcNameCmd.Parameters.Add(ToOleDbParameter(sp))
                Next
                srcNameDa.SelectCommand = srcNameCmd
                Dim startTemp As Integer
                startTemp = pageSize * (pageNo - 1)
                srcNameDa.Fill(myds, startTemp, pageSize, tableName)
            Finally
                srcNameConn.Close()
            End Try
        Else
            Dim srcNameConn As New SqlConnection(srcNameConstr)
            srcNameConn.Open()
            Try
                Dim srcNameDa As New SqlDataAdapter
                Dim srcNameCmd As New SqlCommand(mySPName, srcNameConn)
                srcNameCmd.CommandType = CommandType.StoredProcedure
                For Each sp As SqlParameter In paramCol
                    srcNameCmd.Parameters.Add(sp)
                Next
                srcNameDa.SelectCommand = srcNameCmd
                Dim startTemp As Integer
                startTemp = pageSize * (pageNo - 1)
                srcNameDa.Fill(myds, startTemp, pageSize, tableName)
            Finally
                srcNameConn.Close()
            End Try
        End If
        Return myds
    End Function
#End Region

#Region "适配器通用更新数据库函数"
    ''' <summary>
    ''' Writes the changes of every table in ds back to the database table of the same name. For
    ''' each table it builds a schema-only SELECT, lets a command builder derive INSERT, UPDATE and
    ''' DELETE commands from it, then merges the changes in and applies them. Tables run one after
    ''' another with no shared transaction, so tables updated before a failure stay updated.
    ''' </summary>
    Public Shared Function CommonManipulate(ByVal sysParams() As String, ByVal ds As DataSet) As Boolean
        Dim srcNameConstr As String = sysParams(2)
        Dim dt As DataTable
        For Each dt In ds.Tables
            Dim tName As String = dt.TableName
            Dim sqlTemp As String = "SELECT "
            Dim dc As DataColumn
            For Each dc In dt.Columns
                sqlTemp = sqlTemp & dc.ColumnName
                sqlTemp = sqlTemp & ","
            Next
            ' Strips the trailing comma. For columns Id and Name of table Users, the result is
            ' SELECT Id,Name FROM Users WHERE 1=2.
            sqlTemp = sqlTemp.Substring(0, sqlTemp.Length - 1)
            ' WHERE 1=2 matches no rows, so the query yields only column and key information. The
            ' command builder needs key columns in that information to produce update and delete
            ' commands.
            sqlTemp = sqlTemp & " FROM " & tName & " WHERE 1=2"
            If srcNameConstr.IndexOf("Provider") >= 0 Then
                Dim srcNameConn As New OleDbConnection(srcNameConstr)
                Dim srcNameDa As New OleDbDataAdapter
                Dim srcNameCmd As New OleDbCommand(sqlTemp, srcNameConn)
                srcNameDa.SelectCommand = srcNameCmd

                Dim srcNameCb As New OleDbCommandBuilder(srcNameDa)
                ' Brackets quote table and column names in the generated commands, so names with
                ' spaces or reserved words work there. The hand-built SELECT above leaves them
                ' unquoted.
                srcNameCb.QuotePrefix = "["
                srcNameCb.QuoteSuffix = "]"
                srcNameDa.InsertCommand = srcNameCb.GetInsertCommand
                srcNameDa.UpdateCommand = srcNameCb.GetUpdateCommand
                srcNameDa.DeleteCommand = srcNameCb.GetDeleteCommand
                Dim srcNameDs As New DataSet
                ' Fill creates an empty table with the right schema under tName. Merge then copies
                ' the caller's rows in with their row states, so Update sees them as added,
                ' modified or deleted.
                srcNameDa.Fill(srcNameDs, tName)
                srcNameDs.Merge(ds)
                Try
                    srcNameConn.Open()
                    srcNameDa.Update(srcNameDs, tName)
                    srcNameConn.Close()
                Catch ex As DBConcurrencyException
                    srcNameConn.Close()
                    Return False
                Finally
                    srcNameConn.Close()
                    srcNameDa.Dispose()
                End Try
            Else
                Dim srcNameConn As New SqlConnection(srcNameConstr)
                Dim srcNameDa As New SqlDataAdapter
                Dim srcNameCmd As New SqlCommand(sqlTemp, srcNameConn)
                srcNameDa.SelectCommand = srcNameCmd
                Dim srcNameCb As New SqlCommandBuilder(srcNameDa)
                srcNameCb.QuotePrefix = "["
                srcNameCb.QuoteSuffix = "]"
                srcNameDa.InsertCommand = srcNameCb.GetInsertCommand
                srcNameDa.UpdateCommand = srcNameCb.GetUpdateCommand
                srcNameDa.DeleteCommand = srcNameCb.GetDeleteCommand
                Dim srcNameDs As New DataSet
                srcNameDa.Fill(srcNameDs, tName)
                srcNameDs.Merge(ds)
                Try
                    srcNameConn.Open()
                    srcNameDa.Update(srcNameDs, tName)
                    srcNameConn.Close()
                Catch ex As DBConcurrencyException
                    srcNameConn.Close()
                    Return False
                Finally
                    srcNameConn.Close()
                    srcNameDa.Dispose()
                End Try
            End If
        Next
        Return True
        'ds 数据集
    End Function
#End Region

#Region "生成sql关联表名语句"
    ''' <summary>
    ''' Joins one name=value condition per field with AND, for use after WHERE. Values are rendered
    ''' by GetFieldValue with an empty format, so string, number and date values are quoted, and
    ''' FldColumns values go through SqlValue.
    ''' </summary>
    Public Shared Function BuildAndSqlWhere(ByVal sysParams() As String, ByVal fldCol As FieldCollection) As String
        Dim myStr As New StringBuilder(100)
        Dim fld As Field
        For Each fld In fldCol
            myStr.Append(" AND ")
            myStr.Append(fld.FldName)
            myStr.Append("=")
            myStr.Append(GetFieldValue(fld.FldDataType, fld.FldValue.ToString, ""))
        Next
        ' Drops the leading " AND ", which is five characters. Fields A (string x) and B (column
        ' 3) give " AND A='x' AND B=3", which becomes "A='x' AND B=3". An empty collection leaves
        ' nothing to remove, so Remove throws.
        myStr.Remove(0, 5)
        Return myStr.ToString.Trim
    End Function
#End Region

#Region "生成sql字符串"
    ''' <summary>
    ''' Makes a quoted SQL literal by doubling each single quote, so O'Brien becomes 'O''Brien'.
    ''' </summary>
    Public Shared Function SqlStr(ByVal stringValue As String) As String
        stringValue = stringValue.Replace("'", "''")
        Return "'" & stringValue & "'"
    End Function
    ''' <summary>
    ''' Quotes exactly like SqlStr and adds no wildcards, so any % or _ must already be in the
    ''' value.
    ''' </summary>
    Public Shared Function SqlLike(ByVal stringValue As String) As String
        Return SqlStr(stringValue)
    End Function
    ''' <summary>
    ''' Leaves booleans and plain invariant-culture decimals unquoted and quotes everything else.
    ''' "True" and "-12.5" stay as they are, while "1,000" (thousands separators are not allowed)
    ''' and "abc" become quoted literals. Surrounding spaces are accepted by the parse and kept in
    ''' the returned text.
    ''' </summary>
    Private Shared Function SqlValue(ByVal value As String) As String
        Dim b As Boolean
        Dim d As Decimal
        If Boolean.TryParse(value, b) OrElse Decimal.TryParse(value, NumberStyles.AllowLeadingWhite Or NumberStyles.AllowTrailingWhite Or NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, d) Then
            Return value
        End If
        Return SqlStr(value)
    End Function
    ''' <summary>
    ''' Turns a comma-separated list into a parenthesised IN list. Blank input gives ('') so the IN
    ''' clause stays valid, and text that already starts with "(" is returned untouched.
    ''' </summary>
    Public Shared Function SqlIn(ByVal stringValue As String, ByVal datatype As FieldDataType) As String
        If (stringValue.Trim <> "") Then
            If (stringValue.Trim.Substring(0, 1) <> "(") Then
                Select Case datatype
                    Case FieldDataType.FldString, FieldDataType.FldDateTime
                        ' Text that already starts with a quote is treated as pre-quoted and
                        ' returned as is. Otherwise each comma part is quoted without trimming, so
                        ' "a, b" becomes ('a',' b').
                        If (stringValue.Trim.Substring(0, 1) <> "'") Then
                            Dim parts() As String = stringValue.Trim.Split(","c)
                            For i As Integer = 0 To parts.Length - 1
                                parts(i) = SqlStr(parts(i))
                            Next
                            stringValue = "(" & String.Join(",", parts) & ")"
                        End If
                    Case Else
                        ' For other types, each part goes through SqlValue, so "1,2,x" becomes
                        ' (1,2,'x').
                        Dim parts() As String = stringValue.Trim.Split(","c)
                        For i As Integer = 0 To parts.Length - 1
                            parts(i) = SqlValue(parts(i))
                        Next
                        stringValue = "(" & String.Join(",", parts) & ")"
                End Select
            End If
        Else
            stringValue = "('')"
        End If
        Return stringValue
    End Function

#End Region

#Region "获取字段的值 Predicate查询使用运算符"
    ''' <summary>
    ''' Renders one value for a condition based on its type and operator format. The format is
    ''' lower-cased, so "LIKE" and "like" match alike. The like and notlike formats render the same
    ''' text, as do in and notin, because the caller writes the operator itself. A dataType that
    ''' matches no case returns an empty string.
    ''' </summary>
    Private Shared Function GetFieldValue(ByVal dataType As FieldDataType, ByVal fldValue As String, ByVal sFormat As String) As String
        Dim strVal As String = ""
        sFormat = sFormat.ToLower
        Select Case dataType
            Case FieldDataType.FldDateTime
                strVal = SqlStr(fldValue)
            Case FieldDataType.FldString
                If sFormat = "like" Then
                    strVal = SqlLike(fldValue)
                ElseIf sFormat = "notlike" Then
                    strVal = SqlLike(fldValue)
                ElseIf sFormat = "in" Then
                    strVal = SqlIn(fldValue, dataType)
                ElseIf sFormat = "notin" Then
                    strVal = SqlIn(fldValue, dataType)
                Else
                    strVal = SqlStr(fldValue)
                End If
            Case FieldDataType.FldNumber
                If sFormat = "in" Then
                    strVal = SqlIn(fldValue, dataType)
                ElseIf sFormat = "notin" Then
                    strVal = SqlIn(fldValue, dataType)
                Else
                    ' Outside IN, numbers are quoted as strings, whereas SqlValue may leave
                    ' FldColumns values bare.
                    strVal = SqlStr(fldValue)
                End If
            Case FieldDataType.FldColumns
                If sFormat = "in" Then
                    strVal = SqlIn(fldValue, dataType)
                ElseIf sFormat = "notin" Then
                    strVal = SqlIn(fldValue, dataType)
                Else
                    strVal = SqlValue(fldValue)
                End If
        End Select
        Return strVal
    End Function
#End Region

#Region "生成sql不等于关联表名语句"
    ''' <summary>
    ''' Works like BuildAndSqlWhere but uses &lt;&gt; in each condition. Because the conditions are
    ''' joined with AND, the result matches only rows that differ in every listed field. An empty
    ''' collection throws the same way.
    ''' </summary>
    Public Shared Function BuildAndSqlWhereNotEqual(ByVal sysParams() As String, ByVal fldCol As FieldCollection) As String
        Dim myStr As New StringBuilder(100)
        Dim fld As Field
        For Each fld In fldCol
            myStr.Append(" AND ")
            myStr.Append(fld.FldName)
            myStr.Append("<>")
            myStr.Append(GetFieldValue(fld.FldDataType, fld.FldValue.ToString, ""))
        Next
        myStr.Remove(0, 5)
        Return myStr.ToString.Trim
    End Function
#End Region

#Region "获取数据库时间"
    ''' <summary>
    ''' Reads the database server's clock, using now() on the OleDb branch and GetDate() on the
    ''' SqlClient branch. If the query returns no row, the local machine time is returned instead.
    ''' </summary>
    Public Shared Function GetDbDateTime(ByVal sysParams() As String) As DateTime
        Dim TheReader As IDataReader = Nothing
        Try
            If sysParams(2).IndexOf("Provider") >= 0 Then
                TheReader = GetDataReader(sysParams, "SELECT now()")
            Else
                TheReader = GetDataReader(sysParams, "SELECT GetDate()")
            End If
            If TheReader.Read Then
                Return CType(TheReader.GetDateTime(0), DateTime)
            Else
                Return DateTime.Now
            End If
        Finally
            ' Closing the reader also closes its connection, because GetDataReader opened it with
            ' CloseConnection. If GetDataReader threw, TheReader is still Nothing and nothing
            ' needs closing.
            If Not TheReader Is Nothing Then
                If Not TheReader.IsClosed Then
                    TheReader.Close()
                End If
            End If
        End Try
    End Function
#End Region
End Class
