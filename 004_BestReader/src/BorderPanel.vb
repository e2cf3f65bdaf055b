' Panel that, after its normal painting, draws a one-pixel rectangle in a settable color (blue by
' default) just inside its client area.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel.Design
Friend Class BorderPanel
    Inherits Panel
    Private clr As Color = Color.Blue

    Public Property BorderColor() As Color
        Get
            Return clr
        End Get
        Set(ByVal value As Color)
            clr = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim r As Rectangle = Me.ClientRectangle
        Using p As New Pen(clr, 0)
            ' Subtracting one from width and height keeps the right and bottom edges visible.
            e.Graphics.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
        End Using
    End Sub
End Class
