Imports BestReader
Imports Xunit

' BestReader's screens with rules of their own: the novel search tab that gathers the sites'
' results, the chapter chooser a new book goes through, and registration, whose sign-in server
' is not there.
Public Class ScreensTests

    ' Each searcher hands addNew its "title|info|info|info◆link◆description▓" rows; BookGet adds
    ' the returned count to mCount itself, which must not count its rows twice.
    <Fact>
    Public Sub NovelSearchTurnsRowsIntoEntriesAndCountsThem()
        Dim f As New frmNovelSearch
        f.Timer1.Enabled = False
        f.KeyWord = "斗破苍穹"
        Assert.Equal(2, f.addNew("斗破苍穹 [ 玄幻|最新章节 >>> 第一章|2009-05-01|天蚕土豆 ]◆/html/1/◆少年萧炎▓武动乾坤 [ 玄幻|第二章|2010-01-01|天蚕土豆 ]◆/html/2/◆简介▓", "书楼", "http://www.shulou.com"))
        f.mCount = f.mCount + f.addNew("第三本|a|b|c◆/book/3/◆d▓▓", "啃书网", "http://www.bookge.com")
        Assert.Equal(3, f.mCount)
        Assert.Equal(3, f.NoteList1.innerPanel.Controls.Count)
        Dim entry As DataList = f.NoteList1.innerPanel.Controls.OfType(Of DataList)().First(Function(d) d.LinkLabel1.Tag.ToString.EndsWith("/html/2/"))
        Assert.Equal("http://www.shulou.com/html/2/", entry.LinkLabel1.Tag)
        Assert.Equal("简介", entry.Label3.Text)
        Assert.Contains("共找到 3 条结果", f.Label1.Text)
        f.Dispose()
    End Sub

    ' frmNovelConetnt selects the last chapter, calls LinkLabel1 and reads the selected rows after
    ' the dialog; a row picked in the dialog then LinkLabel1 takes it and every later chapter.
    <Theory>
    <InlineData(-1, "第4章")>
    <InlineData(1, "第2章,第3章,第4章")>
    Public Sub ChapterChooserReturnsTheChosenChapters(ByVal picked As Integer, ByVal expected As String)
        Dim fChap As New frmChap
        For i As Integer = 1 To 4
            fChap.DVList.Rows.Add(i.ToString, "第" & i & "章", "http://site/" & i & ".html", "2010-01-0" & i, "")
        Next
        fChap.DVList.CurrentCell = fChap.DVList.Rows(fChap.DVList.RowCount - 1).Cells(1)
        fChap.LinkLabel1_LinkClicked(Nothing, Nothing)
        AddHandler fChap.Shown, Sub()
                                    If picked >= 0 Then
                                        fChap.DVList.CurrentCell = fChap.DVList.Rows(picked).Cells(1)
                                        fChap.LinkLabel1_LinkClicked(Nothing, Nothing)
                                    End If
                                    fChap.OK.PerformClick()
                                End Sub
        fChap.ShowDialog()
        Assert.True(fChap.booOK)
        Dim chosen = (From r As DataGridViewRow In fChap.DVList.Rows Where r.Selected Select CStr(r.Cells(1).Value)).ToArray()
        Assert.Equal(expected, String.Join(",", chosen))
        fChap.Dispose()
    End Sub

    <Fact>
    Public Sub ChapterChooserCancelledLeavesBooOKFalse()
        Dim fChap As New frmChap
        fChap.DVList.Rows.Add("1", "第1章", "http://site/1.html", "", "")
        fChap.DVList.CurrentCell = fChap.DVList.Rows(0).Cells(1)
        fChap.LinkLabel1_LinkClicked(Nothing, Nothing)
        AddHandler fChap.Shown, Sub() fChap.Cancel.PerformClick()
        fChap.ShowDialog()
        Assert.False(fChap.booOK)
        fChap.Dispose()
    End Sub

    ' The user table is on the sign-in server, which is not there: with no answer (Nothing) the
    ' name check and the insert end showing so, nothing is saved and 注册 can be pressed again; a
    ' name already in the table is refused before any insert.
    <Fact>
    Public Sub RegistrationShowsWhyItStopped()
        Dim userBefore As String = BestReader.My.MySettings.Default.Bak2
        Dim f As New frmReg
        f.TextBox1.Text = "Reader"
        f.OK.Enabled = False
        f.check_UserReg(Nothing)
        Assert.Equal("无法连接注册服务器，请稍后再试！", f.Label5.Text)
        Assert.True(f.OK.Enabled)
        Dim ds As New DataSet
        ds.Tables.Add("T_USER").Columns.Add("USER_NAME")
        ds.Tables(0).Rows.Add("reader ")
        f.check_UserReg(ds)
        Assert.Equal("该用户名已被注册，请换一个！", f.Label5.Text)
        f.OK.Enabled = False
        f.RegFinish(Nothing)
        Assert.Equal("注册失败，无法连接注册服务器！", f.Label5.Text)
        Assert.True(f.OK.Enabled)
        Assert.Equal(userBefore, BestReader.My.MySettings.Default.Bak2)
        f.Dispose()
    End Sub
End Class
