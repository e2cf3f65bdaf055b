Imports System.ComponentModel

Namespace CustomDataGridViewColumn
    ''' <summary>
    ''' 评分列：单元格的值是 0 到 5 的整数，显示为对应个数的星（资源 star0-star5，选中的行用 starhot0-starhot5）。
    ''' </summary>
    Public Class RatingColumn
        Inherits DataGridViewImageColumn

        Public Sub New()
            MyBase.New()
            ' Every new cell in this column is cloned from this RatingCell template.
            Me.CellTemplate = New RatingCell()
        End Sub
    End Class

    Public Class RatingCell
        Inherits DataGridViewImageCell

        Public Sub New()
            MyBase.New()
            ' Declaring the value type as Integer makes the grid treat cell values as star counts.
            Me.ValueType = GetType(Integer)
        End Sub

        Public Overrides ReadOnly Property DefaultNewRowValue() As Object
            Get
                Return 0
            End Get
        End Property

        Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As TypeConverter, ByVal formattedValueTypeConverter As TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
            Dim iStar As Integer = 0
            ' Non-numeric values, including Nothing, show zero stars, and numbers are clamped to
            ' 0-5. For example, 7 shows star5 and -2 shows star0; CInt rounds, so 3.6 gives 4.
            If IsNumeric(value) Then iStar = Math.Max(0, Math.Min(5, CInt(value)))
            Dim strName As String = "star"
            ' Reading the state through the shared row with rowIndex avoids unsharing the row. The
            ' guards skip the lookup for a cell outside a grid row.
            If rowIndex >= 0 AndAlso DataGridView IsNot Nothing AndAlso (DataGridView.Rows.SharedRow(rowIndex).GetState(rowIndex) And DataGridViewElementStates.Selected) <> 0 Then strName = "starhot"
            ' For example, a selected row holding 3 loads the resource starhot3.
            Return My.Resources.ResourceManager.GetObject(strName & iStar.ToString)
        End Function
    End Class
End Namespace
