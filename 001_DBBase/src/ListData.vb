Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms

''' <summary>
''' ListBox counterpart of ComboData: it fills listName with display text and listValue with values
''' at matching indexes, and mirrors listName's selection onto listValue.
''' </summary>
Public Class ListData

    ''' <summary>
    ''' Gate for the selection handler. It is True after each Get_SYS_DATA call.
    ''' </summary>
    Private booChange As Boolean = False
    Private listName As ListBox
    Private listValue As ListBox
    Private strTable As String
    Private strQuery As String
    Private strSql As String
    Private strNameField As String
    Private strValueField As String
    Private strName As String
    Private strValue As String


    Public Property mListName() As ListBox
        Get
            Return listName
        End Get
        Set(ByVal listName1 As ListBox)
            listName = listName1
        End Set
    End Property


    Public Property mListValue() As ListBox
        Get
            Return listValue
        End Get
        Set(ByVal listValue1 As ListBox)
            listValue = listValue1
        End Set
    End Property

    Public Property mStrTable() As String
        Get
            Return strTable
        End Get
        Set(ByVal strTable1 As String)
            strTable = strTable1
        End Set
    End Property

    Public Property mStrQuery() As String
        Get
            Return strQuery
        End Get
        Set(ByVal strQuery1 As String)
            strQuery = strQuery1
        End Set
    End Property

    Public Property mStrSql() As String
        Get
            Return strSql
        End Get
        Set(ByVal strSql1 As String)
            strSql = strSql1
        End Set
    End Property

    Public Property mStrNameField() As String
        Get
            Return strNameField
        End Get
        Set(ByVal strNameField1 As String)
            strNameField = strNameField1
        End Set
    End Property

    Public Property mStrValueField() As String
        Get
            Return strValueField
        End Get
        Set(ByVal strValueField1 As String)
            strValueField = strValueField1
        End Set
    End Property

    Public Property mStrName() As String
        Get
            Return strName
        End Get
        Set(ByVal strName1 As String)
            strName = strName1
        End Set
    End Property

    Public Property mStrValue() As String
        Get
            Return strValue
        End Get
        Set(ByVal strValue1 As String)
            strValue = strValue1
        End Set
    End Property

#Region "  方法  "
    ''' <summary>
    ''' Builds the SQL the same way as ComboData: strSql, or "select * from " plus strTable, then "
    ''' where " plus strQuery, then every "*" replaced by the field list, so fields N and V give
    ''' "select N,V from ...". There is no Tag fallback here, so strValue must be set for a
    ''' preselection.
    ''' </summary>
    Public Sub Get_SYS_DATA(ByVal sysParams As String(), Optional ByVal booUnion As Boolean = True)
        Dim strNameField1 As String
        Dim dr As DataRow
        Dim ds As DataSet
        Dim intIndex, intCurrentIndex As Integer

        strNameField1 = ""
        If strNameField <> "" Then strNameField1 = strNameField
        If strValueField <> "" Then
            If strNameField1 <> "" Then
                strNameField1 = strNameField1 + "," + strValueField
            Else
                strNameField1 = strValueField
            End If
        End If
        Dim strSqlText As String = strSql
        If strSqlText = "" Then strSqlText = "select * from " + strTable
        If strQuery <> "" Then strSqlText = strSqlText + " where " + strQuery
        If strNameField1 <> "" Then
            strSqlText = Replace(strSqlText, "*", strNameField1)
        End If
        ds = AppDB.getDataSet(sysParams, strSqlText)
        intIndex = 0
        intCurrentIndex = 0
        listName.Items.Clear()
        listValue.Items.Clear()
        If ds.Tables(0).Rows.Count > 0 Then
            dr = ds.Tables(0).Rows(0)
            ' Both lists get rows in the same order so that their indexes line up. The last row
            ' whose value equals strValue wins; otherwise index 0 is selected.
            For Each dr In ds.Tables(0).Rows
                listName.Items.Add(dr(strNameField).ToString)
                listValue.Items.Add(dr(strValueField).ToString)
                If dr(strValueField).ToString = strValue Then
                    intCurrentIndex = intIndex
                End If
                intIndex = intIndex + 1
            Next
        End If
        booChange = False
        ' SelectedIndexChanged also fires for changes made in code, so the assignment below moves
        ' listValue too when booUnion is True. With booUnion False, listValue is left unselected.
        If booUnion Then AddHandler listName.SelectedIndexChanged, AddressOf comName_SelectedIndexChanged
        booChange = True
        If listName.Items.Count > 0 Then listName.SelectedIndex = intCurrentIndex
    End Sub
#End Region
#Region "事件  "
    ''' <summary>
    ''' Requires listValue to hold at least as many items as listName; otherwise setting the index
    ''' throws.
    ''' </summary>
    Private Sub comName_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If booChange Then
            listValue.SelectedIndex = listName.SelectedIndex
        End If
    End Sub
#End Region
End Class
