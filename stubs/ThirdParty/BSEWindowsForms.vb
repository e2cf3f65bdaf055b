' Stand-in for the BSE.Windows.Forms control library (ToolStripProgressBar, Splitter, the caption
' Panel with its colours, XPanderPanel), which is not served here. Only the members BestReader
' uses; the panels draw a caption bar, the progress bar draws its value and text.
Imports System.Drawing.Drawing2D

Namespace BSE.Windows.Forms

    ''' <summary>A progress bar that sits in a ToolStrip and draws its Text over the bar.</summary>
    Public Class ToolStripProgressBar
        Inherits ToolStripItem

        Private mValue As Integer
        Private mMaximum As Integer = 100
        Private mBackgroundColor As Color = SystemColors.Control
        Private mValueColor As Color = SystemColors.Highlight

        Public Property Value() As Integer
            Get
                Return mValue
            End Get
            Set(ByVal value As Integer)
                mValue = value
                Invalidate()
            End Set
        End Property

        Public Property Maximum() As Integer
            Get
                Return mMaximum
            End Get
            Set(ByVal value As Integer)
                mMaximum = value
                Invalidate()
            End Set
        End Property

        Public Property BackgroundColor() As Color
            Get
                Return mBackgroundColor
            End Get
            Set(ByVal value As Color)
                mBackgroundColor = value
                Invalidate()
            End Set
        End Property

        Public Property ValueColor() As Color
            Get
                Return mValueColor
            End Get
            Set(ByVal value As Color)
                mValueColor = value
                Invalidate()
            End Set
        End Property

        Protected Overrides ReadOnly Property DefaultSize() As Size
            Get
                Return New Size(100, 22)
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim r As New Rectangle(0, 2, Width - 1, Height - 5)
            Using b As New SolidBrush(mBackgroundColor)
                e.Graphics.FillRectangle(b, r)
            End Using
            If mMaximum > 0 AndAlso mValue > 0 Then
                Dim w As Integer = CInt(r.Width * Math.Min(mValue, mMaximum) / mMaximum)
                Using b As New SolidBrush(mValueColor)
                    e.Graphics.FillRectangle(b, New Rectangle(r.X, r.Y, w, r.Height))
                End Using
            End If
            e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
            TextRenderer.DrawText(e.Graphics, Text, Font, r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

    Public Class Splitter
        Inherits System.Windows.Forms.Splitter
    End Class

    Public Enum PanelStyle
        [Default]
        UseCustomColors
    End Enum

    ''' <summary>The colours a Panel draws with.</summary>
    Public Class CustomPanelColors
        Public Property BorderColor() As Color = SystemColors.ControlDark
        Public Property CaptionCloseIcon() As Color = SystemColors.ControlText
        Public Property CaptionExpandIcon() As Color = SystemColors.ControlText
        Public Property CaptionGradientBegin() As Color = SystemColors.ControlLightLight
        Public Property CaptionGradientEnd() As Color = SystemColors.Control
        Public Property CaptionGradientMiddle() As Color = SystemColors.ControlLight
        Public Property CaptionSelectedGradientBegin() As Color = SystemColors.GradientActiveCaption
        Public Property CaptionSelectedGradientEnd() As Color = SystemColors.GradientActiveCaption
        Public Property CaptionText() As Color = SystemColors.ControlText
        Public Property CollapsedCaptionText() As Color = SystemColors.ControlText
        Public Property ContentGradientBegin() As Color = SystemColors.Control
        Public Property ContentGradientEnd() As Color = SystemColors.Control
        Public Property InnerBorderColor() As Color = SystemColors.Window
    End Class

    ''' <summary>A container with a caption bar showing its Text; its controls sit below the caption.</summary>
    Public Class Panel
        Inherits System.Windows.Forms.Panel

        Private mCaptionHeight As Integer = 20
        Private mCaptionFont As Font = SystemFonts.DefaultFont
        Private ReadOnly mCustomColors As New CustomPanelColors()

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            Padding = New Padding(1, mCaptionHeight, 1, 1)
        End Sub

        Public Property AssociatedSplitter() As Splitter
        Public Property Image() As Image
        Public Property LinearGradientMode() As LinearGradientMode = LinearGradientMode.Vertical
        Public Property PanelStyle() As PanelStyle = PanelStyle.Default
        ''' <summary>
        ''' ShowExpandIcon, the tooltip texts and AssociatedSplitter are only stored: this stub
        ''' draws no close or expand icon and never collapses, unlike the library's Panel, which
        ''' shows those icons and collapses on them.
        ''' </summary>
        Public Property ShowExpandIcon() As Boolean
        Public Property ToolTipTextCloseIcon() As String
        Public Property ToolTipTextExpandIconPanelCollapsed() As String
        Public Property ToolTipTextExpandIconPanelExpanded() As String

        Public ReadOnly Property CustomColors() As CustomPanelColors
            Get
                Return mCustomColors
            End Get
        End Property

        Public Property CaptionFont() As Font
            Get
                Return mCaptionFont
            End Get
            Set(ByVal value As Font)
                mCaptionFont = value
                Invalidate()
            End Set
        End Property

        Public Property CaptionHeight() As Integer
            Get
                Return mCaptionHeight
            End Get
            Set(ByVal value As Integer)
                mCaptionHeight = value
                Padding = New Padding(1, value, 1, 1)
                Invalidate()
            End Set
        End Property

        <System.ComponentModel.Browsable(True)> _
        Public Overrides Property Text() As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim c As CustomPanelColors = mCustomColors
            Dim content As New Rectangle(0, mCaptionHeight, Width, Math.Max(1, Height - mCaptionHeight))
            Using b As New LinearGradientBrush(content, c.ContentGradientBegin, c.ContentGradientEnd, LinearGradientMode)
                e.Graphics.FillRectangle(b, content)
            End Using
            Dim caption As New Rectangle(0, 0, Width, Math.Max(1, mCaptionHeight))
            Using b As New LinearGradientBrush(caption, c.CaptionGradientBegin, c.CaptionGradientEnd, LinearGradientMode)
                e.Graphics.FillRectangle(b, caption)
            End Using
            Dim textLeft As Integer = 4
            If Image IsNot Nothing Then
                e.Graphics.DrawImage(Image, 2, (mCaptionHeight - Image.Height) \ 2)
                textLeft += Image.Width + 2
            End If
            TextRenderer.DrawText(e.Graphics, Text, mCaptionFont, New Rectangle(textLeft, 0, Width - textLeft, mCaptionHeight), c.CaptionText, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Using p As New Pen(c.BorderColor)
                e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub
    End Class

    ''' <summary>A captioned panel as used in an XPanderList; drawn like Panel.</summary>
    Public Class XPanderPanel
        Inherits Panel
    End Class

End Namespace
