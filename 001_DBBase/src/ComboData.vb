Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms

''' <summary>
''' Fills a pair of parallel ComboBoxes from one query, with display text in comName and the
''' matching values in comValue at the same indexes, and keeps their selections aligned.
''' </summary>
Public Class ComboData
    Private comName As ComboBox
    ''' <summary>
    ''' Gate for the drop-down handler. It ends up True after each Get_SYS_DATA call, so the handler
    ''' syncs from then on.
    ''' </summary>
    Private booChange As Boolean = False
    Private comValue As ComboBox
    Private strTable As String
    Private strQuery As String
    Private strSql As String
    Private strNameField As String
    Private strValueField As String
    Private strName As String
    Private strValue As String

    Public Property mComName() As ComboBox
        Get
            Return comName
        End Get
        Set(ByVal comName1 As ComboBox)
            comName = comName1
        End Set
    End Property

    Public Property mComValue() As ComboBox
        Get
            Return comValue
        End Get
        Set(ByVal comValue1 As ComboBox)
            comValue = comValue1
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

#Region " 绑定 "
    ''' <summary>
    ''' The SQL is strSql if set, else "select * from " plus strTable. strQuery is appended after "
    ''' where ", then every "*" in the text is replaced by the name and value fields. E.g. table T,
    ''' fields N and V and query "K=1" give "select N,V from T where K=1". VB compares Nothing equal
    ''' to "", so unset strings count as empty.
    ''' </summary>
    Public Sub Get_SYS_DATA(ByVal sysParams As String(), Optional ByVal booModufy As Boolean = False, Optional ByVal booUnion As Boolean = True)
        Dim strNameField1 As String
        Dim dr As DataRow
        Dim ds As DataSet
        Dim intIndex, intCurrentIndex As Integer
        Dim strSqlText As String

        strNameField1 = ""
        If strNameField <> "" Then strNameField1 = strNameField
        If strValueField <> "" Then
            If strNameField1 <> "" Then
                strNameField1 = strNameField1 + "," + strValueField
            Else
                strNameField1 = strValueField
            End If
        End If
        strSqlText = strSql
        If strSqlText = "" Then strSqlText = "select * from " + strTable
        If strQuery <> "" Then strSqlText = strSqlText + " where " + strQuery
        If strNameField1 <> "" Then
            strSqlText = Replace(strSqlText, "*", strNameField1)
        End If
        ds = AppDB.getDataSet(sysParams, strSqlText)
        intIndex = 0
        intCurrentIndex = 0
        ' When no value is preset, the value to select comes from comValue.Tag. A Nothing Tag is
        ' first turned into "" so that ToString works.
        If comValue.Tag Is Nothing Then comValue.Tag = ""
        If mStrValue = "" Then mStrValue = comValue.Tag.ToString
        comName.Items.Clear()
        comValue.Items.Clear()
        ' booModufy False makes both combos pick-only; True lets the user type into them.
        If booModufy = False Then
            comName.DropDownStyle = ComboBoxStyle.DropDownList
            comValue.DropDownStyle = ComboBoxStyle.DropDownList
        Else
            comName.DropDownStyle = ComboBoxStyle.DropDown
            comValue.DropDownStyle = ComboBoxStyle.DropDown
        End If
        If ds.Tables(0).Rows.Count > 0 Then
            dr = ds.Tables(0).Rows(0)
            ' Rows go into both combos in the same order, so index i in one matches index i in the
            ' other. The last row whose value equals strValue sets the selection, and index 0 is
            ' used when none matches.
            For Each dr In ds.Tables(0).Rows
                comName.Items.Add(dr(strNameField).ToString)
                comValue.Items.Add(dr(strValueField).ToString)
                If dr(strValueField).ToString = strValue Then
                    intCurrentIndex = intIndex
                End If
                intIndex = intIndex + 1
            Next
        End If
        booChange = False
        ' Because the handler is hooked to DropDownClosed, it follows only user picks, not the
        ' code assignments below. That is why both combos are set explicitly.
        If booUnion Then AddHandler comName.DropDownClosed, AddressOf comName_DropDownClosed
        booChange = True
        If comName.Items.Count > 0 Then comName.SelectedIndex = intCurrentIndex
        If comValue.Items.Count > 0 Then comValue.SelectedIndex = intCurrentIndex
    End Sub
    ' 根据值,选择下拉列表
    Public Shared Sub Set_SYS_DATA(ByVal comV As ComboBox, ByVal comN As ComboBox, ByVal strV As String)
        Dim k As Integer

        If comV.Tag Is Nothing Then comV.Tag = ""
        If strV = "" Then strV = comV.Tag.ToString
        If comV.Items.Count > 0 Then
            comN.SelectedIndex = 0
            For k = 0 To comV.Items.Count - 1
                ' Each item is selected in turn so that comV.Text can be compared, and the method
                ' returns at the first match.
                comV.SelectedIndex = k
                If comV.Text = strV Then
                    comN.SelectedIndex = k
                    Return
                End If
            Next
            comV.SelectedIndex = 0
        End If
    End Sub
#End Region

#Region "事件处理"
    ''' <summary>
    ''' Copies the name combo's index to the value combo, which relies on both holding the same rows
    ''' in the same order.
    ''' </summary>
    Private Sub comName_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs)
        If booChange Then
            comValue.SelectedIndex = comName.SelectedIndex
        End If
    End Sub
#End Region
End Class
