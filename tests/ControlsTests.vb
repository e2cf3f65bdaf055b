Imports System.IO
Imports BestReader
Imports Xunit

' BestReader's helper classes: the lunar calendar behind Diary's day header, and the per-type
' file icons of the download list.
Public Class ControlsTests

    <Fact>
    Public Sub CalendarGivesTheLunarNewYear()
        ' 10 February 2024 is a Saturday and the first day of the first lunar month of the 甲辰
        ' year; the header joins week day, year name, lunar month and lunar day.
        Dim objCal As New UCnCalendar()
        objCal.SolarInitDate(2024, 2, 10)
        Assert.Equal("星期六 甲辰龙年 正月初一", objCal.CNWeekDayStr() & " " & objCal.YearAttribute(objCal.SolarYear) & " " &
                     objCal.CNMonthStr(objCal.LunarMonth) & "月" & objCal.CNDayStr(objCal.LunarDay))
    End Sub

    ' Solar terms, solar holidays and a leap month (2025 has a leap sixth month).
    <Theory>
    <InlineData(2024, 2, 4, "腊月廿五 立春 ")>
    <InlineData(2024, 12, 21, "冬月廿一 冬至 ")>
    <InlineData(2024, 10, 1, "八月廿九  国庆节")>
    <InlineData(2025, 7, 25, "闰六月初一  ")>
    Public Sub CalendarGivesTermsHolidaysAndLeapMonths(ByVal y As Integer, ByVal m As Integer, ByVal d As Integer, ByVal expected As String)
        ' An empty LunarTerm or SolarHoliday still leaves its separating space, which is why some
        ' expected strings end in a space or hold two spaces in a row.
        Dim objCal As New UCnCalendar()
        objCal.SolarInitDate(y, m, d)
        Assert.Equal(expected, objCal.CNMonthStr(objCal.LunarMonth) & "月" & objCal.CNDayStr(objCal.LunarDay) & " " & objCal.LunarTerm & " " & objCal.SolarHoliday)
    End Sub

    <Fact>
    Public Sub IconListKeepsOneIconPerFileType()
        ' A fresh temp folder per run keeps files from other runs out of the icon lookups; the
        ' Finally removes it even when an assert fails.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "icons-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            For Each name As String In {"a.txt", "b.TXT", "c.zip"}
                File.WriteAllText(Path.Combine(folder, name), "x")
            Next
            Dim small As New ImageList(), large As New ImageList()
            Dim icons As New IconListManager(small, large)
            Dim a As Integer = icons.AddFileIcon(Path.Combine(folder, "a.txt"))
            ' a.txt and b.TXT differ only in the case of the extension and get the same index, so
            ' the lookup ignores case; c.zip gets a new index.
            Assert.Equal(a, icons.AddFileIcon(Path.Combine(folder, "b.TXT")))
            Assert.NotEqual(a, icons.AddFileIcon(Path.Combine(folder, "c.zip")))
            ' Two file types leave two images in each list, so the small and large lists keep
            ' their indexes in step.
            Assert.Equal(2, small.Images.Count)
            Assert.Equal(2, large.Images.Count)
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class
