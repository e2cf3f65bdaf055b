Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient

''' <summary>
''' Issues IDs from per-column counters in table TIDF, where each row holds a prefix, suffix, padded
''' length, current value and step. Reads and writes go through DbUtil when SysParams(6) is "0" and
''' through the web service otherwise.
''' </summary>
Public Class IDGenerator

    Private Shared Function GetColIDData(ByVal SysParams() As String, ByVal ColID As String) As DataSet
        Dim Sql As String
        Sql = "SELECT IDF_PREFIX, IDF_SUFFIX, IDF_LENGTH, IDF_VALUE, IDF_STEP "
        Sql = Sql & " FROM TIDF "
        Sql = Sql & " WHERE IDF_COL = '{0}' "
        ' Single quotes in ColID are doubled before it is placed inside the quoted literal.
        Sql = String.Format(Sql, Replace(ColID, "'", "''"))
        ' "0" selects direct database access; any other value sends the same SQL to the web
        ' service whose address is in SysParams(7).
        Select Case SysParams(6)
            Case "0"
                Return DbUtil.GetDataSetSql(SysParams, Sql)
            Case Else
                My.Settings.DBBase_localhost_WebService = SysParams(7)
                Dim WS As New localhost.WebService()
                Return WS.GetDataSetSql(SysParams, Sql)
        End Select
    End Function

    ''' <summary>
    ''' Steps the counter only while it still holds OldValue. Returns False when another client
    ''' stepped it first, so the caller reads it again.
    ''' </summary>
    Private Shared Function UpdateData(ByVal SysParams() As String, ByVal ColID As String, ByVal OldValue As Integer, ByVal Sequence As Integer) As Boolean
        Dim Sql As String
        Dim Count As Integer
        Sql = "UPDATE TIDF"
        Sql = Sql & " SET IDF_VALUE  = {0} "
        Sql = Sql & " WHERE IDF_COL = '{1}' AND IDF_VALUE = {2} "
        Sql = String.Format(Sql, Sequence, Replace(ColID, "'", "''"), OldValue)
        Select Case SysParams(6)
            Case "0"
                Count = DbUtil.ExecuteSql(SysParams, Sql)
            Case Else
                My.Settings.DBBase_localhost_WebService = SysParams(7)
                Dim WS As New localhost.WebService()
                Count = WS.ExecuteSql(SysParams, Sql)
        End Select
        ' More than one changed row means TIDF holds duplicate rows for this column, which is
        ' raised as an ACException. Zero rows yields False.
        If Count > 1 Then
            Throw New ACException(SysParams, "01.001.00008")
        End If
        Return Count = 1
    End Function

    ''' <summary>
    ''' Returns the prefix, then value plus step left-padded with zeros to IDF_LENGTH, then the
    ''' suffix. E.g. prefix "A", value 12, step 1, length 4 and an empty suffix give "A0013", and
    ''' IDF_VALUE becomes 13. With no TIDF row for ColID, nothing is stored and the defaults give
    ''' "0002".
    ''' </summary>
    Public Shared Function GenerateID(ByVal SysParams() As String, ByVal ColID As String) As String
        Dim ds As DataSet
        Dim dr As DataRow
        Dim idseq As Integer
        Dim intStep As Integer
        Dim intlength As Integer
        Dim strPrefix As String
        Dim strID As String
        strID = String.Empty
        strPrefix = String.Empty
        Dim str As String = String.Empty
        intStep = 1
        intlength = 4
        idseq = 1

        ' Read and step the counter as one: background saves (e.g. BestReader's chapter downloads)
        ' run at the same time and would otherwise get the same ID.
        SyncLock GetType(IDGenerator)
        ' The lock only orders threads in this process. Clashes with other processes are handled
        ' by repeating the read until the conditional update wins.
        Do
            ds = GetColIDData(SysParams, ColID)
            If ds.Tables(0).Rows.Count > 0 Then
                dr = ds.Tables(0).Rows(0)
                strPrefix = dr("IDF_PREFIX").ToString.Trim
                str = dr("IDF_SUFFIX").ToString.Trim
                ' Convert.ToInt32 throws on an empty or non-numeric column, and that exception
                ' ends the call.
                intStep = Convert.ToInt32(dr("IDF_STEP").ToString.Trim)
                intlength = Convert.ToInt32(dr("IDF_LENGTH").ToString.Trim)
                idseq = Convert.ToInt32(dr("IDF_VALUE").ToString.Trim)
                If UpdateData(SysParams, ColID, idseq, idseq + intStep) Then Exit Do
            Else
                Exit Do
            End If
        Loop
        End SyncLock

        If strPrefix.Trim <> "" Then
            strID = strID + strPrefix.Trim
        End If
        ' The issued number equals the value just stored, not the value that was read.
        strID = strID & (idseq + intStep).ToString.PadLeft(intlength, "0"c)
        If str.Trim <> "" Then
            strID = strID & str.Trim
        End If
        Return strID
    End Function

End Class
