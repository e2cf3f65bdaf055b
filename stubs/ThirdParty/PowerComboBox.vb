' Stand-in for PowerComboBox (a third-party owner-drawn combo box, global namespace, not served
' here). It draws its own items, as BestReader sets DrawMode OwnerDrawFixed: an item's text is
' split into columns at ItemSeparator1 with GridColor lines between them; with CheckBoxes set the
' box is drawn with a check box showing Checked. DividerFormat and GroupColor are kept.
Public Class PowerComboBox
    Inherits ComboBox

    Public Property CheckBoxes() As Boolean
    Public Property Checked() As CheckState = CheckState.Unchecked
    Public Property DividerFormat() As String = ""
    Public Property GridColor() As Color = Color.LightGray
    Public Property GroupColor() As Color = SystemColors.WindowText
    Public Property ItemSeparator1() As Char = ","c
    Public Property ItemSeparator2() As Char = "&"c

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        e.DrawBackground()
        If e.Index >= 0 Then
            Dim r As Rectangle = e.Bounds
            If CheckBoxes Then
                Dim state As ButtonState = If(Checked = CheckState.Checked, ButtonState.Checked, ButtonState.Normal)
                ControlPaint.DrawCheckBox(e.Graphics, r.X + 1, r.Y + 1, r.Height - 2, r.Height - 2, state)
                r = New Rectangle(r.X + r.Height, r.Y, r.Width - r.Height, r.Height)
            End If
            Dim columns() As String = GetItemText(Items(e.Index)).Split(ItemSeparator1)
            Dim w As Integer = r.Width \ columns.Length
            Dim color As Color = If((e.State And DrawItemState.Selected) = DrawItemState.Selected, SystemColors.HighlightText, ForeColor)
            For i As Integer = 0 To columns.Length - 1
                Dim cell As New Rectangle(r.X + i * w, r.Y, w, r.Height)
                TextRenderer.DrawText(e.Graphics, columns(i), e.Font, cell, color, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                If i > 0 Then
                    Using p As New Pen(GridColor)
                        e.Graphics.DrawLine(p, cell.X - 1, cell.Y, cell.X - 1, cell.Bottom)
                    End Using
                End If
            Next
        End If
        e.DrawFocusRectangle()
        MyBase.OnDrawItem(e)
    End Sub
End Class
