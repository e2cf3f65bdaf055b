Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient

Public Class IDGenerator

    Private Shared Function GetColIDData(ByVal SysParams() As String, ByVal ColID As String) As DataSet
        Dim Sql As String
        Sql = "SELECT IDF_PREFIX, IDF_SUFFIX, IDF_LENGTH, IDF_VALUE, IDF_STEP "
        Sql = Sql & " FROM TIDF "
        Sql = Sql & " WHERE IDF_COL = '{0}' "
        Sql = String.Format(Sql, Replace(ColID, "'", "''"))
        Select Case SysParams(6)
            Case "0"
                Return DbUtil.GetDataSetSql(SysParams, Sql)
            Case Else
                My.Settings.DBBase_localhost_WebService = SysParams(7)
                Dim WS As New localhost.WebService()
                Return WS.GetDataSetSql(SysParams, Sql)
        End Select
    End Function

    Private Shared Sub UpdateData(ByVal SysParams() As String, ByVal ColID As String, ByVal Sequence As Integer)
        Dim Sql As String
        Sql = "UPDATE TIDF"
        Sql = Sql & " SET IDF_VALUE  = {0} "
        Sql = Sql & " WHERE IDF_COL = '{1}' "
        Sql = String.Format(Sql, Sequence, Replace(ColID, "'", "''"))
        Select Case SysParams(6)
            Case "0"
                If DbUtil.ExecuteSql(SysParams, Sql) <> 1 Then
                    Throw New ACException(SysParams, "01.001.00008")
                End If
            Case Else
                My.Settings.DBBase_localhost_WebService = SysParams(7)
                Dim WS As New localhost.WebService()
                If WS.ExecuteSql(SysParams, Sql) <> 1 Then
                    Throw New ACException(SysParams, "01.001.00008")
                End If
        End Select
    End Sub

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
        ds = GetColIDData(SysParams, ColID)
        If ds.Tables(0).Rows.Count > 0 Then
            dr = ds.Tables(0).Rows(0)
            strPrefix = dr("IDF_PREFIX").ToString.Trim
            str = dr("IDF_SUFFIX").ToString.Trim
            intStep = Convert.ToInt32(dr("IDF_STEP").ToString.Trim)
            intlength = Convert.ToInt32(dr("IDF_LENGTH").ToString.Trim)
            idseq = Convert.ToInt32(dr("IDF_VALUE").ToString.Trim)
            UpdateData(SysParams, ColID, idseq + intStep)
        End If
        End SyncLock

        If strPrefix.Trim <> "" Then
            strID = strID + strPrefix.Trim
        End If
        strID = strID & (idseq + intStep).ToString.PadLeft(intlength, "0"c)
        If str.Trim <> "" Then
            strID = strID & str.Trim
        End If
        Return strID
    End Function

End Class
