' Stand-in for the Calendar DayView control library (namespace Calendar: DayView, DrawTool,
' Appointment and the event arguments), which is not served here. DayView draws one column per day
' from StartDate for DaysToShow days, rows of HalfHourHeight per half hour scrolled to StartHour,
' working hours from WorkingHourStart shaded, and the appointments it asks for through
' ResolveAppointments. The DrawTool turns mouse presses into a time selection or a selected
' appointment; typing on a selection raises NewAppointment when AllowNew is set.

Namespace Calendar

    Public Class Appointment
        Public Property StartDate() As Date
        Public Property EndDate() As Date
        Public Property Title() As String = ""
        Public Property Color() As Color = Color.White
        Public Property BorderColor() As Color = Color.Blue
        Public Property TextColor() As Color = Color.Black
        Public Property Locked() As Boolean
        Public Property Tag() As Object
    End Class

    Public Class ResolveAppointmentsEventArgs
        Inherits EventArgs

        Private ReadOnly mStart As Date
        Private ReadOnly mEnd As Date

        Public Sub New(ByVal start As Date, ByVal [end] As Date)
            mStart = start
            mEnd = [end]
        End Sub

        Public ReadOnly Property StartDate() As Date
            Get
                Return mStart
            End Get
        End Property

        Public ReadOnly Property EndDate() As Date
            Get
                Return mEnd
            End Get
        End Property

        Public Property Appointments() As New List(Of Appointment)
    End Class

    Public Class NewAppointmentEventArgs
        Inherits EventArgs

        Private ReadOnly mTitle As String
        Private ReadOnly mStart As Date
        Private ReadOnly mEnd As Date

        Public Sub New(ByVal title As String, ByVal start As Date, ByVal [end] As Date)
            mTitle = title
            mStart = start
            mEnd = [end]
        End Sub

        Public ReadOnly Property Title() As String
            Get
                Return mTitle
            End Get
        End Property

        Public ReadOnly Property StartDate() As Date
            Get
                Return mStart
            End Get
        End Property

        Public ReadOnly Property EndDate() As Date
            Get
                Return mEnd
            End Get
        End Property
    End Class

    ''' <summary>The mouse tool of a DayView: a press on an appointment selects it, a press and drag on empty time selects that time.</summary>
    Public Class DrawTool
        Private mAnchor As Date
        Private mDragging As Boolean

        Public Property DayView() As DayView

        Friend Sub MouseDown(ByVal e As MouseEventArgs)
            Dim hit As Appointment = DayView.AppointmentAt(e.Location)
            If hit IsNot Nothing Then
                DayView.SetSelection(hit, hit.StartDate, hit.EndDate)
                Return
            End If
            Dim t As Date
            If Not DayView.TimeAt(e.Location, t) Then Return
            mAnchor = t
            mDragging = (e.Button = MouseButtons.Left)
            DayView.SetSelection(Nothing, t, t.AddMinutes(30))
        End Sub

        Friend Sub MouseMove(ByVal e As MouseEventArgs)
            If Not mDragging Then Return
            Dim t As Date
            If Not DayView.TimeAt(e.Location, t) OrElse t.Date <> mAnchor.Date Then Return
            If t < mAnchor Then
                DayView.SetSelection(Nothing, t, mAnchor.AddMinutes(30))
            Else
                DayView.SetSelection(Nothing, mAnchor, t.AddMinutes(30))
            End If
        End Sub

        Friend Sub MouseUp(ByVal e As MouseEventArgs)
            mDragging = False
        End Sub
    End Class

    Public Class DayView
        Inherits Control

        Private Const HourLabelWidth As Integer = 50
        Private Const WorkingHourEnd As Integer = 18

        Private mStartDate As Date = Date.Today
        Private mDaysToShow As Integer = 1
        Private mHalfHourHeight As Integer = 18
        Private mWorkingHourStart As Integer = 8
        Private mSelectedAppointment As Appointment
        Private ReadOnly mScroll As New VScrollBar()
        Private ReadOnly mShown As New List(Of KeyValuePair(Of Rectangle, Appointment))

        Public Event ResolveAppointments(ByVal sender As Object, ByVal args As ResolveAppointmentsEventArgs)
        Public Event NewAppointment(ByVal sender As Object, ByVal args As NewAppointmentEventArgs)
        Public Event SelectionChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            mScroll.Dock = DockStyle.Right
            mScroll.Minimum = 0
            mScroll.Maximum = 47
            mScroll.LargeChange = 1
            mScroll.Value = 16
            AddHandler mScroll.ValueChanged, Sub() Invalidate()
            Controls.Add(mScroll)
            ActiveTool = New DrawTool()
            ActiveTool.DayView = Me
        End Sub

        Public Property ActiveTool() As DrawTool
        ''' <summary>
        ''' Only stored; nothing reads it, so no title is ever edited inside the view, whereas the
        ''' library's DayView lets the user edit an appointment's title in place when this is set.
        ''' </summary>
        Public Property AllowInplaceEditing() As Boolean
        Public Property AllowNew() As Boolean = True
        Public Property SelectionStart() As Date
        Public Property SelectionEnd() As Date

        Public ReadOnly Property SelectedAppointment() As Appointment
            Get
                Return mSelectedAppointment
            End Get
        End Property

        ''' <summary>The first day shown (its time of day is dropped).</summary>
        Public Property StartDate() As Date
            Get
                Return mStartDate
            End Get
            Set(ByVal value As Date)
                mStartDate = value.Date
                Invalidate()
            End Set
        End Property

        Public Property DaysToShow() As Integer
            Get
                Return mDaysToShow
            End Get
            Set(ByVal value As Integer)
                mDaysToShow = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        Public Property HalfHourHeight() As Integer
            Get
                Return mHalfHourHeight
            End Get
            Set(ByVal value As Integer)
                mHalfHourHeight = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        Public Property WorkingHourStart() As Integer
            Get
                Return mWorkingHourStart
            End Get
            Set(ByVal value As Integer)
                mWorkingHourStart = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The hour shown at the top of the view.</summary>
        Public Property StartHour() As Integer
            Get
                Return mScroll.Value \ 2
            End Get
            Set(ByVal value As Integer)
                mScroll.Value = Math.Max(0, Math.Min(23, value)) * 2
            End Set
        End Property

        Private ReadOnly Property HeaderHeight() As Integer
            Get
                Return Font.Height + 8
            End Get
        End Property

        Private ReadOnly Property DayWidth() As Integer
            Get
                Return Math.Max(1, (ClientSize.Width - HourLabelWidth - mScroll.Width) \ mDaysToShow)
            End Get
        End Property

        Private Function YOf(ByVal minutes As Double) As Integer
            Return HeaderHeight + CInt((minutes / 30 - mScroll.Value) * mHalfHourHeight)
        End Function

        ''' <summary>The half hour under a point, False outside the day columns.</summary>
        Friend Function TimeAt(ByVal pt As Point, ByRef t As Date) As Boolean
            If pt.X < HourLabelWidth OrElse pt.Y < HeaderHeight Then Return False
            Dim day As Integer = (pt.X - HourLabelWidth) \ DayWidth
            If day >= mDaysToShow Then Return False
            Dim halfHour As Integer = (pt.Y - HeaderHeight) \ mHalfHourHeight + mScroll.Value
            If halfHour > 47 Then Return False
            t = mStartDate.AddDays(day).AddMinutes(halfHour * 30)
            Return True
        End Function

        Friend Function AppointmentAt(ByVal pt As Point) As Appointment
            If pt.Y < HeaderHeight Then Return Nothing
            For i As Integer = mShown.Count - 1 To 0 Step -1
                If mShown(i).Key.Contains(pt) Then Return mShown(i).Value
            Next
            Return Nothing
        End Function

        Friend Sub SetSelection(ByVal appointment As Appointment, ByVal start As Date, ByVal [end] As Date)
            mSelectedAppointment = appointment
            SelectionStart = start
            SelectionEnd = [end]
            Invalidate()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            If ActiveTool IsNot Nothing Then ActiveTool.MouseDown(e)
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If ActiveTool IsNot Nothing Then ActiveTool.MouseMove(e)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If ActiveTool IsNot Nothing Then ActiveTool.MouseUp(e)
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Dim v As Integer = mScroll.Value - Math.Sign(e.Delta) * 2
            mScroll.Value = Math.Max(mScroll.Minimum, Math.Min(mScroll.Maximum, v))
        End Sub

        ' Typing on a selected time starts a new appointment with the typed text.
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If AllowNew AndAlso mSelectedAppointment Is Nothing AndAlso SelectionEnd > SelectionStart AndAlso Not Char.IsControl(e.KeyChar) Then
                ' The title is the one typed character, and each printable key pressed on a
                ' selected time raises the event again; the library's DayView instead opens an
                ' edit box seeded with that character and raises NewAppointment once, with the
                ' full text, when editing ends.
                RaiseEvent NewAppointment(Me, New NewAppointmentEventArgs(e.KeyChar.ToString(), SelectionStart, SelectionEnd))
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim dayW As Integer = DayWidth
            Dim header As Integer = HeaderHeight
            g.Clear(SystemColors.Window)

            ' Hour rows: working hours light, others shaded, a line every half hour.
            For h As Integer = mScroll.Value To 47
                Dim y As Integer = YOf(h * 30)
                If y > ClientSize.Height Then Exit For
                Dim working As Boolean = h >= mWorkingHourStart * 2 AndAlso h < WorkingHourEnd * 2
                Using b As New SolidBrush(If(working, Color.FromArgb(255, 255, 230), Color.FromArgb(255, 244, 188)))
                    g.FillRectangle(b, HourLabelWidth, y, dayW * mDaysToShow, mHalfHourHeight)
                End Using
                g.DrawLine(If(h Mod 2 = 0, SystemPens.ControlDark, SystemPens.ControlLight), HourLabelWidth, y, HourLabelWidth + dayW * mDaysToShow, y)
                If h Mod 2 = 0 Then
                    TextRenderer.DrawText(g, (h \ 2).ToString("00") & ":00", Font, New Rectangle(0, y, HourLabelWidth - 4, mHalfHourHeight * 2), ForeColor, TextFormatFlags.Right)
                End If
            Next

            ' The selected time.
            If mSelectedAppointment Is Nothing AndAlso SelectionEnd > SelectionStart AndAlso SelectionStart >= mStartDate AndAlso SelectionStart < mStartDate.AddDays(mDaysToShow) Then
                Dim x As Integer = HourLabelWidth + CInt((SelectionStart.Date - mStartDate).TotalDays) * dayW
                Dim y1 As Integer = YOf(SelectionStart.TimeOfDay.TotalMinutes)
                Dim y2 As Integer = YOf(If(SelectionEnd.Date > SelectionStart.Date, 1440, SelectionEnd.TimeOfDay.TotalMinutes))
                Using b As New SolidBrush(Color.FromArgb(120, SystemColors.Highlight))
                    g.FillRectangle(b, x, y1, dayW, y2 - y1)
                End Using
            End If

            ' Appointments of the range shown, side by side where they overlap on a day.
            Dim args As New ResolveAppointmentsEventArgs(mStartDate, mStartDate.AddDays(mDaysToShow))
            RaiseEvent ResolveAppointments(Me, args)
            mShown.Clear()
            For d As Integer = 0 To mDaysToShow - 1
                Dim day As Date = mStartDate.AddDays(d)
                Dim x As Integer = HourLabelWidth + d * dayW
                Dim list As List(Of Appointment) = If(args.Appointments, New List(Of Appointment)).FindAll(Function(a) a.StartDate.Date = day AndAlso a.EndDate > a.StartDate)
                list.Sort(Function(a, b) a.StartDate.CompareTo(b.StartDate))
                Dim laneEnds As New List(Of Date)
                Dim lanes As New List(Of Integer)
                For Each a As Appointment In list
                    Dim lane As Integer = laneEnds.FindIndex(Function(t) t <= a.StartDate)
                    If lane < 0 Then
                        laneEnds.Add(a.EndDate)
                        lane = laneEnds.Count - 1
                    Else
                        laneEnds(lane) = a.EndDate
                    End If
                    lanes.Add(lane)
                Next
                For i As Integer = 0 To list.Count - 1
                    Dim a As Appointment = list(i)
                    Dim laneW As Integer = (dayW - 8) \ Math.Max(1, laneEnds.Count)
                    Dim y1 As Integer = YOf(a.StartDate.TimeOfDay.TotalMinutes)
                    Dim y2 As Integer = YOf(If(a.EndDate.Date > day, 1440, a.EndDate.TimeOfDay.TotalMinutes))
                    Dim r As New Rectangle(x + 4 + lanes(i) * laneW, y1, laneW - 2, Math.Max(y2 - y1, 4))
                    Using b As New SolidBrush(a.Color)
                        g.FillRectangle(b, r)
                    End Using
                    Using p As New Pen(a.BorderColor, If(a Is mSelectedAppointment, 3, 1))
                        g.DrawRectangle(p, r)
                    End Using
                    TextRenderer.DrawText(g, a.Title, Font, Rectangle.Inflate(r, -3, -2), a.TextColor, TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis)
                    mShown.Add(New KeyValuePair(Of Rectangle, Appointment)(r, a))
                Next
            Next

            ' Day headers and column lines.
            g.FillRectangle(SystemBrushes.Control, 0, 0, ClientSize.Width, header)
            For d As Integer = 0 To mDaysToShow - 1
                Dim x As Integer = HourLabelWidth + d * dayW
                g.DrawLine(SystemPens.ControlDark, x, 0, x, ClientSize.Height)
                Dim text As String = mStartDate.AddDays(d).ToString("yyyy-MM-dd ddd")
                TextRenderer.DrawText(g, text, Font, New Rectangle(x, 0, dayW, header), ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
            g.DrawLine(SystemPens.ControlDark, 0, header - 1, ClientSize.Width, header - 1)
        End Sub
    End Class

End Namespace
