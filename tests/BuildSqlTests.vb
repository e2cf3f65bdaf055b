Imports DBBase
Imports Xunit

''' <summary>
''' Builds one condition with all five properties set, so each line in the test below reads as name,
''' value, type, comparison and logic word.
''' </summary>
Public Class BuildSqlTests
    Private Shared Function Cond(ByVal name As String, ByVal value As String, ByVal type As FieldDataType, ByVal op As CompareOp, ByVal logic As LogicOp) As ConditionItem
        Dim c As New ConditionItem
        c.FldName = name : c.FldValue = value : c.FldDataType = type : c.CompareOp = op : c.LogicOp = logic
        Return c
    End Function

    <Fact>
    Public Sub ConditionCollectionJoinsItemsAndQuotesValues()
        Dim col As New ConditionCollection
        col.Add(Cond("B_NAME", "O'Brien", FieldDataType.FldString, CompareOp.Equal, LogicOp.And))
        col.Add(Cond("B_SIZE", "10", FieldDataType.FldNumber, CompareOp.GreaterThanEqual, LogicOp.Or))
        col.Add(Cond("B_TYPE", "'a','b'", FieldDataType.FldNumber, CompareOp.In, LogicOp.And))
        ' Each item's LogicOp is written before that item, and the first item's is dropped. So the
        ' second item's Or joins it to the first, and the third item's And joins it to the second.
        ' The quote in O'Brien is doubled, the FldNumber value 10 is still quoted, and the IN
        ' value goes in exactly as given.
        Dim where As String = BuildSql.BuildSqlByConditionCollection(Nothing, col)
        ' Runs of whitespace are collapsed before the compare, so only the order of the words is
        ' checked.
        Assert.Equal("B_NAME = 'O''Brien' OR B_SIZE >= '10' AND B_TYPE IN 'a','b'", Text.RegularExpressions.Regex.Replace(where, "\s+", " ").Trim)
    End Sub

    <Fact>
    Public Sub AndWhereQuotesEachField()
        Dim col As New FieldCollection
        Dim f As New Field : f.FldName = "B_ID" : f.FldValue = "B'1" : f.FldDataType = FieldDataType.FldString : col.Add(f)
        Dim g As New Field : g.FldName = "B_LINK" : g.FldValue = "x" : g.FldDataType = FieldDataType.FldColumns : col.Add(g)
        ' A FldString value is quoted with its quote doubled, a FldColumns value is written bare,
        ' and the two pieces are joined by AND.
        Assert.Equal("B_ID='B''1' AND B_LINK=x", BuildSql.BuildAndSqlWhere(Nothing, col))
    End Sub
End Class
