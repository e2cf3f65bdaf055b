''' <summary>
''' Builds SQL WHERE text by joining strings. Each ConditionItem becomes one segment: a connector,
''' opening brackets, the field, an operator, the formatted value and closing brackets. The segments
''' are joined and the leading connector is cut off. Values are formatted by FieldDataType through
''' SqlStr, SqlLike and SqlIn, and Like/In operators change how numeric values are rendered.
''' BuildAndSqlWhere turns a FieldCollection into name=value pairs joined by AND. All members are
''' Shared and keep no state.
''' </summary>
Public Class BuildSql
    ''' <summary>
    ''' 将传入的字符串根据SQL文规则组装完成
    ''' </summary>
    ''' <param name="stringValue">待组装的字符串</param>
    ''' <returns>组装完的字符串</returns>
    Public Overloads Shared Function SqlStr(ByVal stringValue As String) As String

        ' Doubling each single quote keeps the value inside one SQL string literal, e.g. O'Brien
        ' becomes 'O''Brien'.
        stringValue = stringValue.Replace("'", "''")
        Return "'" & stringValue & "'"

    End Function
    ''' <summary>
    ''' 将传入的字符串根据SQL Like子句规则组装完成
    ''' </summary>
    ''' <param name="stringValue">待组装的字符串</param>
    ''' <returns>组装完的字符串</returns>
    Public Overloads Shared Function SqlLike(ByVal stringValue As String) As String
        ' No wildcards are added, so the caller puts any % or _ in the value itself; the result is
        ' the same literal SqlStr gives.
        Return SqlStr(stringValue)
    End Function
    ''' <summary>
    ''' 将传入的字符串根据SQL IN子句规则组装完成
    ''' </summary>
    ''' <param name="stringValue">待组装的字符串</param>
    ''' <returns>组装完的字符串</returns>
    Public Overloads Shared Function SqlIn(ByVal stringValue As String) As String
        ' The text goes in unchanged, so the caller supplies the whole list, parentheses included,
        ' e.g. (1,2,3).
        Return stringValue
    End Function
    ''' <summary>
    ''' 将查询条件集合转换为Sql语句中的WHERE类，可以自己更智能的处理！
    ''' </summary>
    ''' <param name="conCol">查询条件集合</param>
    Public Overloads Shared Function BuildSqlByConditionCollection(ByVal sysParams As String(), ByVal conCol As ConditionCollection) As String
        Dim sqlStrTemp As String = ""
        Dim whereString As String = ""
        For Each conItem As ConditionItem In conCol
            whereString = BuildSqlWhereByConditionItem(sysParams, conItem)
            ' A segment that trims to a bare "=" produced no connector, brackets, field name or
            ' value, and is replaced by an always-true test.
            If (whereString.Trim = "=") Then
                whereString = " 1=1 "
            End If
            sqlStrTemp += whereString
        Next
        If (sqlStrTemp.Trim <> "") Then
            ' Cutting the first four characters removes " AND" or "  OR" (both connectors are five
            ' characters long), and cutting the last removes one trailing space, e.g. " AND   Name
            ' = 'x'  " becomes "   Name = 'x' ".
            sqlStrTemp = sqlStrTemp.Substring(4, sqlStrTemp.Length - 5)
        Else
            ' An empty collection, or one whose segments are all blank, yields an always-true
            ' condition.
            sqlStrTemp = " 1=1 "
        End If
        Return sqlStrTemp
    End Function
    Private Shared Function BuildSqlWhereByConditionItem(ByVal sysParams As String(), ByVal conItem As ConditionItem) As String
        ' A LogicOp other than And or Or contributes no connector.
        Dim sqlStrTemp As String = GetLogicString(conItem.LogicOp)
        sqlStrTemp += GetLeftBracket(conItem.LeftBracket)
        sqlStrTemp += conItem.FldName
        sqlStrTemp += GetCompareString(conItem.CompareOp)
        'Get the format for like
        Dim sFormat As String = ""
        ' The format tag only changes the rendering of FldNumber values in GetFieldValue.
        If conItem.CompareOp = CompareOp.Like Then
            sFormat = "Like"
        End If
        If conItem.CompareOp = CompareOp.NotLike Then
            sFormat = "NotLike"
        End If
        If conItem.CompareOp = CompareOp.In Then
            sFormat = "In"
        End If
        If conItem.CompareOp = CompareOp.NotIn Then
            sFormat = "NotIn"
        End If
        sqlStrTemp += GetFieldValue(conItem.FldDataType, conItem.FldValue, sFormat)
        sqlStrTemp += GetRightBracket(conItem.RightBracket)
        Return sqlStrTemp
    End Function
    Private Shared Function GetLeftBracket(ByVal leftBracket As LeftBracketOp) As String
        Dim leftBracketNum As Integer
        Dim leftBracketStr As String = ""
        ' The enum's integer value is the number of parentheses: 2 gives " (( " and 0 gives two
        ' spaces.
        leftBracketNum = CType(leftBracket, Integer)
        For i As Integer = 0 To leftBracketNum - 1
            leftBracketStr += "("
        Next
        leftBracketStr = " " + leftBracketStr + " "
        Return leftBracketStr
    End Function
    Private Shared Function GetRightBracket(ByVal rightBracket As RightBracketOp) As String
        Dim rightBracketNum As Integer
        Dim rightBracketStr As String = ""
        rightBracketNum = CType(rightBracket, Integer)
        For i As Integer = 0 To rightBracketNum - 1
            rightBracketStr += ")"
        Next
        rightBracketStr = " " + rightBracketStr + " "
        Return rightBracketStr
    End Function
    Private Shared Function GetLogicString(ByVal logicOpValue As LogicOp) As String
        Dim logicString As String = ""

        Select Case logicOpValue
            Case LogicOp.And
                logicString = " AND "
            Case LogicOp.Or
                ' The extra leading space makes this five characters like " AND ", which the
                ' Substring cut in BuildSqlByConditionCollection relies on.
                logicString = "  OR "
        End Select

        Return logicString
    End Function
    Private Shared Function GetCompareString(ByVal compareOpValue As CompareOp) As String
        Dim compareString As String = ""
        Select Case compareOpValue
            Case CompareOp.Equal
                compareString = " = "
            Case CompareOp.GreaterThan
                compareString = " > "
            Case CompareOp.GreaterThanEqual
                compareString = " >= "
            Case CompareOp.LessThan
                compareString = " < "
            Case CompareOp.LessThanEqual
                compareString = " <= "
            Case CompareOp.Like
                compareString = " LIKE "
            Case CompareOp.NotLike
                compareString = " NOT LIKE "
            Case CompareOp.NotEqual
                compareString = " != "
            Case CompareOp.In
                compareString = " IN "
            Case CompareOp.NotIn
                compareString = " Not IN "
        End Select

        Return compareString
    End Function
    ''' <summary>
    ''' Date and string values are always quoted. Numeric values are quoted except under In/NotIn,
    ''' where they go in raw. FldColumns inserts the value raw, so a field can be compared with
    ''' another column. Any other data type yields an empty string.
    ''' </summary>
    Private Shared Function GetFieldValue(ByVal dataType As FieldDataType, ByVal fldValue As String, ByVal sFormat As String) As String
        Dim rtnstr As String = ""
        Select Case dataType
            Case FieldDataType.FldDateTime
                rtnstr = SqlStr(fldValue)
            Case FieldDataType.FldNumber
                If sFormat = "Like" Then
                    rtnstr = SqlLike(fldValue)
                ElseIf sFormat = "NotLike" Then
                    rtnstr = SqlLike(fldValue)
                ElseIf sFormat = "In" Then
                    rtnstr = SqlIn(fldValue)
                ElseIf sFormat = "NotIn" Then
                    rtnstr = SqlIn(fldValue)
                Else
                    rtnstr = SqlStr(fldValue)
                End If
            Case FieldDataType.FldString
                rtnstr = SqlStr(fldValue)
            Case FieldDataType.FldColumns
                rtnstr = fldValue
        End Select
        Return rtnstr
    End Function

    ''' <summary>
    ''' 拼 and...=...的sql update where，用于update时拼where子句
    ''' </summary>
    ''' <param name="fldCol">查询语句中的查询字段</param>
    ''' <returns>组装完的字符串</returns>
    Public Overloads Shared Function BuildAndSqlWhere(ByVal sysParams As String(), ByVal fldCol As FieldCollection) As String

        Dim sql As New System.Text.StringBuilder(100)

        Dim fld As Field
        For Each fld In fldCol
            ' Each field adds " AND name=value"; numeric values are quoted too because no format
            ' tag is passed.
            sql.Append(" AND ")
            sql.Append(fld.FldName)
            sql.Append("=")
            sql.Append(BuildSql.GetFieldValue(fld.FldDataType, fld.FldValue.ToString, ""))
        Next
        ' Drops the leading " AND ", e.g. Id (FldNumber, 5) and Name (FldString, a) give "Id='5'
        ' AND Name='a'". With no fields the builder is empty and this call throws
        ' ArgumentOutOfRangeException.
        sql.Remove(0, 5)

        Return sql.ToString.Trim

    End Function
End Class
