' Stand-in for MT.WindowsUI.MTSplitter (a painted splitter from a third-party library that is not
' served here): a Splitter that fills itself with a gradient from SplitterLightColor to
' SplitterDarkColor at SplitterPaintAngle, draws SplitterPointCount grip dots in its middle and a
' SplitterBorderColor border.
Imports System.Drawing.Drawing2D

Namespace MT.WindowsUI

    Public Class MTSplitter
        Inherits System.Windows.Forms.Splitter

        Public Property SplitterBorderColor() As Color = Color.Transparent
        Public Property SplitterDarkColor() As Color = SystemColors.ControlDark
        Public Property SplitterLightColor() As Color = SystemColors.ControlLight
        Public Property SplitterPaintAngle() As Single
        Public Property SplitterPointCount() As Integer

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim r As Rectangle = ClientRectangle
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using b As New LinearGradientBrush(r, SplitterLightColor, SplitterDarkColor, SplitterPaintAngle)
                e.Graphics.FillRectangle(b, r)
            End Using
            Dim vertical As Boolean = (Dock = DockStyle.Left OrElse Dock = DockStyle.Right)
            Using b As New SolidBrush(SplitterDarkColor)
                For i As Integer = 0 To SplitterPointCount - 1
                    Dim offset As Integer = (i - SplitterPointCount \ 2) * 4
                    If vertical Then
                        e.Graphics.FillRectangle(b, r.Width \ 2 - 1, r.Height \ 2 + offset, 2, 2)
                    Else
                        e.Graphics.FillRectangle(b, r.Width \ 2 + offset, r.Height \ 2 - 1, 2, 2)
                    End If
                Next
            End Using
            Using p As New Pen(SplitterBorderColor)
                e.Graphics.DrawRectangle(p, 0, 0, r.Width - 1, r.Height - 1)
            End Using
        End Sub
    End Class

End Namespace
