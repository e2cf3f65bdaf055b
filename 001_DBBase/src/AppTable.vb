''' <summary>
''' Reads configuration rows through the same sysParams(6) switch between DbUtil and the web service
''' proxy. One method looks up a table's ID column in TIDF for the current site, and the other
''' fetches stored SQL text from TB_SQL by code.
''' </summary>
Public Class AppTable
    ''' <summary>
    ''' 得到表中的主键字段名
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="TableName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetRecordIDField(ByVal sysParams As String(), ByVal TableName As String) As String
        Dim IDField As String = ""
        '1、定义sql语句
        Dim sql As String = "Select IDF_COL From TIDF Where IDF_TABLE = '" & Replace(TableName, "'", "''") & "' And IDF_SITE = '" & Replace(sysParams(0).Trim, "'", "''") & "'"
        '2、得到主键名
        Dim ds As DataSet = Nothing

        Select Case sysParams(6)
            Case "0"    ''odbc
                ds = DbUtil.GetDataSetTable(sysParams, sql, TableName)
            Case Else   ''web
                My.Settings.DBBase_localhost_WebService = sysParams(7)
                Dim objWeb As New localhost.WebService()
                ds = objWeb.GetDataSetTable(sysParams, sql, TableName)
        End Select

        ' Returns "" when TIDF has no row for this table and the trimmed site sysParams(0). When
        ' there are several rows, only the first is used.
        If ds.Tables(0).Rows.Count > 0 Then
            IDField = ds.Tables(0).Rows(0).Item("IDF_COL").ToString.Trim
        End If
        Return IDField
    End Function

    ''' <summary>
    ''' 得到配置SQL文
    ''' </summary>
    ''' <param name="sysParams"></param>
    ''' <param name="SQL_CODE"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getDoSql(ByVal sysParams As String(), ByVal SQL_CODE As String) As String
        Dim sql As String = ""
        '1、定义sql语句
        Dim sql1 As String = "Select SQL_VALUE From TB_SQL Where SQL_CODE = '" & Replace(SQL_CODE, "'", "''") & "'"
        '2、得到SQL
        Dim ds As DataSet = Nothing

        Select Case sysParams(6)
            Case "0"    ''odbc
                ds = DbUtil.GetDataSetSql(sysParams, sql1)
            Case Else   ''web
                My.Settings.DBBase_localhost_WebService = sysParams(7)
                Dim objWeb As New localhost.WebService()
                ds = objWeb.GetDataSetSql(sysParams, sql1)
        End Select

        ' An unknown SQL_CODE gives an empty string. Otherwise the first row's SQL_VALUE is
        ' returned with surrounding spaces trimmed.
        If ds.Tables(0).Rows.Count > 0 Then
            sql = ds.Tables(0).Rows(0).Item("SQL_VALUE").ToString.Trim
        End If
        Return sql
    End Function

End Class
