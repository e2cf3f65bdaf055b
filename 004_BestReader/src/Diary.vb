' Shows the current user's TWORK_LOG rows as appointments in a Calendar DayView and lets the user
' open, recolor, score, copy, delete and search them. Every appointment lives in the shared
' m_Appointments list. getWorkLogContent blanks the entries already there and appends one entry
' per returned row, and the ResolveAppointments handler gives the view those entries whose start
' falls in its visible range. The navigation, day-count, search and editor-dialog handlers each
' build a WHERE fragment, mostly through getDayString, and call getWorkLogContent again. Each
' title ends with the row's WL_ID between ▓ markers, which delete parses back out, and Tag carries
' the same WL_ID for the color updates.
Imports BestReader.modFunction
Imports Calendar
Imports BestReader.modBas
Imports DBBase
Public Class Diary
    Private mCancel As Boolean = False
    Private m_Appointments As List(Of Appointment)
    Public mRight As String = ""
    ''' <summary>
    ''' Holds the last WHERE fragment passed to getWorkLogContent.
    ''' </summary>
    Private mSqlDays As String = ""
    ''' <summary>
    ''' Extra SQL appended after the fragment in every getWorkLogContent query, including searches;
    ''' it must be empty or begin with a connector such as " and".
    ''' </summary>
    Public mQuery As String = ""
    Private _TabItem As TabPage

    Public Property TabItem() As TabPage
        Get
            Return Me._TabItem
        End Get
        Set(ByVal value As TabPage)
            Me._TabItem = value
        End Set
    End Property

    ''' <summary>
    ''' Sets up the view from saved settings before any data arrives. For more than one day the
    ''' start is Today minus CelDay plus 2, so CelDay = 3 starts at yesterday and shows yesterday to
    ''' tomorrow. CelDay = 1 starts today.
    ''' </summary>
    Private Sub Diary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DayView1.WorkingHourStart = 9
        If My.Settings.CelDay > 1 Then
            DayView1.StartDate = Today.AddDays(-My.Settings.CelDay + 2)
        Else
            DayView1.StartDate = Today.AddDays(-My.Settings.CelDay + 1)
        End If

        DayView1.DaysToShow = My.Settings.CelDay
        DayView1.HalfHourHeight = My.Settings.HalfHour
        TrackBar2.Value = My.Settings.HalfHour

        ' iniDayview creates m_Appointments and attaches the handlers. getTodayInfo fills
        ' ToolStripLabel3 because VB copies a ByRef property argument back after the call.
        iniDayview()
        getTodayInfo(ToolStripLabel3.Text)
        ' No rows are fetched here; Timer1_Tick performs the first load.
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Builds a one-line banner from the solar date, the weekday, the lunar year attribute and the
    ''' lunar month and day, followed by the lunar term and solar holiday. It returns the banner and
    ''' also stores it in strToday. The date comes from GmtTime, so it is the UTC day, not the local
    ''' one. On an exception the text built so far is kept.
    ''' </summary>
    Private Function getTodayInfo(ByRef strToday As String) As String
        getTodayInfo = ""
        Try
            Dim objCal As UCnCalendar
            objCal = New UCnCalendar()
            Dim strLunarTerm As String = ""
            Dim strSolarHoliday As String = ""

            objCal.SolarInitDate(My.Computer.Clock.GmtTime.Year, My.Computer.Clock.GmtTime.Month, My.Computer.Clock.GmtTime.Day)
            getTodayInfo = "今日： " & objCal.SolarYear & "年" & objCal.SolarMonth & "月" & objCal.SolarDay & "日   "
            getTodayInfo &= objCal.CNWeekDayStr() & "   "
            getTodayInfo &= "农历[" & objCal.YearAttribute(objCal.SolarYear) & "]"
            getTodayInfo &= objCal.CNMonthStr(objCal.LunarMonth) & "月" & _
                                objCal.CNDayStr(objCal.LunarDay) & "   "
            strLunarTerm = objCal.LunarTerm
            strSolarHoliday = objCal.SolarHoliday
            ' With no lunar term only the holiday is added. Otherwise the term and holiday are
            ' joined by a line break, which the two Replace calls below remove, leaving them
            ' directly adjacent.
            If strLunarTerm = "" Then
                getTodayInfo = getTodayInfo & strSolarHoliday
            Else
                getTodayInfo = getTodayInfo & strLunarTerm & vbNewLine & strSolarHoliday
            End If
            getTodayInfo = Replace(getTodayInfo, vbCr, "")
            getTodayInfo = Replace(getTodayInfo, vbLf, "")
        Catch ex As Exception
        End Try
        strToday = getTodayInfo
        Return getTodayInfo
    End Function
    Private Sub DayView1_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DayView1.DockChanged

    End Sub

    ''' <summary>
    ''' Adds appointments created inside the view to the shared list; nothing here writes them to
    ''' TWORK_LOG.
    ''' </summary>
    Private Sub dayView1_NewAppointment(ByVal sender As Object, ByVal args As NewAppointmentEventArgs) Handles DayView1.NewAppointment
        Dim newAppointment As New Appointment()

        newAppointment.StartDate = args.StartDate
        newAppointment.EndDate = args.EndDate
        newAppointment.Title = args.Title

        m_Appointments.Add(newAppointment)
    End Sub

    ''' <summary>
    ''' Syncs the context menu to the selected appointment. The lock and unlock items are enabled
    ''' and checked from Locked. The fill color chooses which of items 7 to 11 is checked and bold,
    ''' and which score CheckToolStripMenuItem shows. Errors are ignored.
    ''' </summary>
    Private Sub dayView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DayView1.SelectionChanged
        Try
            If DayView1.SelectedAppointment IsNot Nothing Then
                If Not mRight = "" Then
                    If DayView1.SelectedAppointment.BorderColor.ToString() = "Color [LightGreen]" Then
                        LockToolStripMenuItem.Enabled = True
                        UnlockToolStripMenuItem.Enabled = True
                    Else
                        LockToolStripMenuItem.Enabled = True
                        UnlockToolStripMenuItem.Enabled = True
                    End If
                Else
                    If DayView1.SelectedAppointment.BorderColor.ToString() = "Color [LightGreen]" Then
                        LockToolStripMenuItem.Enabled = True
                        UnlockToolStripMenuItem.Enabled = True
                    Else
                        LockToolStripMenuItem.Enabled = True
                        UnlockToolStripMenuItem.Enabled = True
                    End If
                End If

                ' Lock and unlock are kept as opposite checks of the same flag.
                LockToolStripMenuItem.Checked = DayView1.SelectedAppointment.Locked
                UnlockToolStripMenuItem.Checked = Not DayView1.SelectedAppointment.Locked
                ' Matches on Color.ToString() text, so only FromArgb colors with exactly these
                ' components match, and these are the values the item 7 to 11 click handlers
                ' assign. For example, FromArgb(128, 232, 240) prints as "Color [A=255, R=128,
                ' G=232, B=240]" and selects item 8 with score 2. White and unlisted colors fall
                ' to score 3.
                Select Case DayView1.SelectedAppointment.Color.ToString()
                    Case "Color [White]"
                        ToolStripMenuItem7.Checked = False
                        ToolStripMenuItem8.Checked = False
                        ToolStripMenuItem9.Checked = True
                        ToolStripMenuItem10.Checked = False
                        ToolStripMenuItem11.Checked = False
                        ' Each font is built from ToolStripMenuItem7.Font with only the style
                        ' replaced, so all five items keep its family and size.
                        ToolStripMenuItem7.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem8.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem9.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Bold)
                        ToolStripMenuItem10.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem11.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        CheckToolStripMenuItem.Text = "考核评分：3"
                    Case "Color [A=255, R=255, G=144, B=128]"
                        ToolStripMenuItem7.Checked = True
                        ToolStripMenuItem8.Checked = False
                        ToolStripMenuItem9.Checked = False
                        ToolStripMenuItem10.Checked = False
                        ToolStripMenuItem11.Checked = False
                        ToolStripMenuItem7.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Bold)
                        ToolStripMenuItem8.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem9.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem10.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem11.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        CheckToolStripMenuItem.Text = "考核评分：1"
                    Case "Color [A=255, R=128, G=232, B=240]"
                        ToolStripMenuItem7.Checked = False
                        ToolStripMenuItem8.Checked = True
                        ToolStripMenuItem9.Checked = False
                        ToolStripMenuItem10.Checked = False
                        ToolStripMenuItem11.Checked = False
                        ToolStripMenuItem7.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem8.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Bold)
                        ToolStripMenuItem9.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem10.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem11.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        CheckToolStripMenuItem.Text = "考核评分：2"
                    Case "Color [A=255, R=192, G=160, B=240]"
                        ToolStripMenuItem7.Checked = False
                        ToolStripMenuItem8.Checked = False
                        ToolStripMenuItem9.Checked = True
                        ToolStripMenuItem10.Checked = False
                        ToolStripMenuItem11.Checked = False
                        ToolStripMenuItem7.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem8.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem9.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Bold)
                        ToolStripMenuItem10.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem11.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        CheckToolStripMenuItem.Text = "考核评分：3"
                    Case "Color [A=255, R=208, G=200, B=128]"
                        ToolStripMenuItem7.Checked = False
                        ToolStripMenuItem8.Checked = False
                        ToolStripMenuItem9.Checked = False
                        ToolStripMenuItem10.Checked = True
                        ToolStripMenuItem11.Checked = False
                        ToolStripMenuItem7.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem8.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem9.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem10.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Bold)
                        ToolStripMenuItem11.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        CheckToolStripMenuItem.Text = "考核评分：4"
                    Case "Color [A=255, R=224, G=224, B=208]"
                        ToolStripMenuItem7.Checked = False
                        ToolStripMenuItem8.Checked = False
                        ToolStripMenuItem9.Checked = False
                        ToolStripMenuItem10.Checked = False
                        ToolStripMenuItem11.Checked = True
                        ToolStripMenuItem7.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem8.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem9.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem10.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem11.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Bold)
                        CheckToolStripMenuItem.Text = "考核评分：5"
                    Case Else
                        ToolStripMenuItem7.Checked = False
                        ToolStripMenuItem8.Checked = False
                        ToolStripMenuItem9.Checked = True
                        ToolStripMenuItem10.Checked = False
                        ToolStripMenuItem11.Checked = False
                        ToolStripMenuItem7.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem8.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem9.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Bold)
                        ToolStripMenuItem10.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        ToolStripMenuItem11.Font = New Font(ToolStripMenuItem7.Font, FontStyle.Regular)
                        CheckToolStripMenuItem.Text = "考核评分：3"
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Supplies the appointments for the range the view is about to draw. An entry is included when
    ''' its start lies between args.StartDate and args.EndDate inclusive, whatever its end. It
    ''' returns without setting args before iniDayview has created the list.
    ''' </summary>
    Private Sub dayView1_ResolveAppointments(ByVal sender As Object, ByVal args As ResolveAppointmentsEventArgs) Handles DayView1.ResolveAppointments
        If m_Appointments Is Nothing Then
            Return
        End If

        Dim appts As List(Of Appointment) = New List(Of Appointment)()

        For Each apt As Appointment In m_Appointments
            If apt.StartDate >= args.StartDate AndAlso apt.StartDate <= args.EndDate Then
                appts.Add(apt)
            End If
        Next


        args.Appointments = appts
    End Sub
    ''' <summary>
    ''' Applies the slider value as the half-hour row height and saves it, so the next Load restores
    ''' it to both the view and the slider.
    ''' </summary>
    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        DayView1.HalfHourHeight = TrackBar2.Value
        My.Settings.HalfHour = TrackBar2.Value
        ToolTip1.SetToolTip(TrackBar2, TrackBar2.Value.ToString)
    End Sub
    ''' <summary>
    ''' Creates the appointment list with one empty, zero-length placeholder, then attaches the
    ''' three view handlers. Failures are reported under the caption "Sub New".
    ''' </summary>
    Private Sub iniDayview()
        Try
            ' Add a few appointments
            m_Appointments = New List(Of Appointment)()

            Dim today As Date = Date.Now()

            ' Moves to 10 o'clock today by shifting the hour and then clearing the minutes;
            ' seconds and milliseconds remain. For example, 14:37:05 becomes 10:37:05 and then
            ' 10:00:05.
            today = today.AddHours(10 - today.Hour)
            today = today.AddMinutes(-today.Minute)

            Dim newAppointment As New Appointment()
            newAppointment.StartDate = today
            newAppointment.EndDate = newAppointment.StartDate
            newAppointment.Title = ""

            m_Appointments.Add(newAppointment)


            ' Add our handlers which handles the appointments
            AddHandler DayView1.NewAppointment, AddressOf dayView1_NewAppointment
            AddHandler DayView1.SelectionChanged, AddressOf dayView1_SelectionChanged
            AddHandler DayView1.ResolveAppointments, AddressOf dayView1_ResolveAppointments
        Catch ex As Exception
            modFunction.ShowStandardError(ex, "Sub New")
        End Try

    End Sub
    ''' <summary>
    ''' Loads the TWORK_LOG rows matching strQuery plus mQuery into the view. strQuery is pasted
    ''' after "where 1=1", so it must begin with " and", as getDayString and the search button
    ''' supply. Existing entries are never removed: each is reset, then one new appointment is
    ''' appended per row. When booQuery is True and rows exist, the view jumps to the first row's
    ''' start date.
    ''' </summary>
    Public Sub getWorkLogContent(ByVal strQuery As String, Optional ByVal booQuery As Boolean = False)
        Try
            DayView1.Tag = ""
            mSqlDays = strQuery
            Dim strSQL As String = "select * from TWORK_LOG where 1=1 " & strQuery & mQuery
            Dim da As System.Data.DataSet
            da = AppDB.getDataSet(modBas.sysParams, strSQL)
            Dim lstAppointments As List(Of Appointment) = New List(Of Appointment)()
            Dim dr As DataRow
            Dim app As Appointment
            ' Resetting rather than removing leaves previously loaded objects in the list as
            ' empty, zero-length entries.
            For Each app In m_Appointments
                app.EndDate = app.StartDate
                app.Title = ""
            Next
            Dim strTitle As String = ""
            ' Thirty line breaks are placed between the visible title text and the ▓WL_ID▓ marker
            ' that ends Title.
            For i As Integer = 0 To 29
                strTitle &= vbCrLf
            Next
            Dim strStartDate As String = ""
            Dim booFirst As Boolean = False
            Dim newAppointment1 As Appointment = New Appointment()
            If da.Tables(0).Rows.Count > 0 Then
                dr = da.Tables(0).Rows(0)
                For Each dr In da.Tables(0).Rows
                    If strStartDate = "" Then
                        strStartDate = dr.Item("WL_START_DATE").ToString
                    End If
                    newAppointment1 = New Appointment()
                    ' Dates are parsed from the column text with CType, so the text must be
                    ' readable as a date in the current culture. A failure leaves the loop and
                    ' reaches the outer handler, and rows already appended stay in the list.
                    newAppointment1.StartDate = CType(dr.Item("WL_START_DATE").ToString, Date)
                    newAppointment1.EndDate = CType(dr.Item("WL_END_DATE").ToString, Date)
                    ' Colors are stored as Color.ToString() text and turned back into Color values
                    ' by get_Color.
                    newAppointment1.BorderColor = get_Color(dr.Item("WL_BORDER_COLOR").ToString)
                    newAppointment1.Color = get_Color(dr.Item("WL_COLOR").ToString)
                    newAppointment1.TextColor = get_Color(dr.Item("WL_TEXT_COLOR").ToString)
                    ' For example, title "Meeting" with WL_ID 42 gives "Meeting", two line breaks,
                    ' thirty more line breaks, then "▓42▓".
                    newAppointment1.Title = dr.Item("WL_TITLE").ToString + vbCrLf + vbCrLf + strTitle & "▓" & dr.Item("WL_ID").ToString & "▓"
                    ' Tag holds the bare WL_ID, which the color dialogs use as the row key for
                    ' updates.
                    newAppointment1.Tag = dr.Item("WL_ID").ToString
                    m_Appointments.Add(newAppointment1)
                    newAppointment1.Locked = False
                Next
                Try
                    ' A missing or unparsable first start date is ignored, so the loaded rows
                    ' still display at the current position.
                    If booQuery Then
                        DayView1.StartDate = CDate(strStartDate)

                    End If

                Catch ex As Exception
                End Try

                ' A repaint is requested only when the query returned rows.
                DayView1.Invalidate()
            End If
        Catch ex As Exception
            modFunction.ShowStandardError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Opens frmWLContent for the day of the selected appointment. It looks up the current user's
    ''' row for that date, with single quotes in sysParams(1) doubled. If a row exists, the form
    ''' gets its title, a line break and ▓WL_ID▓; otherwise it gets only the date and user. If the
    ''' form reports mBooOK, the visible range is reloaded. With no selection the work goes to
    ''' ToolStripMenuItem3_Click.
    ''' </summary>
    Private Sub DayView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DayView1.DoubleClick
        Dim da As DataSet
        Dim strSQL As String
        Try
            If DayView1.SelectedAppointment Is Nothing = False Then
                strSQL = "SELECT WL_ID, WL_TITLE FROM TWORK_LOG WHERE (WL_CREATE_USER = '" & sysParams(1).Replace("'", "''") & "') AND (WL_DATE='" & Format(DayView1.SelectedAppointment.StartDate, "yyyy-MM-dd") & "')"
                da = AppDB.getDataSet(sysParams, strSQL)
                Dim frmDiary As New frmWLContent
                If da.Tables(0).Rows.Count > 0 Then
                    frmDiary.mWLContent = da.Tables(0).Rows(0).Item("WL_TITLE").ToString + vbCrLf + "▓" & da.Tables(0).Rows(0).Item("WL_ID").ToString + "▓"
                    frmDiary.mDateValue = DayView1.SelectedAppointment.StartDate
                    frmDiary.mUser = sysParams(1)
                    frmDiary.ShowDialog()
                Else
                    frmDiary.mDateValue = DayView1.SelectedAppointment.StartDate
                    frmDiary.mUser = sysParams(1)
                    frmDiary.ShowDialog()
                End If
                If frmDiary.mBooOK Then
                    getWorkLogContent(getDayString(DayView1.StartDate, My.Settings.CelDay), False)
                End If

                ' Disposed explicitly because a form shown with ShowDialog is not disposed when it
                ' closes.
                frmDiary.Dispose()
            Else
                ToolStripMenuItem3_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "DayView1_DoubleClick")
        End Try


    End Sub
    ''' <summary>
    ''' Turns the Color.ToString() text stored in TWORK_LOG back into a Color; any parse error
    ''' yields White.
    ''' </summary>
    Private Function get_Color(ByVal strColor As String) As System.Drawing.Color
        Dim intA, intR, intG, intB As Integer
        intA = 0
        intB = 0
        intG = 0
        intR = 0
        Dim arrRField() As String
        Try
            ' ARGB form, e.g. "Color [A=255, R=128, G=232, B=240]". After the brackets are removed
            ' and the text is split on "=", the parts are "Color A", "255, R", "128, G", "232, B"
            ' and "240".
            If InStr(strColor, "=") > 0 Then
                strColor = Replace(strColor, "]", "")
                strColor = Replace(strColor, "[", "")
                arrRField = strColor.Split("="c)
                ' The character count is arrRField(2) length minus comma position plus one. For
                ' "128, G" this is 6 - 4 + 1 = 3, and any digits-comma-space-letter text gives 3.
                ' So A, R and G are each read from the first three characters of their part, and B
                ' is the whole last part.
                intA = CInt(Strings.Left(arrRField(1).ToString, arrRField(2).ToString.Length - InStr(arrRField(2).ToString, ",") + 1))
                intR = CInt(Strings.Left(arrRField(2).ToString, arrRField(2).ToString.Length - InStr(arrRField(2).ToString, ",") + 1))
                intG = CInt(Strings.Left(arrRField(3).ToString, arrRField(2).ToString.Length - InStr(arrRField(2).ToString, ",") + 1))
                intB = CInt(arrRField(4).ToString)
                Return System.Drawing.Color.FromArgb(intA, intR, intG, intB)
            Else
                ' Named form: "Color [LightGreen]" becomes "LightGreen" and is resolved with
                ' FromName, while "Color [Empty]" maps to Color.Empty.
                strColor = Replace(strColor, "Color [", "")
                strColor = Replace(strColor, "]", "")
                If strColor = "Empty" Then
                    Return System.Drawing.Color.Empty
                Else
                    Return System.Drawing.Color.FromName(strColor)
                End If
            End If
        Catch ex As Exception
            Return System.Drawing.Color.White

        End Try
    End Function

    ''' <summary>
    ''' Lets the user pick a border color for the selected appointment and repaints. The color's
    ''' ToString() text is written to WL_BORDER_COLOR of the row whose WL_ID is in Tag, and
    ''' get_Color reads it back on the next load.
    ''' </summary>
    Private Sub BordercolorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BordercolorToolStripMenuItem.Click
        Dim workId As String
        If Me.DayView1.SelectedAppointment Is Nothing = False Then
            colorDialog1.Color = DayView1.SelectedAppointment.BorderColor
            If colorDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Me.DayView1.SelectedAppointment.BorderColor = colorDialog1.Color
                Me.DayView1.Invalidate()
                workId = DayView1.SelectedAppointment.Tag
                Call Database.update_Table("TWORK_LOG", "WL_ID", workId, "WL_BORDER_COLOR", colorDialog1.Color.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the border handler, for the fill color stored in WL_COLOR.
    ''' </summary>
    Private Sub ColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorToolStripMenuItem.Click
        Dim workId As String
        If Me.DayView1.SelectedAppointment Is Nothing = False Then
            colorDialog1.Color = DayView1.SelectedAppointment.Color
            If colorDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                Me.DayView1.SelectedAppointment.Color = colorDialog1.Color
                Me.DayView1.Invalidate()
                workId = DayView1.SelectedAppointment.Tag
                Call Database.update_Table("TWORK_LOG", "WL_ID", workId, "WL_COLOR", colorDialog1.Color.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the full title, including the padding line breaks and the ▓WL_ID▓ marker. With no
    ''' selection the resulting exception is swallowed.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Try
            Clipboard.SetText(DayView1.SelectedAppointment.Title)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Items 7 to 11 set fixed fill colors that SelectionChanged maps back to scores 1 to 5.
    ''' FromArgb with three arguments uses alpha 255, matching A=255 in those case labels. The color
    ''' changes in memory only; no TWORK_LOG update is made by these handlers.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        If Me.DayView1.SelectedAppointment Is Nothing = False Then
            Me.DayView1.SelectedAppointment.Color = Color.FromArgb(255, 144, 128)
            Me.DayView1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Score 2 color; it matches the second ARGB case in SelectionChanged.
    ''' </summary>
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        If Me.DayView1.SelectedAppointment Is Nothing = False Then
            Me.DayView1.SelectedAppointment.Color = Color.FromArgb(128, 232, 240)
            Me.DayView1.Invalidate()
        End If
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        If Me.DayView1.SelectedAppointment Is Nothing = False Then
            Me.DayView1.SelectedAppointment.Color = Color.FromArgb(192, 160, 240)
            Me.DayView1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Score 4 color; it matches the R=208 case in SelectionChanged.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        If Me.DayView1.SelectedAppointment Is Nothing = False Then
            Me.DayView1.SelectedAppointment.Color = Color.FromArgb(208, 200, 128)
            Me.DayView1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Score 5 color; it matches the R=224 case in SelectionChanged.
    ''' </summary>
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        If Me.DayView1.SelectedAppointment Is Nothing = False Then
            Me.DayView1.SelectedAppointment.Color = Color.FromArgb(224, 224, 208)
            Me.DayView1.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Builds the WHERE fragment for a run of days owned by the current user. For example, start D
    ''' with intDayCount 3 gives " and WL_DATE in ('D','D+1','D+2') and WL_CREATE_USER ='user' ",
    ''' with dates in yyyy-MM-dd form. A count of zero or less drops the date clause, leaving only
    ''' the user filter.
    ''' </summary>
    Private Function getDayString(ByVal StartDate As Date, ByVal intDayCount As Integer) As String
        Dim strDays As String = ""
        For i As Integer = 0 To intDayCount - 1
            strDays &= "'" & Format(StartDate.AddDays(i), "yyyy-MM-dd") & "',"
        Next i
        ' Left drops the comma after the last quoted date.
        If Not strDays.Length = 0 Then strDays = " and WL_DATE in (" & Strings.Left(strDays, strDays.Length - 1) & ")"
        strDays &= " and WL_CREATE_USER ='" & sysParams(1).Replace("'", "''") & "' "
        Return strDays
    End Function
    ''' <summary>
    ''' Opens the log editor for a day. The row is looked up by the selected appointment's date when
    ''' there is a selection, otherwise by SelectionStart. The form's date always comes from
    ''' SelectionStart. An mBooOK result reloads the visible range.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim strSQL As String = ""
        Dim da As DataSet
        If Not DayView1.SelectedAppointment Is Nothing Then
            strSQL = "SELECT WL_ID, WL_TITLE FROM TWORK_LOG WHERE (WL_CREATE_USER = '" & sysParams(1).Replace("'", "''") & "') AND WL_DATE='" & Format(DayView1.SelectedAppointment.StartDate, "yyyy-MM-dd") & "'"
            da = AppDB.getDataSet(sysParams, strSQL)
            Dim frmDiary As New frmWLContent
            If da.Tables(0).Rows.Count > 0 Then
                frmDiary.mWLContent = da.Tables(0).Rows(0).Item("WL_TITLE").ToString + vbCrLf + "▓" & da.Tables(0).Rows(0).Item("WL_ID").ToString + "▓"
                frmDiary.mDateValue = DayView1.SelectionStart
                frmDiary.mUser = sysParams(1)
                frmDiary.ShowDialog()
            Else
                frmDiary.mDateValue = DayView1.SelectionStart
                frmDiary.mUser = sysParams(1)
                frmDiary.ShowDialog()
            End If
            If frmDiary.mBooOK Then
                getWorkLogContent(getDayString(DayView1.StartDate, My.Settings.CelDay), False)
            End If

            frmDiary.Dispose()
        Else
            strSQL = "SELECT WL_ID, WL_TITLE FROM TWORK_LOG WHERE (WL_CREATE_USER = '" & sysParams(1).Replace("'", "''") & "') AND WL_DATE='" & Format(DayView1.SelectionStart, "yyyy-MM-dd") & "'"
            da = AppDB.getDataSet(sysParams, strSQL)
            Dim frmDiary As New frmWLContent
            If da.Tables(0).Rows.Count > 0 Then
                frmDiary.mWLContent = da.Tables(0).Rows(0).Item("WL_TITLE").ToString + vbCrLf + "▓" & da.Tables(0).Rows(0).Item("WL_ID").ToString + "▓"
                frmDiary.mDateValue = DayView1.SelectionStart
                frmDiary.mUser = sysParams(1)
                frmDiary.ShowDialog()
            Else
                frmDiary.mDateValue = DayView1.SelectionStart
                frmDiary.mUser = sysParams(1)
                frmDiary.ShowDialog()
            End If
            If frmDiary.mBooOK Then
                getWorkLogContent(getDayString(DayView1.StartDate, My.Settings.CelDay), False)
            End If

            frmDiary.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected appointment's row after confirmation. Mid starts at IndexOf("▓") + 1,
    ''' the 1-based position of the first marker, and takes up to LastIndexOf("▓") characters,
    ''' clamped at the end; stripping the markers then turns "…▓42▓" into "42". A title without a
    ''' marker gives a start of 0, which Mid rejects, and the error is shown.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click

        Try
            If Me.DayView1.SelectedAppointment Is Nothing = False Then
                If MsgBox("您确定要删除数据吗？", vbYesNo Or vbInformation, "系统提示") = MsgBoxResult.Yes Then

                    Dim strWorklogID As String = Mid(DayView1.SelectedAppointment.Title, DayView1.SelectedAppointment.Title.IndexOf("▓") + 1, DayView1.SelectedAppointment.Title.LastIndexOf("▓")).Replace("▓", "")
                    AppDB.DelData(modBas.sysParams, "TWORK_LOG", "WL_ID", strWorklogID, False, "")
                    ' The entry is reset the same way getWorkLogContent resets old entries instead
                    ' of being taken out of the list.
                    Me.DayView1.SelectedAppointment.EndDate = DayView1.SelectedAppointment.StartDate
                    Me.DayView1.SelectedAppointment.Title = ""
                    Me.DayView1.Invalidate()
                End If

            End If
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same path as a double-click on the view.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        DayView1_DoubleClick(sender, e)
    End Sub

    ''' <summary>
    ''' Cuts the WL_ID from the selected title using the same marker parsing as delete; errors are
    ''' shown under the caption "DayView1_Click".
    ''' </summary>
    Private Sub DayView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DayView1.Click
        Dim strTitle As String
        Dim strWorkLogID As String
        Try
            If DayView1.SelectedAppointment Is Nothing = False Then
                strWorkLogID = Mid(DayView1.SelectedAppointment.Title, DayView1.SelectedAppointment.Title.IndexOf("▓") + 1, DayView1.SelectedAppointment.Title.LastIndexOf("▓")).Replace("▓", "")
                strTitle = ""
                For i As Integer = 0 To 29
                    strTitle &= vbCrLf
                Next

            End If

        Catch ex As Exception
            ShowStandardError(ex, "DayView1_Click")
        End Try

    End Sub

    ''' <summary>
    ''' Moves the view start to the picked date and reloads the saved number of days from there.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Try
            DayView1.StartDate = DateTimePicker1.Value
            getWorkLogContent(getDayString(DayView1.StartDate, My.Settings.CelDay), False)
        Catch ex As Exception
            ShowStandardError(ex, "MonthCalendar1")
        End Try
    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    ''' <summary>
    ''' One-shot: the timer is switched off before loading, so this first load after Load runs only
    ''' once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        getWorkLogContent(getDayString(DayView1.StartDate, My.Settings.CelDay), False)
    End Sub

    Private Sub ToolStripDropDownButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click

    End Sub

    ''' <summary>
    ''' Sets the number of visible days from the clicked item's Tag, saves it to CelDay, and places
    ''' the view so it ends today. Seven days start at Today-6, and one day starts today. Load
    ''' instead starts more than one day at Today minus CelDay plus 2. A non-numeric Tag raises an
    ''' error that is shown.
    ''' </summary>
    Private Sub ToolStripDropDownButton1_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStripDropDownButton1.DropDownItemClicked
        Try
            Dim intDay As Integer = CInt(e.ClickedItem.Tag.ToString())
            ToolStripDropDownButton1.Text = "显示天数 " + intDay.ToString + "天"
            DayView1.DaysToShow = intDay
            My.Settings.CelDay = intDay
            If intDay > 1 Then
                DayView1.StartDate = Today.AddDays(-intDay + 1)
            Else
                DayView1.StartDate = Today.AddDays(intDay - 1)
            End If
            getWorkLogContent(getDayString(DayView1.StartDate, My.Settings.CelDay), False)
        Catch ex As Exception
            ShowStandardError(ex, "ContextMenuStrip1_ItemClicked")
        End Try

    End Sub

    ''' <summary>
    ''' Steps the view one day forward. Setting DateTimePicker1.Value raises ValueChanged when the
    ''' value differs, and that handler also sets StartDate and reloads the same range.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Application.DoEvents()
        DayView1.StartDate = DayView1.StartDate.AddDays(1)
        DateTimePicker1.Value = DayView1.StartDate
        getWorkLogContent(getDayString(DayView1.StartDate, My.Settings.CelDay), False)
    End Sub

    ''' <summary>
    ''' Steps the view one day back, with the same picker interaction as the forward button.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Application.DoEvents()
        DayView1.StartDate = DayView1.StartDate.AddDays(-1)
        DateTimePicker1.Value = DayView1.StartDate
        getWorkLogContent(getDayString(DayView1.StartDate, My.Settings.CelDay), False)
    End Sub

    ''' <summary>
    ''' Searches titles. Empty text reloads the visible range; otherwise a LIKE '%text%' filter with
    ''' quotes doubled is passed with booQuery True, so the view jumps to the first match. The
    ''' search fragment has no date or user condition of its own; only mQuery narrows it further.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If ToolStripTextBox1.Text.Trim = "" Then
            getWorkLogContent(getDayString(DayView1.StartDate, My.Settings.CelDay), False)
        Else
            getWorkLogContent(" and WL_TITLE like '%" + ToolStripTextBox1.Text.Trim().Replace("'", "''") + "%'", True)
        End If

    End Sub
End Class
