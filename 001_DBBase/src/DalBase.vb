''' <summary>
''' The class <c>DalBase</c> is Data Access base class.
''' This class all operates database table, must inherit the base class.
''' </summary>
Public Class DalBase
    Protected m_sqlSelect As String = ""
    Protected m_tableName As String = ""

    Protected m_pkBusinessFileds As FieldCollection = Nothing
    Protected m_pkFileds As FieldCollection = Nothing

    Protected m_NeedRecordID As Boolean = False
    Protected m_RecordIDField As String = ""
    Protected m_HSsystemField As String = ""
    Protected m_ActiveField As String = ""

    Public Sub New(ByVal TableName As String, ByVal sysParams() As String)

        m_tableName = TableName
        m_sqlSelect = GetSqlSelect()
    End Sub

    Protected Overridable Sub Initialize(ByVal sysParams() As String)

        If m_pkBusinessFileds IsNot Nothing And m_sqlSelect.ToString <> "" And m_tableName.ToString <> "" Then
            Exit Sub
        End If

        m_sqlSelect = GetSqlSelect()
        If m_tableName <> "TUI" And m_tableName <> "TUI_LANG" And m_tableName.Trim.Substring(0, 1).ToUpper <> "V" Then

            m_pkBusinessFileds = GetpkBusinessFileds(sysParams)
            m_pkFileds = GetpkFileds(sysParams)
            m_RecordIDField = GetRecordIDField(sysParams)
            If m_RecordIDField.Trim <> "" Then
                m_NeedRecordID = True
            End If
        End If
    End Sub
    Private Function GetActiveField(ByVal sysParams() As String) As String
        Dim ActiveField As String = ""
        Dim strSql As String = " DM_ESPECIAL_COL = 'AC' And DM_TABLE = '" & m_tableName & "'"
        Return ActiveField
    End Function
    Private Function GetRecordIDField(ByVal sysParams() As String) As String
        Dim RecordIDField As String = ""
        Dim strSql As String = "Select IDF_COL From TIDF Where IDF_TABLE = '" & m_tableName & "' And IDF_SITE = '" & sysParams(0).Trim.Replace("'", "''") & "'"
        Dim dsData As DataSet = AppDB.getDataSet(sysParams, strSql, m_tableName, "", "", "")
        If dsData.Tables(0).Rows.Count > 0 Then
            RecordIDField = dsData.Tables(0).Rows(0)("IDF_COL").ToString.Trim
        End If
        Return RecordIDField
    End Function
    Private Function GetHSsystemField(ByVal sysParams() As String) As String
        Dim HSsystemField As String = ""
        Dim strSql As String = " DM_TABLE = '" & m_tableName & "' And DM_ESPECIAL_COL = 'HS'"
        Return HSsystemField
    End Function
    Private Function GetSqlSelect() As String
        Dim sBuffer As String = "Select * From " & m_tableName

        Return sBuffer
    End Function

    Private Function GetColType(ByVal colType As String) As FieldDataType
        Dim FldDataType As FieldDataType = FieldDataType.FldString

        Dim sColType As String = colType.Trim.ToUpper

        If sColType = "S" Then
            FldDataType = FieldDataType.FldString

        ElseIf sColType = "I" Or sColType = "N" _
            Or sColType = "B" Then
            FldDataType = FieldDataType.FldNumber

        ElseIf sColType = "D" Then
            FldDataType = FieldDataType.FldDateTime

        End If
        Return FldDataType
    End Function

    ''' <summary>
    ''' This method <c>GetpkBusinessFileds</c> returns the business primary key fields
    ''' </summary>
    ''' <param name="sysParams">This param used as database connction, user ID
    '''     site ID, etc</param>
    Public Function GetpkBusinessFileds(ByVal sysParams() As String) As FieldCollection
        Dim PkBusinessFileds As New FieldCollection

        Dim strSql As String = " DM_TABLE = '" & m_tableName & "' And DM_BUSINESS_KEY = 1"

        Return PkBusinessFileds
    End Function
    Public Function GetpkFileds(ByVal sysParams() As String) As FieldCollection
        Dim PkFileds As New FieldCollection

        Dim strSql As String = " DM_TABLE = '" & m_tableName & "' And DM_KEY = 1"

        Return PkFileds
    End Function

    Public Overridable Function IsPkBusinessExist(ByVal sysParams() As String, ByVal fldCol As FieldCollection) As Boolean

        Initialize(sysParams)

        Dim ds As DataSet = GetItemByBusinessKey(sysParams, fldCol)
        Dim dt As DataTable = ds.Tables(0)
        If dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Overridable Function IsPkBusinessExistUpdate(ByVal sysParams() As String, ByVal pkBusinessKey As FieldCollection, ByVal pkKey As FieldCollection) As Boolean

        Initialize(sysParams)

        Dim dsSrc As DataSet
        Dim strSql As String
        Dim strSqlWhere As String

        strSqlWhere = DbUtil.BuildAndSqlWhere(sysParams, pkBusinessKey)

        strSql = m_sqlSelect.Trim & " WHERE " & strSqlWhere & " AND " & _
         DbUtil.BuildAndSqlWhereNotEqual(sysParams, pkKey)

        dsSrc = AppDB.getDataSet(sysParams, strSql, m_tableName, "", "", "")

        If dsSrc.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    Public Overridable Function IsPkExist(ByVal sysParams() As String, ByVal fldCol As FieldCollection) As Boolean

        Initialize(sysParams)

        Dim ds As DataSet = GetItemByKey(sysParams, fldCol)
        Dim dt As DataTable = ds.Tables(0)
        If dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' This method <c>IsDataValid</c> override the main entry method
    ''' </summary>
    ''' <param name="sysParams">This param used as database connction, user ID
    '''     site ID, etc</param>
    ''' <remarks>
    '''     This method <c>IsDataValid</c>  verify the dataset data is valid or invalid
    ''' </remarks>
    Public Overridable Function IsDataValid(ByVal sysParams() As String, ByVal ds As DataSet) As Boolean

        Dim PartentCheckedCol As CheckedCollection = GetPartentCheckedCollection(sysParams, ds)

        If PartentCheckedCol Is Nothing Then
            Return True
        End If

        Return True
    End Function

    ''' <summary>
    ''' This Method <c>add</c> override the main entry method 
    ''' </summary>
    ''' <param name="sysParams">This param used as database connction, user ID
    '''     site ID, etc</param>
    ''' <param name="ds">The dataset includes table data</param>
    ''' <returns>Retruns the dataset that was saved</returns>
    Public Overridable Function Add(ByVal sysParams() As String, ByVal ds As DataSet) As DataSet
        Initialize(sysParams)
        Dim field As Field
        'Check the business primary key exists.
        Dim rowBusiness As DataRow
        For Each rowBusiness In ds.Tables(0).Rows
            If m_pkBusinessFileds IsNot Nothing AndAlso m_pkBusinessFileds.Count > 0 Then
                For Each field In m_pkBusinessFileds
                    field.FldValue = rowBusiness(field.FldName).ToString
                Next
                If IsPkBusinessExist(sysParams, m_pkBusinessFileds) Then
                    Throw New ACException(sysParams, "01.001.00006")
                End If
            End If
        Next
        If Not IsDataValid(sysParams, ds) Then
            Throw New ACException(sysParams, "01.001.00007")
        End If

        ' Validate the date only
        CheckDateOnly(sysParams, ds, True)

        ' Auto fill the fileds
        AutoFillFieldsByAdd(sysParams, ds)

        If m_NeedRecordID Then
            Dim dr As DataRow
            For Each dr In ds.Tables(0).Rows
                If dr.RowState = DataRowState.Added Then
                    dr.BeginEdit()
                    Try
                        dr(m_RecordIDField) = IDGenerator.GenerateID(sysParams, m_RecordIDField)
                        dr.EndEdit()
                    Catch ex As Exception
                        dr.CancelEdit()
                        Throw ex
                    End Try
                End If
            Next
        End If
        'Write log info
        WriteSysLog(sysParams, "ADD", ds, m_tableName)

        DbUtil.CommonManipulate(sysParams, ds)

        Return ds
    End Function
    '''<summary>
    ''' add update del方法,主要用于 (删除，增加，更新) 或 (修改，增加，更新)
    '''</summary>
    '''<remarks></remarks>
    Public Overridable Function AddUpdateDel(ByVal sysParams() As String, ByVal ds As DataSet) As DataSet

        Initialize(sysParams)

        If Not IsDataValid(sysParams, ds) Then
            Throw New ACException(sysParams, "01.001.00007")
        End If

        ' Validate the date only
        CheckDateOnly(sysParams, ds, True)

        ' Auto fill the fileds
        AutoFillFieldsByAdd(sysParams, ds)

        If m_NeedRecordID Then
            Dim dr As DataRow
            For Each dr In ds.Tables(0).Rows
                If dr.RowState = DataRowState.Added Then
                    dr.BeginEdit()
                    Try
                        dr(m_RecordIDField) = IDGenerator.GenerateID(sysParams, m_RecordIDField)
                        dr.EndEdit()
                    Catch ex As Exception
                        dr.CancelEdit()
                        Throw ex
                    End Try
                End If
            Next
        End If

        'Write log info
        Dim dsAdded As DataSet = ds.GetChanges(DataRowState.Added)
        If dsAdded IsNot Nothing Then WriteSysLog(sysParams, "ADD", dsAdded, m_tableName)
        Dim dsModified As DataSet = ds.GetChanges(DataRowState.Modified)
        If dsModified IsNot Nothing Then WriteSysLog(sysParams, "UPDATE", dsModified, m_tableName)
        Dim dsDeleted As DataSet = ds.GetChanges(DataRowState.Deleted)
        If dsDeleted IsNot Nothing Then
            dsDeleted.RejectChanges()
            WriteSysLog(sysParams, "DELETE", dsDeleted, m_tableName)
        End If

        DbUtil.CommonManipulate(sysParams, ds)

        Return ds
    End Function
    ''' <summary>
    ''' This method <c>Delete</c> override the main entry method
    ''' </summary>
    ''' <param name="sysParams">This param used as database connction, user ID
    '''     site ID, etc</param>
    ''' <param name="fldCol">The fields collection, it is a colletion of primary
    '''     key fields</param>
    ''' <remarks> 
    '''     This method <c>Delete</c> delete the row with parameter fields.
    ''' </remarks>
    Public Overridable Function Delete(ByVal sysParams() As String, _
            ByVal fldCol As FieldCollection) As Boolean
        Initialize(sysParams)

        If (Not m_pkFileds Is Nothing) Then
            Dim field As Field
            For Each field In m_pkFileds
                If Not fldCol.ContainsField(field) Then
                    'Primary key collection not all exixts in the parameter fldCol
                    Throw New ACException(sysParams, "01.001.00003")
                End If
            Next
        End If
        'Check the business primary key can be deleted.
        If Not IsCanBeDeleted(sysParams, fldCol) Then
            'Can't be delete business primary key.
            Throw New ACException(sysParams, "01.001.00004")
        End If

        Dim strSqlWhere As String = DbUtil.BuildAndSqlWhere(sysParams, fldCol)
        ' Build T-SQL Statement
        Dim sqlStatement As String = "DELETE FROM " & _
            m_tableName & " WHERE " & strSqlWhere
        Dim sqlState As String = "Select * FROM " & m_tableName & _
        " WHERE " & strSqlWhere
        'Write log info
        WriteSysLog(sysParams, "DELETE", AppDB.getDataSet(sysParams, sqlState), m_tableName)

        Dim nRowsAffected As Integer
        ' Delete the data table.
        nRowsAffected = DbUtil.ExecuteSql(sysParams, sqlStatement.ToString)

        Return True
    End Function
    ''' <summary>
    ''' This Method <c>update</c> override the main entry method 
    ''' </summary>
    ''' <param name="sysParams">This param used as database connction, user ID
    '''     site ID, etc</param>
    ''' <param name="ds">The dataset includes table data</param>
    ''' <returns>Retruns whether the dataset was saved</returns> 
    ''' <remarks></remarks>
    Public Overridable Function Update(ByVal sysParams() As String, _
            ByVal ds As DataSet) As Boolean
        Initialize(sysParams)
        ' Validate the date only
        CheckDateOnly(sysParams, ds, False)
        ' Auto fill the fillds
        AutoFillFieldsByUpdate(sysParams, ds)
        'check field
        Dim rowBusiness As DataRow
        For Each rowBusiness In ds.Tables(0).Rows
            If m_pkBusinessFileds IsNot Nothing Then
                Dim field As Field
                For Each field In m_pkBusinessFileds
                    field.FldValue = rowBusiness(field.FldName).ToString
                Next
            End If
            If m_pkFileds IsNot Nothing Then
                Dim field1 As Field
                For Each field1 In m_pkFileds
                    field1.FldValue = rowBusiness(field1.FldName).ToString
                Next
            End If
            'Check the business primary key exists.
            If m_pkBusinessFileds IsNot Nothing AndAlso m_pkBusinessFileds.Count > 0 And m_pkFileds IsNot Nothing Then
                If IsPkBusinessExistUpdate(sysParams, m_pkBusinessFileds, m_pkFileds) Then
                    Throw New ACException(sysParams, "01.001.00006")
                End If
            End If
        Next
        If Not IsDataValid(sysParams, ds) Then
            Return False
        End If

        'Write log info
        WriteSysLog(sysParams, "UPDATE", ds, m_tableName)
        Return DbUtil.CommonManipulate(sysParams, ds)
    End Function

    ''' <summary>
    ''' This method <c>BusinessDelete</c> override the main entry method
    ''' </summary>
    ''' <param name="sysParams">This param used as database connction, user ID
    '''     site ID, etc</param>
    ''' <param name="fldCol">The fields collection, it is a colletion of primary
    '''     key fields</param>
    ''' <remarks> 
    '''     This method <c>BusinessDelete</c> checks the primary key fields.
    ''' </remarks>
    Public Overridable Function BusinessDelete(ByVal sysParams() As String, _
     ByVal fldCol As FieldCollection) As Boolean
        Initialize(sysParams)

        If (Not m_pkFileds Is Nothing) Then
            Dim field As Field
            For Each field In m_pkFileds
                If Not fldCol.ContainsField(field) Then
                    'Primary key collection not all exixts in the parameter fldCol
                    Throw New ACException(sysParams, "01.001.00003")
                End If
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' This method <c>GetItemByBusinessKey</c> will return the dataset
    ''' </summary>
    ''' <param name="sysParams">This param used as database connction, user ID
    '''     site ID, etc</param>
    ''' <param name="fldCol">The fields collection, it is a colletion of business
    '''     key fields</param>
    ''' <remarks></remarks>
    Public Overridable Function GetItemByBusinessKey(ByVal sysParams() As String, _
        ByVal fldCol As FieldCollection) As DataSet
        If m_pkBusinessFileds Is Nothing Then
            m_pkBusinessFileds = GetpkBusinessFileds(sysParams)
        End If

        If (Not m_pkBusinessFileds Is Nothing) Then
            Dim field As Field
            For Each field In m_pkBusinessFileds
                If Not fldCol.ContainsField(field) Then
                    'Primary key collection not all exixts in the parameter fldCol
                    Throw New ACException(sysParams, "01.001.00003")
                End If
            Next
        End If

        ' Add the where clause.
        Dim strSqlWhere As String = DbUtil.BuildAndSqlWhere(sysParams, fldCol)
        ' Build T-SQL statement
        Dim strSql As String = m_sqlSelect.Trim + " WHERE " & strSqlWhere
        Return AppDB.getDataSet(sysParams, strSql, m_tableName, "", "", "")
    End Function

    ''' <summary>
    ''' This method <c>GetItemByKey</c> will return the dataset
    ''' </summary>
    ''' <param name="sysParams">This param used as database connction, user ID
    '''     site ID, etc</param>
    ''' <param name="fldCol">The fields collection, it is a colletion of primary
    '''     key fields</param>
    ''' <remarks></remarks>
    Public Overridable Function GetItemByKey(ByVal sysParams() As String, _
        ByVal fldCol As FieldCollection) As DataSet
        If m_pkFileds Is Nothing Then
            m_pkFileds = GetpkFileds(sysParams)
        End If

        If (Not m_pkFileds Is Nothing) Then
            Dim field As Field
            For Each field In m_pkFileds
                If Not fldCol.ContainsField(field) Then
                    'Primary key collection not all exixts in the parameter fldCol
                    Throw New ACException(sysParams, "01.001.00003")
                End If
            Next
        End If

        ' Add the where clause.
        Dim strSqlWhere As String = DbUtil.BuildAndSqlWhere(sysParams, fldCol)
        ' Build T-SQL statement
        Dim strSql As String = m_sqlSelect.Trim + " WHERE " & strSqlWhere
        Return AppDB.getDataSet(sysParams, strSql, m_tableName, "", "", "")
    End Function
    ''' <summary>
    ''' This metod <c>GetHSsystem</c> return Hss Value
    ''' </summary>
    ''' <param name="sysParams">This param used as database connction, user ID
    '''     site ID, etc</param>
    ''' <remarks></remarks>
    Private Function GetHSsystem(ByVal sysParams() As String) As String

        Dim strSql As String = "Select HSS_ID from VUSER_HSS where USER_ID = '" & Replace(sysParams(1), "'", "''") & "'"
        Dim dsSrc As DataSet = AppDB.getDataSet(sysParams, strSql, "ROLEO_ROLE", "", "", "")
        Dim HSsystem As String = "'HS_PUBLIC',"
        Dim row As DataRow
        For Each row In dsSrc.Tables(0).Rows
            If row("HSS_ID").ToString.Trim.ToUpper <> "HS_PUBLIC" Then
                HSsystem = HSsystem & "'" & row("HSS_ID").ToString.Trim & "',"
            End If
        Next
        If HSsystem.Trim <> "" Then
            HSsystem = HSsystem.Substring(0, HSsystem.Length - 1)
        End If
        Return HSsystem
    End Function

    Public Overridable Function GetList(ByVal sysParams() As String) As DataSet
        m_ActiveField = GetActiveField(sysParams)
        m_HSsystemField = GetHSsystemField(sysParams)
        Dim strSql As String = ""
        If m_ActiveField.Trim <> "" Then
            strSql = m_sqlSelect.Trim & " WHERE " & m_ActiveField & " = 'Y'"
            If m_HSsystemField.Trim <> "" Then
                strSql = strSql & " AND " & m_HSsystemField & " in (" & GetHSsystem(sysParams) & ")"
            End If
        Else
            strSql = m_sqlSelect.Trim
            If m_HSsystemField.Trim <> "" Then
                strSql = strSql & " WHERE " & m_HSsystemField & " in (" & GetHSsystem(sysParams) & ")"
            End If
        End If
        Dim dsData As DataSet = AppDB.getDataSet(sysParams, strSql, m_tableName, "", "", "")
        Return dsData
    End Function

    Public Overridable Function GetList(ByVal sysParams() As String, ByVal colNames As String) As DataSet
        m_ActiveField = GetActiveField(sysParams)
        m_HSsystemField = GetHSsystemField(sysParams)
        Dim strSql As String = ""
        If m_ActiveField.Trim <> "" Then
            strSql = m_sqlSelect.Trim.Replace("*", " " & colNames & " ") & " WHERE " & m_ActiveField & " = 'Y'"
            If m_HSsystemField.Trim <> "" Then
                strSql = strSql & " AND " & m_HSsystemField & " in (" & GetHSsystem(sysParams) & ")"
            End If
        Else
            strSql = m_sqlSelect.Trim.Replace("*", " " & colNames & " ")
            If m_HSsystemField.Trim <> "" Then
                strSql = strSql & " WHERE " & m_HSsystemField & " in (" & GetHSsystem(sysParams) & ")"
            End If
        End If
        Dim dsData As DataSet = AppDB.getDataSet(sysParams, strSql, m_tableName, "", "", "")
        Return dsData
    End Function

    Public Overridable Function GetList(ByVal sysParams() As String, ByVal pageSize As Integer, _
            ByVal pageNo As Integer) As DataSet
        m_ActiveField = GetActiveField(sysParams)
        m_HSsystemField = GetHSsystemField(sysParams)
        Dim strSql As String = ""
        If m_ActiveField.Trim <> "" Then
            strSql = m_sqlSelect.Trim & " WHERE " & m_ActiveField & " = 'Y'"
            If m_HSsystemField.Trim <> "" Then
                strSql = strSql & " AND " & m_HSsystemField & " in (" & GetHSsystem(sysParams) & ")"
            End If
        Else
            strSql = m_sqlSelect.Trim
            If m_HSsystemField.Trim <> "" Then
                strSql = strSql & " WHERE " & m_HSsystemField & " in (" & GetHSsystem(sysParams) & ")"
            End If
        End If
        Dim dsData As DataSet = DbUtil.GetDataSetPageNo(sysParams, strSql, m_tableName, pageSize, pageNo)
        Return dsData
    End Function

    Public Overridable Function GetList(ByVal sysParams() As String, ByVal colNames As String, ByVal pageSize As Integer, _
            ByVal pageNo As Integer) As DataSet
        m_ActiveField = GetActiveField(sysParams)
        m_HSsystemField = GetHSsystemField(sysParams)
        Dim strSql As String = ""
        If m_ActiveField.Trim <> "" Then
            strSql = m_sqlSelect.Trim.Replace("*", " " & colNames & " ") & " WHERE " & m_ActiveField & " = 'Y'"
            If m_HSsystemField.Trim <> "" Then
                strSql = strSql & " AND " & m_HSsystemField & " in (" & GetHSsystem(sysParams) & ")"
            End If
        Else
            strSql = m_sqlSelect.Trim.Replace("*", " " & colNames & " ")
            If m_HSsystemField.Trim <> "" Then
                strSql = strSql & " WHERE " & m_HSsystemField & " in (" & GetHSsystem(sysParams) & ")"
            End If
        End If
        Dim dsData As DataSet = DbUtil.GetDataSetPageNo(sysParams, strSql, m_tableName, pageSize, pageNo)
        Return dsData
    End Function

    Public Overridable Function GetStruct(ByVal sysParams() As String) As DataSet
        Dim strSql As String = m_sqlSelect.Trim() & " WHERE 1=2"
        Dim dsData As DataSet = AppDB.getDataSet(sysParams, strSql, m_tableName, "", "", "")
        Return dsData
    End Function

    Public Overridable Function Query(ByVal sysParams() As String, ByVal sqlWhere As String) As DataSet
        Dim strSql As String = m_sqlSelect.Trim & " WHERE " & sqlWhere
        Dim dsData As DataSet = AppDB.getDataSet(sysParams, strSql, m_tableName, "", "", "")
        Return dsData
    End Function

    Public Overridable Function Query(ByVal sysParams() As String, ByVal sqlWhere As String, _
            ByVal pageSize As Integer, ByVal pageNo As Integer) As DataSet
        Dim strSql As String = m_sqlSelect.Trim & " WHERE " & sqlWhere

        Dim dsData As DataSet = DbUtil.GetDataSetPageNo(sysParams, strSql, m_tableName, pageSize, pageNo)

        Return dsData
    End Function

    Public Overridable Function IsCanBeDeleted(ByVal sysParams() As String, ByVal fc As FieldCollection) As Boolean
        Dim SubCheckedCol As CheckedCollection = GetSubCheckedCollection(sysParams, fc)

        If SubCheckedCol Is Nothing Then
            Return True
        End If
        Dim checked As CheckedField
        For Each checked In SubCheckedCol
            Dim ds As DataSet
            Dim strSqlWhere As String
            Dim strSql As String
            Dim tbl As String = checked.TableName
            strSqlWhere = DbUtil.BuildAndSqlWhere(sysParams, checked.Fields)
            strSql = "SELECT 1 FROM " & tbl & " WHERE " & strSqlWhere
            ds = AppDB.getDataSet(sysParams, strSql)
            If ds.Tables(0).Rows.Count > 0 Then
                Return False
            End If

        Next

        Return True
    End Function

    Protected Overridable Function GetSubCheckedCollection(ByVal sysParams() As String, _
        ByVal fieldCollection As FieldCollection) As CheckedCollection
        Dim strSql As String
        Dim ds As DataSet
        Dim currentDatatRow As DataRow
        strSql = "SELECT * FROM " & m_tableName & " WHERE " & DbUtil.BuildAndSqlWhere(sysParams, fieldCollection)
        ds = AppDB.getDataSet(sysParams, strSql, m_tableName, "", "", "")
        If ds.Tables(0).Rows.Count > 0 Then
            currentDatatRow = ds.Tables(0).Rows(0)
        End If
        Dim checkedFieldCol As New CheckedCollection
        Return checkedFieldCol
    End Function
    Private Sub CheckDateOnly(ByVal sysParams() As String, ByVal ds As DataSet, _
            ByVal isAdd As Boolean)
        Dim strSql As String
        strSql = " DM_ESPECIAL_COL like 'OD%' And DM_TABLE = '" & m_tableName & "'"

    End Sub
    Private Sub AutoFillFieldsByAdd(ByVal sysParams() As String, ByVal ds As DataSet)
        Dim strSql As String
        strSql = " DM_ESPECIAL_COL = 'CU' And DM_TABLE = '" & m_tableName & "'"

    End Sub
    Private Sub AutoFillFieldsByUpdate(ByVal sysParams() As String, ByVal ds As DataSet)
        Dim strSql As String
        strSql = " (DM_ESPECIAL_COL = 'LU'" & _
                "Or DM_ESPECIAL_COL = 'LD') And DM_TABLE = '" & m_tableName & "'"


    End Sub

    Protected Overridable Function GetPartentCheckedCollection(ByVal sysParams() As String, _
        ByVal ds As DataSet) As CheckedCollection

        Return Nothing
    End Function


    Public Overridable Function Search(ByVal sysParams() As String, ByVal conCol As ConditionCollection) As DataSet
        Dim strSqlWhere As String = BuildSql.BuildSqlByConditionCollection(sysParams, conCol)
        Dim ds As DataSet = Query(sysParams, strSqlWhere)

        Return ds
    End Function
    Public Overridable Function Search(ByVal sysParams() As String, _
            ByVal conCol As ConditionCollection, ByVal pageSize As Integer, ByVal pageNo As Integer) As DataSet
        Dim strSqlWhere As String = BuildSql.BuildSqlByConditionCollection(sysParams, conCol)
        Dim ds As DataSet = Query(sysParams, strSqlWhere, pageSize, pageNo)

        Return ds

    End Function
    Public Overridable Function Search(ByVal sysParams() As String, ByVal colNames As String, _
           ByVal conCol As ConditionCollection) As DataSet
        Dim strSqlWhere As String = BuildSql.BuildSqlByConditionCollection(sysParams, conCol)
        Dim strSql As String
        strSql = m_sqlSelect.Trim.Replace("*", " " & colNames & " ") & " WHERE " & strSqlWhere

        Dim ds As DataSet = AppDB.getDataSet(sysParams, strSql, m_tableName, "", "", "")

        Return ds

    End Function

    Public Overridable Function Search(ByVal sysParams() As String, ByVal colNames As String, _
            ByVal ordercolNames As String, ByVal conCol As ConditionCollection) As DataSet
        Dim strSqlWhere As String = BuildSql.BuildSqlByConditionCollection(sysParams, conCol)
        Dim strSql As String
        strSql = m_sqlSelect.Trim.Replace("*", " " & colNames & " ") & " WHERE " & strSqlWhere & " ORDER BY " & ordercolNames

        Dim ds As DataSet = AppDB.getDataSet(sysParams, strSql, m_tableName, "", "", "")
        Return ds
    End Function
    Public Overridable Function Search(ByVal sysParams() As String, ByVal colNames As String, _
         ByVal conCol As ConditionCollection, ByVal pageSize As Integer, ByVal pageNo As Integer) _
         As DataSet
        Dim strSqlWhere As String = BuildSql.BuildSqlByConditionCollection(sysParams, conCol)
        Dim strSql As String
        strSql = m_sqlSelect.Trim.Replace("*", " " & colNames & " ") & " WHERE " & strSqlWhere
        Dim ds As DataSet = DbUtil.GetDataSetPageNo(sysParams, strSql, m_tableName, pageSize, pageNo)

        Return ds

    End Function
    Public Overridable Function Search(ByVal sysParams() As String, ByVal colNames As String, _
           ByVal ordercolNames As String, ByVal conCol As ConditionCollection, ByVal pageSize As Integer, ByVal pageNo As Integer) As DataSet
        Dim strSqlWhere As String = BuildSql.BuildSqlByConditionCollection(sysParams, conCol)
        Dim strSql As String
        strSql = m_sqlSelect.Trim.Replace("*", " " & colNames & " ") & " WHERE " & strSqlWhere & " ORDER BY " & ordercolNames

        Dim ds As DataSet = DbUtil.GetDataSetPageNo(sysParams, strSql, m_tableName, pageSize, pageNo)

        Return ds
    End Function

    ''' <summary>
    ''' This Method <c>GetRecordCount</c> has 2 overloads
    ''' </summary>
    ''' <param name="sysParams">This param used as database connction, user ID
    '''     site ID, etc</param>
    ''' <remarks></remarks>
    Public Overridable Function GetRecordCount(ByVal sysParams() As String) As Integer
        Dim ds As DataSet
        Dim SqlBuffer As String

        SqlBuffer = "SELECT COUNT(*) FROM " & m_tableName
        ds = AppDB.getDataSet(sysParams, SqlBuffer)

        Return CInt(ds.Tables(0).Rows(0).Item(0))
    End Function

    ''' <summary>
    ''' This Method <c>GetRecordCount</c> has 2 overloads
    ''' </summary>
    ''' <param name="sysParams">This param used as database connction, user ID
    '''     site ID, etc</param>
    ''' <param name="conCol">The ConditionCollction, including column names, 
    '''     column values, logical operators, and math operators</param>
    ''' <remarks></remarks>
    Public Overridable Function GetRecordCount(ByVal sysParams() As String, _
            ByVal conCol As ConditionCollection) As Integer

        Dim ds As DataSet
        Dim SqlBuffer As String

        SqlBuffer = "SELECT COUNT(*) FROM " & m_tableName

        Dim strSqlWhere As String = BuildSql.BuildSqlByConditionCollection(sysParams, conCol)

        If strSqlWhere.Trim <> "" Then
            SqlBuffer = SqlBuffer & " WHERE " & strSqlWhere
        End If

        ds = AppDB.getDataSet(sysParams, SqlBuffer)

        Return CInt(ds.Tables(0).Rows(0).Item(0))
    End Function
    '''<summary>
    ''' 判断主键是否有变动
    '''</summary>
    '''<remarks></remarks>
    Public Function isKeyChange(ByVal sysParams() As String, ByVal ds As DataSet) As Boolean
        Dim row As DataRow
        Dim sqlWhere As String

        If m_pkFileds Is Nothing Then
            m_pkFileds = GetpkFileds(sysParams)
        End If

        Dim field As Field
        isKeyChange = False

        For Each row In ds.Tables(0).Rows
            For Each field In m_pkFileds
                sqlWhere = ""
                field.FldValue = row(field.FldName).ToString
            Next
        Next
    End Function

    ''' <summary>
    ''' This Method <c>WriteSysLog</c> insert the system log info in the 
    '''     TSYS_LOG table.
    ''' </summary>
    ''' <param name="sysParams">This param used as database connction, user ID
    '''     site ID, etc</param>
    ''' <param name="Action">This param is the action of current sql execute,
    '''     include "Add", "Update", "Delete"</param>
    ''' <param name="ds">The dataset including table data, as xml format write to 
    '''     the TSYS_LOG table.</param>
    ''' <param name="TableName">This param is the target current sql execute,
    '''     which is the protected member m_TableName.</param>
    ''' <remarks></remarks>
    Public Sub WriteSysLog(ByVal sysParams() As String, ByVal Action As String, _
        ByVal ds As DataSet, ByVal TableName As String)

        Dim content As String = ""
        If Not ds Is Nothing Then
            content = ds.GetXml
        End If
        Dim sqlLog As String
        sqlLog = "select * from TSYS_LOG WHERE 1=2"
        Dim dsLog As DataSet = AppDB.getDataSet(sysParams, sqlLog, "TSYS_LOG", "", "", "")
        Dim drLog As DataRow
        drLog = dsLog.Tables(0).NewRow()
        drLog("SYS_LOG_SITE") = sysParams(0)
        drLog("SYS_LOG_TABLE") = TableName
        drLog("SYS_LOG_USER") = sysParams(1)
        drLog("SYS_LOG_ACTION") = Action
        drLog("SYS_LOG_CONTENT") = content
        dsLog.Tables(0).Rows.Add(drLog)
        DbUtil.CommonManipulate(sysParams, dsLog)
    End Sub

    Public Sub WriteSysLog_LogOnOff(ByVal sysParams() As String, ByVal Action As String)

        Dim sqlLog As String
        sqlLog = "select * from TSYS_LOG_ONOFF WHERE 1=2"
        Dim dsLog As DataSet = AppDB.getDataSet(sysParams, sqlLog, "TSYS_LOG_ONOFF", "", "", "")
        Dim drLog As DataRow
        drLog = dsLog.Tables(0).NewRow()
        drLog("SYSL_ONOFF_SITE") = sysParams(0)
        drLog("SYSL_ONOFF_USER") = sysParams(1)
        drLog("SYSL_ONOFF_ACTION") = Action
        dsLog.Tables(0).Rows.Add(drLog)

        DbUtil.CommonManipulate(sysParams, dsLog)
    End Sub

End Class
