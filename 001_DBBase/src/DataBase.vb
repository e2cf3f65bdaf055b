#Region "定义条件枚举"
#End Region

#Region "条件Item"
''' <summary>
''' One WHERE condition as BuildSql renders it: field, comparison, value and value type, the
''' connector to the previous condition, and how many parentheses open before and close after it.
''' </summary>
<Serializable()> Public Class ConditionItem
    Public Sub New()
    End Sub
    '左边括号
    Private m_leftBracket As LeftBracketOp = LeftBracketOp.Zero
    Public Property LeftBracket() As LeftBracketOp
        Get
            Return m_leftBracket
        End Get
        Set(ByVal Value As LeftBracketOp)
            m_leftBracket = Value
        End Set
    End Property
    '右边括号
    Private m_rightBracket As RightBracketOp = RightBracketOp.Zero
    Public Property RightBracket() As RightBracketOp
        Get
            Return m_rightBracket
        End Get
        Set(ByVal Value As RightBracketOp)
            m_rightBracket = Value
        End Set
    End Property
    '字段
    Private m_fldName As String
    Public Property FldName() As String
        Get
            Return m_fldName
        End Get
        Set(ByVal Value As String)
            m_fldName = Value
        End Set
    End Property
    '值
    Private m_fldValue As String
    Public Property FldValue() As String
        Get
            Return m_fldValue
        End Get
        Set(ByVal Value As String)
            m_fldValue = Value
        End Set
    End Property
    '字段值数据类型
    Private m_fldDataType As FieldDataType
    Public Property FldDataType() As FieldDataType
        Get
            Return m_fldDataType
        End Get
        Set(ByVal Value As FieldDataType)
            m_fldDataType = Value
        End Set
    End Property
    '关系
    Private m_compareOp As CompareOp
    Public Property CompareOp() As CompareOp
        Get
            Return m_compareOp
        End Get
        Set(ByVal Value As CompareOp)
            m_compareOp = Value
        End Set
    End Property
    '逻辑
    Private m_logicOp As LogicOp
    Public Property LogicOp() As LogicOp
        Get
            Return m_logicOp
        End Get
        Set(ByVal Value As LogicOp)
            m_logicOp = Value
        End Set
    End Property
End Class
''' <summary>
''' Wrapper over an ArrayList holding ConditionItem objects in insertion order, which is the order
''' BuildSql emits them. The public GetEnumerator lets For Each iterate it even though no collection
''' interface is declared.
''' </summary>
<Serializable()> Public Class ConditionCollection
    Private al As New ArrayList
    '添加一个对象
    Public Function Add(ByVal conditionItem As ConditionItem) As Integer
        ' Returns the zero-based position the item was stored at; duplicates are allowed.
        Return al.Add(conditionItem)
    End Function
    '删除一个对象
    Public Sub Remove(ByVal conditionItem As ConditionItem)
        ' Removes the first entry equal to the argument and does nothing if there is none.
        al.Remove(conditionItem)
    End Sub
    '数量
    Public ReadOnly Property Count() As Integer
        Get
            Return al.Count
        End Get
    End Property
    ''' <summary>
    ''' Positional access; an index outside 0 to Count-1 throws ArgumentOutOfRangeException from the
    ''' ArrayList.
    ''' </summary>
    Overloads Default Public Property Item(ByVal index As Integer) As ConditionItem
        Get
            Item = CType(al.Item(index), ConditionItem)
        End Get
        Set(ByVal Value As ConditionItem)
            al.Item(index) = Value
        End Set
    End Property


    '重载构造索引器
    Overloads Default Public Property Item(ByVal index As ConditionItem) As ConditionItem
        Get
            Dim obj As Object
            For Each obj In al
                ' ConditionItem does not override Equals, so this matches the same object
                ' reference, not an item with equal properties.
                If (obj.Equals(index)) Then
                    Return CType(obj, ConditionItem)
                End If
            Next obj
            Throw New System.IndexOutOfRangeException
        End Get
        Set(ByVal Value As ConditionItem)
            ' The getter throws if the item is absent, so assignment only replaces an item already
            ' in the list, at its first position.
            al.Item(al.IndexOf(Me.Item(index))) = Value
        End Set
    End Property

    '清空
    Public Sub Clear()
        al.Clear()
    End Sub
    '返回枚举数
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return al.GetEnumerator
    End Function
End Class
#End Region

#Region "DataBase Fields"
''' <summary>
''' A column name with its value and data type, used by BuildAndSqlWhere to build name=value pairs.
''' </summary>
<Serializable()> Public Class Field
    Public Sub New()
    End Sub
    Private m_fldName As String
    Public Property FldName() As String
        Get
            Return m_fldName
        End Get
        Set(ByVal Value As String)
            m_fldName = Value
        End Set
    End Property
    Private m_fldValue As String
    Public Property FldValue() As String
        Get
            Return m_fldValue
        End Get
        Set(ByVal Value As String)
            m_fldValue = Value
        End Set
    End Property
    '字段值数据类型
    Private m_fldDataType As FieldDataType
    Public Property FldDataType() As FieldDataType
        Get
            Return m_fldDataType
        End Get
        Set(ByVal Value As FieldDataType)
            m_fldDataType = Value
        End Set
    End Property
End Class
''' <summary>
''' Same ArrayList wrapper as ConditionCollection, plus lookup by column name and a containment test
''' by name and type.
''' </summary>
<Serializable()> Public Class FieldCollection
    Private al As New ArrayList
    '添加一个对象
    Public Function Add(ByVal [field] As Field) As Integer
        Return al.Add([field])
    End Function
    '删除一个对象
    Public Sub Remove(ByVal [field] As Field)
        al.Remove([field])
    End Sub
    '数量
    Public ReadOnly Property Count() As Integer
        Get
            Return al.Count
        End Get
    End Property
    Overloads Default Public Property Item(ByVal index As Integer) As Field
        Get
            Item = CType(al.Item(index), Field)
        End Get
        Set(ByVal Value As Field)
            al.Item(index) = Value
        End Set
    End Property
    Overloads Default Public Property Item(ByVal index As String) As Field
        Get
            Dim obj As Object
            For Each obj In al
                ' The name match is case-sensitive and returns the first Field with that name; no
                ' match throws IndexOutOfRangeException.
                If CType(obj, Field).FldName = index Then
                    Return CType(obj, Field)
                End If
            Next obj
            Throw New System.IndexOutOfRangeException
        End Get
        Set(ByVal Value As Field)
            ' Looks the field up by name first, so an unknown name throws rather than adding a new
            ' entry.
            al.Item(al.IndexOf(Me.Item(index))) = Value
        End Set
    End Property
    '重载构造索引器
    Overloads Default Public Property Item(ByVal index As Field) As Field
        Get
            Dim obj As Object
            For Each obj In al
                If (obj.Equals(index)) Then
                    Return CType(obj, Field)
                End If
            Next obj
            Throw New System.IndexOutOfRangeException
        End Get
        Set(ByVal Value As Field)
            al.Item(al.IndexOf(Me.Item(index))) = Value
        End Set
    End Property

    '清空
    Public Sub Clear()
        al.Clear()
    End Sub
    '是否包含
    Public Function ContainsField(ByVal field As Field) As Boolean
        With Me
            ' A Nothing argument is reported as not contained rather than failing.
            If field Is Nothing Then
                Return False
            End If
            Dim obj As Field
            For Each obj In Me
                ' Names compare case-insensitively via ToUpper and the data types must also agree,
                ' so Id and ID of the same type count as one field; a stored Field whose FldName
                ' is Nothing throws here.
                If (obj.FldName.ToUpper = field.FldName.ToUpper) AndAlso _
                   (obj.FldDataType = field.FldDataType) Then
                    Return True
                End If
            Next obj
        End With
        Return False
    End Function
    '返回枚举数
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return al.GetEnumerator
    End Function
End Class
#End Region

#Region "JS Checked Fields"
''' <summary>
''' Groups a table name with a FieldCollection; Fields stays Nothing until assigned.
''' </summary>
<Serializable()> Public Class CheckedField
    Private m_tableName As String
    Public Property TableName() As String
        Get
            Return m_tableName
        End Get
        Set(ByVal Value As String)
            m_tableName = Value
        End Set
    End Property
    Private m_fc As FieldCollection
    Public Property Fields() As FieldCollection
        Get
            Return m_fc
        End Get
        Set(ByVal Value As FieldCollection)
            m_fc = Value
        End Set
    End Property
End Class
''' <summary>
''' ArrayList wrapper like the others, except that Add returns nothing and Count is a method, not a
''' property.
''' </summary>
<Serializable()> Public Class CheckedCollection
    Private al As New ArrayList
    '添加一个对象
    Public Sub Add(ByVal cf As CheckedField)
        al.Add(cf)
    End Sub
    '删除一个对象
    Public Sub Remove(ByVal cf As CheckedField)
        al.Remove(cf)
    End Sub
    '数量
    Public Function Count() As Integer
        Return al.Count
    End Function
    Default Public Property Item(ByVal index As Integer) As CheckedField
        Get
            Item = CType(al.Item(index), CheckedField)
        End Get
        Set(ByVal Value As CheckedField)
            al.Item(index) = Value
        End Set
    End Property
    '清空
    Public Sub Clear()
        al.Clear()
    End Sub
    '返回枚举数
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return al.GetEnumerator
    End Function
End Class
#End Region
