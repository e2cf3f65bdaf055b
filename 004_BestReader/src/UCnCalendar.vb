Imports System.Globalization

''' <summary>
''' 中国农历：由公历日期算出农历月、日，节气，公历节日，星期和年份的干支生肖。
''' 农历取自 ChineseLunisolarCalendar（1901-2100 年），节气按寿星通用公式计算。
''' </summary>
Public Class UCnCalendar
    ''' <summary>
    ''' One shared instance serves every object. Dates outside its supported range make the Get
    ''' calls in SolarInitDate throw.
    ''' </summary>
    Private Shared ReadOnly mLunisolar As New ChineseLunisolarCalendar()
    Private Shared ReadOnly mGan() As String = {"甲", "乙", "丙", "丁", "戊", "己", "庚", "辛", "壬", "癸"}
    Private Shared ReadOnly mZhi() As String = {"子", "丑", "寅", "卯", "辰", "巳", "午", "未", "申", "酉", "戌", "亥"}
    Private Shared ReadOnly mAnimal() As String = {"鼠", "牛", "虎", "兔", "龙", "蛇", "马", "羊", "猴", "鸡", "狗", "猪"}
    ''' <summary>
    ''' Index 0 is the first lunar month, which is why CNMonthStr looks up month - 1.
    ''' </summary>
    Private Shared ReadOnly mMonthName() As String = {"正", "二", "三", "四", "五", "六", "七", "八", "九", "十", "冬", "腊"}
    ''' <summary>
    ''' Index 0 is Sunday, matching DayOfWeek for CNWeekDayStr. CNDayStr also uses this array for
    ''' the units digit.
    ''' </summary>
    Private Shared ReadOnly mDayName() As String = {"日", "一", "二", "三", "四", "五", "六", "七", "八", "九", "十"}
    ' 节气从小寒起，每月两个；mTermInfo 为自 1900 年小寒起的分钟数
    Private Shared ReadOnly mTermName() As String = {"小寒", "大寒", "立春", "雨水", "惊蛰", "春分", "清明", "谷雨", "立夏", "小满", "芒种", "夏至", _
        "小暑", "大暑", "立秋", "处暑", "白露", "秋分", "寒露", "霜降", "立冬", "小雪", "大雪", "冬至"}
    Private Shared ReadOnly mTermInfo() As Integer = {0, 21208, 42467, 63836, 85337, 107014, 128867, 150921, 173149, 195551, 218072, 240693, _
        263343, 285989, 308563, 331033, 353350, 375494, 397447, 419210, 440795, 462224, 483532, 504758}
    ' 公历节日：MMdd 节日名
    Private Shared ReadOnly mSolarHoliday() As String = {"0101 元旦", "0214 情人节", "0308 妇女节", "0312 植树节", "0401 愚人节", "0501 劳动节", _
        "0504 青年节", "0601 儿童节", "0701 建党节", "0801 建军节", "0910 教师节", "1001 国庆节", "1225 圣诞节"}

    ''' <summary>
    ''' This state is filled by SolarInitDate, and every property and name lookup reads it, so
    ''' SolarInitDate must be called first.
    ''' </summary>
    Private mSolarDate As Date
    Private mLunarYear As Integer
    Private mLunarMonth As Integer
    Private mLunarDay As Integer
    Private mLunarLeap As Boolean

    Public Sub SolarInitDate(ByVal year As Integer, ByVal month As Integer, ByVal day As Integer)
        ' New Date throws for an impossible date such as February 30, before any field changes.
        mSolarDate = New Date(year, month, day)
        mLunarYear = mLunisolar.GetYear(mSolarDate)
        mLunarDay = mLunisolar.GetDayOfMonth(mSolarDate)
        ' GetMonth 在有闰月的年份里把闰月也算一个月（1-13），换回 1-12
        Dim iMonth As Integer = mLunisolar.GetMonth(mSolarDate)
        Dim iLeap As Integer = mLunisolar.GetLeapMonth(mLunarYear)
        ' For example, in a year whose GetLeapMonth is 5 (the leap month follows month 4),
        ' GetMonth 5 is the leap month: mLunarLeap becomes True and the month becomes 4. GetMonth
        ' 6 becomes the regular month 5.
        mLunarLeap = (iLeap > 0 And iMonth = iLeap)
        If iLeap > 0 And iMonth >= iLeap Then iMonth -= 1
        mLunarMonth = iMonth
    End Sub

    Public ReadOnly Property SolarYear() As Integer
        Get
            Return mSolarDate.Year
        End Get
    End Property

    Public ReadOnly Property SolarMonth() As Integer
        Get
            Return mSolarDate.Month
        End Get
    End Property

    Public ReadOnly Property SolarDay() As Integer
        Get
            Return mSolarDate.Day
        End Get
    End Property

    Public ReadOnly Property LunarMonth() As Integer
        Get
            Return mLunarMonth
        End Get
    End Property

    Public ReadOnly Property LunarDay() As Integer
        Get
            Return mLunarDay
        End Get
    End Property

    ''' <summary>
    ''' 当天是节气时返回节气名，否则返回空串。
    ''' </summary>
    Public ReadOnly Property LunarTerm() As String
        Get
            ' Each solar month holds two terms, at indices (month-1)*2 and the next one. For
            ' example, March checks indices 4 and 5, 惊蛰 and 春分.
            For i As Integer = (SolarMonth - 1) * 2 To (SolarMonth - 1) * 2 + 1
                If getTermDay(SolarYear, i) = SolarDay Then Return mTermName(i)
            Next
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' 当天的公历节日，没有时返回空串。
    ''' </summary>
    Public ReadOnly Property SolarHoliday() As String
        Get
            ' Entries start with MMdd and a space, so Substring(5) is the name. For example, 1001
            ' matches "1001 国庆节" and returns 国庆节.
            Dim strDay As String = mSolarDate.ToString("MMdd")
            For Each strHoliday As String In mSolarHoliday
                If strHoliday.StartsWith(strDay) Then Return strHoliday.Substring(5)
            Next
            Return ""
        End Get
    End Property

    Public Function CNWeekDayStr() As String
        Return "星期" & mDayName(mSolarDate.DayOfWeek)
    End Function

    ''' <summary>
    ''' 年份的干支和生肖，如 2024 为“甲辰龙年”。
    ''' </summary>
    Public Function YearAttribute(ByVal year As Integer) As String
        ' Year 4 gives i = 0, 甲子, and adding 60 before the second Mod keeps earlier years
        ' non-negative. For example, for 2024, 2020 Mod 60 = 40; 40 Mod 10 = 0 gives 甲, and 40 Mod
        ' 12 = 4 gives 辰 and 龙.
        Dim i As Integer = ((year - 4) Mod 60 + 60) Mod 60
        Return mGan(i Mod 10) & mZhi(i Mod 12) & mAnimal(i Mod 12) & "年"
    End Function

    ''' <summary>
    ''' 农历月名：正、二 … 冬、腊，当前日期在闰月时加“闰”。
    ''' </summary>
    Public Function CNMonthStr(ByVal month As Integer) As String
        ' The 闰 prefix comes from the date given to SolarInitDate, so it appears only when asking
        ' for that date's own month.
        If mLunarLeap And month = mLunarMonth Then Return "闰" & mMonthName(month - 1)
        Return mMonthName(month - 1)
    End Function

    ''' <summary>
    ''' 农历日名：初一 … 初十、十一 … 二十、廿一 … 廿九、三十。
    ''' </summary>
    Public Function CNDayStr(ByVal day As Integer) As String
        Select Case day
            Case 10
                Return "初十"
            Case 20
                Return "二十"
            Case 30
                Return "三十"
            Case Else
                ' The tens digit picks the prefix and the units digit picks the name. For example,
                ' 1 gives 初一, 15 gives 十五 and 23 gives 廿三. Multiples of ten are handled above
                ' because their units digit would give 日.
                Return New String() {"初", "十", "廿"}(day \ 10) & mDayName(day Mod 10)
        End Select
    End Function

    ''' <summary>
    ''' 某年第 n 个节气（0 为小寒）落在公历几号。
    ''' </summary>
    Private Shared Function getTermDay(ByVal year As Integer, ByVal n As Integer) As Integer
        Dim dBase As New Date(1900, 1, 6, 2, 5, 0, DateTimeKind.Utc)
        ' Adds a fixed number of milliseconds for each year since 1900 plus the term's minute
        ' offset. Only the day of the month is returned, so the caller must already know which
        ' month the term falls in; LunarTerm pairs the month with its two indices for that.
        Return dBase.AddMilliseconds(31556925974.7 * (year - 1900) + mTermInfo(n) * 60000.0).Day
    End Function
End Class
