Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports BestReader
Imports DBBase
Imports Xunit

' BestReader's local tools, each from the program's start (frmMain on a thread of its own with a
' temporary database): the download panel, splitting a TXT into a book, the money book, the diary
' and the music player. Message boxes and dialogs the jobs open are answered by a timer on the
' form's thread, as a user would.
Public Class ToolsTests

    ' The form thread's queue: BackgroundWorker completions and the Downloader's events are posted here.
    Private Class QueueContext
        Inherits SynchronizationContext
        ''' <summary>
        ''' Concurrent because Post can be called from worker threads while the form thread is
        ''' draining.
        ''' </summary>
        Public ReadOnly Pending As New System.Collections.Concurrent.ConcurrentQueue(Of Action)
        ''' <summary>
        ''' Nothing runs here: the callback is only queued, so it runs later on whichever thread
        ''' calls Drain, which is the form thread through WaitFor or the pump timer.
        ''' </summary>
        Public Overrides Sub Post(ByVal d As SendOrPostCallback, ByVal state As Object)
            Pending.Enqueue(Sub() d(state))
        End Sub
        ''' <summary>
        ''' TryDequeue is tried again after each item, so work posted by a callback that is running
        ''' is also run before Drain returns.
        ''' </summary>
        Public Sub Drain()
            Dim work As Action = Nothing
            Do While Pending.TryDequeue(work)
                work()
            Loop
        End Sub
    End Class

    ''' <summary>
    ''' Polls the condition every 20 ms and, between checks, drains the queued completions and pumps
    ''' window messages, because most of the conditions waited on only become true once posted work
    ''' or form timers have run. It returns False at the deadline instead of throwing, so callers
    ''' wrap it in Assert.True with a message. It must run on a thread whose current context is a
    ''' QueueContext, as the form thread in WithMainForm and the timer ticks on it are.
    ''' </summary>
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition()
            ' The deadline is checked only after the condition has failed, so a condition that is
            ' already true returns True at once.
            If Now > deadline Then Return False
            CType(SynchronizationContext.Current, QueueContext).Drain()
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Runs body on a fresh STA thread that owns the main form, a QueueContext, a pump timer and a
    ''' temporary folder for the database. The test thread blocks for up to 120 s, and an exception
    ''' raised on the form thread, assertion failures included, is carried back and thrown there.
    ''' </summary>
    Private Shared Sub WithMainForm(ByVal body As Action(Of frmMain))
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                ' Without this, creating the first control would install a
                                ' WindowsFormsSynchronizationContext over the QueueContext set
                                ' just below, and posted completions would go to the message loop
                                ' instead of Pending. It is set back to True in the Finally.
                                WindowsFormsSynchronizationContext.AutoInstall = False
                                Dim context As New QueueContext
                                SynchronizationContext.SetSynchronizationContext(context)
                                ' Keeps the queue running while a modal dialog has the thread.
                                Dim pump As New System.Windows.Forms.Timer With {.Interval = 30}
                                ' The tick runs on this thread, so the queue keeps draining even
                                ' while ShowDialog or MsgBox runs its own loop and no WaitFor is
                                ' active.
                                AddHandler pump.Tick, Sub() context.Drain()
                                pump.Start()
                                ' A new folder on each run means that no test sees a database file
                                ' left by another.
                                Dim dir As String = Path.Combine(Path.GetTempPath(), "tools-" & Guid.NewGuid().ToString("N"))
                                Try
                                    Directory.CreateDirectory(dir)
                                    ' sysParams is the shared parameter array the program and
                                    ' AppDB read. Its third entry is the OLE DB connection string,
                                    ' pointed at the temporary folder, and its fourth is the
                                    ' program's base directory with any trailing slash trimmed.
                                    modBas.sysParams = {"S0001", "tester", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(dir, "BestReader.db"), AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c), "GB", "HS0002", "0", ""}
                                    Dim f As New frmMain
                                    f.Show()
                                    ' The body starts only after the main form's own first load
                                    ' has filled the shelf list's data set.
                                    Assert.True(WaitFor(Function() f.MyCollect1.mDS IsNot Nothing), "first load of the lists")
                                    Try
                                        ' Close and Dispose are in a Finally so that the form goes
                                        ' away even when the body throws, and the outer Catch
                                        ' still records the exception.
                                        body(f)
                                    Finally
                                        f.Close()
                                        f.Dispose()
                                    End Try
                                Catch ex As Exception
                                    ' Stored rather than rethrown, since an exception left
                                    ' unhandled on this thread would not reach the test runner.
                                    failure = ex
                                Finally
                                    pump.Dispose()
                                    WindowsFormsSynchronizationContext.AutoInstall = True
                                    Try
                                        ' Best effort: a file still held open leaves the folder
                                        ' behind without hiding the test's own result.
                                        Directory.Delete(dir, True)
                                    Catch
                                    End Try
                                End Try
                            End Sub)
        ' Windows Forms and the Clipboard calls used by the tests need a single-threaded
        ' apartment.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ' Two minutes bounds a hung form thread, such as a modal dialog that nothing answered.
        Assert.True(t.Join(120000), "form thread timed out")
        ' ToString keeps the form thread's original stack trace in the new exception's message.
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    ' Runs act on the next shown form whose type is named typeName ("MessageBoxForm" for MsgBox).
    Private Shared Sub OnDialog(ByVal typeName As String, ByVal act As Action(Of Form))
        ' A one-shot watcher. Every 100 ms it looks for a visible open form of that type name and
        ' runs act on the first one found. It has to be armed before the call that opens the
        ' dialog, because that call blocks until the dialog closes, and its ticks then arrive
        ' through the dialog's own message loop.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' Visible is checked so that a form which has been created but not
                               ' yet shown is not acted on.
                               For Each f As Form In Application.OpenForms
                                   If f.GetType().Name = typeName AndAlso f.Visible Then
                                       ' The timer is stopped before act runs, because act may
                                       ' pump messages through WaitFor, and a tick in that time
                                       ' would otherwise run act a second time on the same form.
                                       t.Stop()
                                       t.Dispose()
                                       act(f)
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a modal form closes it, so the pending MsgBox call returns result.
    ''' </summary>
    Private Shared Sub Answer(ByVal result As DialogResult)
        OnDialog("MessageBoxForm", Sub(box) box.DialogResult = result)
    End Sub

    ' Calls a form's event handler as its control would.
    Private Shared Sub Raise(ByVal target As Object, ByVal name As String, ParamArray args As Object())
        ' NonPublic lets this reach Private and Friend handlers. An exception thrown inside the
        ' handler arrives wrapped in a TargetInvocationException, and a misspelt name gives
        ' Nothing from GetMethod and so a NullReferenceException.
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Sub

    ''' <summary>
    ''' Reads the database named in sysParams, so it only works inside WithMainForm after the
    ''' parameters are set.
    ''' </summary>
    Private Shared Function Count(ByVal sql As String) As Integer
        Return AppDB.getDataSet(modBas.sysParams, sql).Tables(0).Rows.Count
    End Function

    ' Download folder of the program (its own path, built as Download.vb builds it).
    Private Shared ReadOnly DownloadDir As String = AppDomain.CurrentDomain.BaseDirectory & "Download\"

    ''' <summary>
    ''' Each entry pairs a column with its value around the 〓 mark, which is the form AppDB.AddNew
    ''' takes here. Status "0" rows are the ones the panel fetches, and the asserts below expect "2"
    ''' once a row has been fetched.
    ''' </summary>
    Private Shared Sub Queue(ByVal name As String, ByVal link As String, ByVal status As String, ByVal file As String)
        AppDB.AddNew(modBas.sysParams, "TDOWNLOAD", "D_ID", {"D_NAME〓" & name, "D_TYPE〓", "D_FORMAT〓", "D_LINK〓" & link, "D_SIZE〓1K", "D_STATUS〓" & status, "D_FILE〓" & file, "D_USER〓tester", "D_DATE〓2020-01-01 00:00:00"})
    End Sub

    ''' <summary>
    ''' WebSites serves the two links for the duration of the Using block, so the downloads never
    ''' leave the machine.
    ''' </summary>
    <Fact>
    Public Sub DownloadPanelFetchesQueuedItemsInTurnAndRequeuesAMissingFile()
        WithMainForm(Sub(f)
                         Dim d As Download = f.PropertiesWindow.Download1
                         Using sites As New WebSites()
                             sites.Add("http://files.example/a.txt", "第一章 开始", "utf-8", "text/plain")
                             sites.Add("http://files.example/b.zip", "PK-zip", "utf-8", "application/zip")
                             Queue("dl-a", "http://files.example/a.txt", "0", "")
                             Queue("dl-b", "http://files.example/b.zip", "0", "")
                             ' The refresh waits until Timer2 is running, so the click comes after
                             ' the panel's own first load.
                             Assert.True(WaitFor(Function() d.Timer2.Enabled), "first load of the list")
                             d.ButtonRefresh.PerformClick()
                             ' Column 6 shows the status. Both rows are queued with status 0 and
                             ' the second was added last, so its "2" is waited on together with a
                             ' count of two rows.
                             Assert.True(WaitFor(Function() d.DVList.RowCount = 2 AndAlso d.DVList.Rows(1).Cells(6).Value.ToString = "2"), "both fetched")
                             ' Each file is named after D_NAME plus the extension of its link:
                             ' "dl-a" and ".txt" give dl-a.txt in the download folder.
                             Dim fileA As String = DownloadDir & "dl-a.txt", fileB As String = DownloadDir & "dl-b.zip"
                             Try
                                 Assert.Equal("第一章 开始", File.ReadAllText(fileA))
                                 Assert.Equal("PK-zip", File.ReadAllText(fileB))
                                 ' Column 5 shows the saved path, which is also what D_FILE holds
                                 ' according to the count just below.
                                 Assert.Equal(fileB, d.DVList.Rows(1).Cells(5).Value)
                                 Assert.Equal(2, Count("SELECT D_ID FROM TDOWNLOAD WHERE D_STATUS=2 AND D_FILE<>''"))
                                 ' A missing file is offered again; the queue fetches it on its next turn.
                                 File.Delete(fileA)
                                 ' Row 0 is dl-a, whose file was just deleted. Yes answers the
                                 ' offer to fetch it again, and the status goes back to 0 before
                                 ' the handler returns, as the next count checks.
                                 d.DVList.CurrentCell = d.DVList.Rows(0).Cells(1)
                                 Answer(DialogResult.Yes)
                                 Raise(d, "DVList_DoubleClick", d.DVList, EventArgs.Empty)
                                 Assert.Equal(1, Count("SELECT D_ID FROM TDOWNLOAD WHERE D_STATUS=0"))
                                 Assert.True(WaitFor(Function() File.Exists(fileA) AndAlso d.DVList.Rows(0).Cells(6).Value.ToString = "2"), "fetched again")
                                 ' A TXT read whole (not split) goes on the shelf at the page reached.
                                 Answer(DialogResult.No)
                                 ' Stays 0 unless the reader's action runs. The page read after
                                 ' the first label click is the value B_DOWITH must then hold.
                                 Dim page As Integer = 0
                                 OnDialog("frmAllRead", Sub(r)
                                                            Raise(r, "ToolStripStatusLabel1_Click", Nothing, EventArgs.Empty)
                                                            page = CType(r, frmAllRead).mSavePage
                                                            Raise(r, "ToolStripStatusLabel2_Click", Nothing, EventArgs.Empty)
                                                        End Sub)
                                 Raise(d, "DVList_DoubleClick", d.DVList, EventArgs.Empty)
                                 ' TBOOK starts empty in the fresh database, so Rows(0) is the
                                 ' book that was just shelved.
                                 Dim shelf As DataRow = AppDB.getDataSet(modBas.sysParams, "SELECT B_NAME, B_STATUS, B_DOWITH, B_LINK FROM TBOOK").Tables(0).Rows(0)
                                 Assert.Equal({"dl-a", "1", page.ToString, fileA}, shelf.ItemArray.Select(Function(v) v.ToString).ToArray())
                                 ' The main form's shelf list picks up the new book on its own, so
                                 ' the check waits for it.
                                 Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 1), "on the shelf")
                                 ' Copy link, delete one, clear all.
                                 d.DVList.CurrentCell = d.DVList.Rows(1).Cells(1)
                                 d.CopyToolStripMenuItem.PerformClick()
                                 Assert.Equal("http://files.example/b.zip", Clipboard.GetText())
                                 d.ToolStripButton3.PerformClick()
                                 Assert.Equal(1, d.DVList.RowCount)
                                 Assert.Equal(1, Count("SELECT D_ID FROM TDOWNLOAD"))
                                 d.DeleteAllToolStripMenuItem.PerformClick()
                                 Assert.Equal(0, d.DVList.RowCount)
                                 Assert.Equal(0, Count("SELECT D_ID FROM TDOWNLOAD"))
                             Finally
                                 ' File.Delete does nothing for a missing file, so this cleanup
                                 ' also holds when an earlier step failed.
                                 File.Delete(fileA)
                                 File.Delete(fileB)
                             End Try
                         End Using
                     End Sub)
    End Sub

    <Fact>
    Public Sub DownloadedTxtIsSplitIntoChaptersImportedAndOpened()
        WithMainForm(Sub(f)
                         Dim d As Download = f.PropertiesWindow.Download1
                         ' The file is written before it is queued. It is given status "2" and a
                         ' saved path, so the panel treats it as already fetched and no web site
                         ' is needed.
                         Dim txt As String = DownloadDir & "三国.txt"
                         Directory.CreateDirectory(DownloadDir)
                         ' Six lines separated by LF only, with a heading on the first, third and
                         ' fifth line.
                         File.WriteAllText(txt, "第一章 桃园结义" & vbLf & "话说天下大势" & vbLf & "第二章 黄巾起义" & vbLf & "张角" & vbLf & "第三章 董卓进京" & vbLf & "何进")
                         Try
                             Queue("三国", "http://files.example/三国.txt", "2", txt)
                             Assert.True(WaitFor(Function() d.Timer2.Enabled), "first load of the list")
                             d.ButtonRefresh.PerformClick()
                             Assert.True(WaitFor(Function() d.DVList.RowCount = 1), "list")
                             d.DVList.CurrentCell = d.DVList.Rows(0).Cells(1)
                             Dim preview As String = Nothing, titles As New List(Of String)
                             ' This time Yes answers the question, which sends the file to
                             ' frmBookSplit rather than the whole-text reader.
                             Answer(DialogResult.Yes)
                             OnDialog("frmBookSplit", Sub(form)
                                                          Dim s As frmBookSplit = CType(form, frmBookSplit)
                                                          ' The file is read and split by the first rule as it opens.
                                                          WaitFor(Function() s.DVList.RowCount = 3)
                                                          For Each ro As DataGridViewRow In s.DVList.Rows
                                                              titles.Add(ro.Cells(1).Value.ToString)
                                                          Next
                                                          ' Row 1 is the second chapter. The click shows its
                                                          ' text in RichTextBox2, and Button2 imports the
                                                          ' chapters and closes the dialog.
                                                          s.DVList.CurrentCell = s.DVList.Rows(1).Cells(1)
                                                          Raise(s, "DVList_CellClick", s.DVList, New DataGridViewCellEventArgs(1, 1))
                                                          preview = s.RichTextBox2.Text
                                                          s.Button2.PerformClick()
                                                      End Sub)
                             ' This blocks until the split dialog closes, so titles and preview
                             ' are filled in by the time the asserts below run.
                             Raise(d, "DVList_DoubleClick", d.DVList, EventArgs.Empty)
                             Assert.Equal({"第一章", "第二章", "第三章"}, titles.ToArray())
                             ' The chapter text runs from its heading line up to the start of the
                             ' next heading, so it keeps the LF that ends the body line.
                             Assert.Equal("第二章 黄巾起义" & vbLf & "张角" & vbLf, preview)
                             ' The imported book opens as a document tab, and Single also checks
                             ' that exactly one such tab exists.
                             Dim book As frmNovelConetnt = f.DockPanel.Documents.OfType(Of frmNovelConetnt)().Single()
                             Assert.Equal("三国", book.TabText)
                             Assert.True(WaitFor(Function() book.DVList.Columns(1).HeaderText.Contains("共")), "chapters listed")
                             Assert.Equal("章节列表 共 3 章", book.DVList.Columns(1).HeaderText)
                             Assert.Equal(3, book.DVList.RowCount)
                             Dim ds As DataSet = AppDB.getDataSet(modBas.sysParams, "SELECT B_ID, B_NAME, B_BIGTYPE, B_LINK FROM TBOOK")
                             ' The book row points back at the source TXT, and its key is the same
                             ' BOOKID the open tab uses.
                             Assert.Equal("opentxt", ds.Tables(0).Rows(0)("B_BIGTYPE"))
                             Assert.Equal(txt, ds.Tables(0).Rows(0)("B_LINK"))
                             Assert.Equal(book.BOOKID, ds.Tables(0).Rows(0)("B_ID"))
                             ' The chapters are saved while the tab loads, hence the wait, which
                             ' matches on the book's own ID.
                             Assert.True(WaitFor(Function() Count("SELECT BC_ID FROM TBOOK_CONTENT WHERE BC_BOOK='" & book.BOOKID & "'") = 3), "chapters saved")
                             ' Ordering by BC_SORT descending brings the last chapter first. Its
                             ' content has no trailing LF because the file ends right after its
                             ' body.
                             Dim last As DataRow = AppDB.getDataSet(modBas.sysParams, "SELECT BC_TITLE, BC_CONTENT FROM TBOOK_CONTENT ORDER BY BC_SORT DESC").Tables(0).Rows(0)
                             Assert.Equal("第三章", last("BC_TITLE"))
                             Assert.Equal("第三章 董卓进京" & vbLf & "何进", last("BC_CONTENT"))
                         Finally
                             File.Delete(txt)
                         End Try
                     End Sub)
    End Sub

    ' Each preset rule of the split dialog finds its kind of heading; the text before a heading
    ' goes with the first chapter, the rest of the file with the last.
    <Theory>
    <InlineData(0, "序" & vbLf & "第一章 甲" & vbLf & "a" & vbLf & "第2章 乙" & vbLf & "b", "第一章|第2章")>
    <InlineData(1, "第1章 甲" & vbLf & "a" & vbLf & "第2章 乙" & vbLf & "b", "第1章 |第2章 ")>
    <InlineData(2, "第一回 甲" & vbLf & "a" & vbLf & "第二节 乙" & vbLf & "b", "第一回|第二节")>
    <InlineData(3, "第一卷 甲" & vbLf & "a" & vbLf & "第二部 乙" & vbLf & "b", "第一卷|第二部")>
    <InlineData(4, "一、甲<br>a" & vbLf & "二、乙<br>b", "一、甲<|二、乙<")>
    <InlineData(5, "章节名（甲）a" & vbLf & "章节名（乙）b", "章节名（甲）|章节名（乙）")>
    Public Sub SplitRuleFindsItsHeadings(ByVal rule As Integer, ByVal text As String, ByVal expected As String)
        ' The split dialog is used on its own, without the main form. Button1_Click splits the
        ' text by the rule chosen in ComboBox1, column 1 of each row holds the heading found and
        ' column 2 the chapter's text. Rule 0 keeps only the heading mark, while rule 1 keeps the
        ' space after it. In the rule 0 case the opening preface line is carried in the first
        ' row's text.
        Using s As New frmBookSplit
            s.RichTextBox1.Text = text
            s.ComboBox1.SelectedIndex = rule
            s.Button1_Click(Nothing, Nothing)
            Assert.Equal(expected, String.Join("|", s.DVList.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value.ToString)))
            ' CRLF is folded back to LF before the compare. Joining every chapter's text must then
            ' give back the input exactly, which shows the split neither drops nor repeats any
            ' characters.
            Assert.Equal(text, String.Concat(s.DVList.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value.ToString)).Replace(vbCrLf, vbLf))
        End Using
    End Sub

    ' Fills one line of the entry dialog through its cell editors.
    Private Shared Sub EnterLine(ByVal a As frmMoneyAdd, ByVal row As Integer, ByVal income As Boolean, ByVal category As String, ByVal amount As String, ByVal pay As String)
        ' Type, category and payment are written straight into columns 2, 3 and 6. The amount in
        ' column 5 goes through the TextBoxMoney editor, the way the dialog takes typed input.
        a.DVMoney.Rows(row).Cells(2).Value = If(income, "收入", "支出")
        a.DVMoney.Rows(row).Cells(3).Value = category
        a.DVMoney.Rows(row).Cells(6).Value = pay
        a.DVMoney.CurrentCell = a.DVMoney.Rows(row).Cells(5)
        Raise(a, "DV_TBILL_CONTENT_CellClick", a.DVMoney, New DataGridViewCellEventArgs(5, row))
        ' Mono then raises the grid's Click for the same cell: the editor stays.
        Dim cell As System.Drawing.Rectangle = a.DVMoney.GetCellDisplayRectangle(5, row, True)
        Raise(a, "DVMoney_Click", a.DVMoney, New MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0))
        ' Checks that the editor is still hosted on the grid after the click.
        Assert.Same(a.DVMoney, a.TextBoxMoney.Parent)
        a.TextBoxMoney.Text = amount
        ' The typed amount is written back into the cell by the LostFocus handler.
        Raise(a, "TextBoxMoney_LostFocus", a.TextBoxMoney, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub MoneyBookAddsAnEntryWithTwoLinesAndListsItByPeriod()
        WithMainForm(Sub(f)
                         ' The test adds a category, which lands in Bak5 and is saved, so all
                         ' three settings are put back and saved again in the Finally.
                         Dim bak As String() = {BestReader.My.MySettings.Default.Bak5, BestReader.My.MySettings.Default.Bak6, BestReader.My.MySettings.Default.Bak7}
                         Try
                             f.MoneyToolStripMenuItem.PerformClick()
                             Dim m As frmMoney = f.DockPanel.Documents.OfType(Of frmMoney)().Single()
                             Assert.Equal("money", m.Tag)
                             ' An entry of last year, written as the dialog writes one.
                             Using old As New frmMoneyAdd
                                 ' An entry dated long before the current month. It is outside the
                                 ' default period and so only shows under "All", as the row counts
                                 ' below show.
                                 old.TIC_CRM_Add(modBas.sysParams, "", "", "10", "未报销", "", "", "", "", "", "旧账", "0", "0", "black", "white", "2001-05-06", "2001-05-06", "", "", -8, 0, "")
                             End Using
                             ' New entry: two lines, a category added through the category dialog.
                             OnDialog("frmMoneyAdd", Sub(form)
                                                         Dim a As frmMoneyAdd = CType(form, frmMoneyAdd)
                                                         OnDialog("frmMoneyTye", Sub(tf)
                                                                                     Dim ty As frmMoneyTye = CType(tf, frmMoneyTye)
                                                                                     ty.ComboBox1.SelectedIndex = 0
                                                                                     ty.TextBox1.Text = "稿费"
                                                                                     ty.Button1.PerformClick()
                                                                                     ty.OK.PerformClick()
                                                                                 End Sub)
                                                         a.LinkLabel7.Links(0).Enabled = True
                                                         Raise(a, "LinkLabel7_LinkClicked", a.LinkLabel7, New LinkLabelLinkClickedEventArgs(a.LinkLabel7.Links(0)))
                                                         ' Once the category dialog has closed, the type list
                                                         ' holds exactly the two entry types.
                                                         Assert.Equal({"收入", "支出"}, a.PowerComboBox3.Items.Cast(Of String)())
                                                         a.PowerComboBox2.SelectedIndex = 1
                                                         a.TextBoxReamark.Text = "出差"
                                                         EnterLine(a, 0, True, "稿费", "100", "现金")
                                                         EnterLine(a, 1, False, "打车", "30.5", "信用卡")
                                                         a.OK.PerformClick()
                                                     End Sub)
                             ' Opens the entry dialog modally. The watcher armed above fills it in
                             ' and presses OK before this call returns.
                             m.TBNew.PerformClick()
                             ' Bak5 holds the categories as a list separated by "|".
                             Assert.Contains("稿费", BestReader.My.MySettings.Default.Bak5.Split("|"c))
                             ' This month: the new entry, its two lines folded under it.
                             Assert.Equal(3, m.DVList.RowCount)
                             ' 100 in income minus 30.5 in expense gives 69.5, shown with two
                             ' decimals.
                             Assert.Equal("合计：69.50", m.DVList.Rows(0).Cells(3).Value)
                             Assert.False(m.DVList.Rows(1).Visible)
                             Assert.Equal("当前收入小计：100    支出小计：30.5    收支合计：69.5", m.ToolStripStatusLabel1.Text)
                             ' AllToolStripMenuItem adds the old entry, 3 + 1 = 4 rows, and
                             ' TodayToolStripMenuItem brings the list back to 3.
                             Raise(m, "ToolStripDropDownButton1_DropDownItemClicked", m.ToolStripDropDownButton1, New ToolStripItemClickedEventArgs(m.AllToolStripMenuItem))
                             Assert.Equal(4, m.DVList.RowCount)
                             Raise(m, "ToolStripDropDownButton1_DropDownItemClicked", m.ToolStripDropDownButton1, New ToolStripItemClickedEventArgs(m.TodayToolStripMenuItem))
                             Assert.Equal(3, m.DVList.RowCount)
                             ' Expand, mark reimbursed, search, by payment type.
                             Raise(m, "DVList_CellClick", m.DVList, New DataGridViewCellEventArgs(0, 0))
                             Assert.True(m.DVList.Rows(1).Visible AndAlso m.DVList.Rows(2).Visible)
                             m.DVList.CurrentCell = m.DVList.Rows(0).Cells(8)
                             ' Marking the entry reimbursed changes the entry row and both of its
                             ' line rows to 3 rows in all. The old entry is not touched, so the
                             ' count is 3 rather than 4.
                             Raise(m, "DVList_CellContentClick", m.DVList, New DataGridViewCellEventArgs(8, 0))
                             Assert.Equal(3, Count("SELECT IC_ID FROM TIC_CRM WHERE IC_NAME='已报销'"))
                             m.ToolStripTextBox1.Text = "打车"
                             ' The search leaves visible only the rows whose category matches.
                             m.TBQuery.PerformClick()
                             Assert.Equal({"打车"}, m.DVList.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) r.Cells(3).Value.ToString).ToArray())
                             ' Clicking a cell in the payment column copies that payment type into
                             ' the search box.
                             Raise(m, "DVList_CellContentClick", m.DVList, New DataGridViewCellEventArgs(6, 1))
                             Assert.Equal("信用卡", m.ToolStripTextBox1.Text)
                             ' Edit: the dialog opens with the entry's lines; one more line is saved.
                             m.ButtonRefresh.PerformClick()
                             m.DVList.CurrentCell = m.DVList.Rows(0).Cells(1)
                             Dim shownLines As Integer = 0
                             OnDialog("frmMoneyAdd", Sub(form)
                                                         Dim a As frmMoneyAdd = CType(form, frmMoneyAdd)
                                                         shownLines = a.DVMoney.RowCount
                                                         a.LinkLabel6.Links(0).Enabled = True
                                                         ' LinkLabel6 adds a third, empty line, and that line
                                                         ' is filled in through its cell editor.
                                                         Raise(a, "LinkLabel6_LinkClicked", a.LinkLabel6, New LinkLabelLinkClickedEventArgs(a.LinkLabel6.Links(0)))
                                                         EnterLine(a, 2, False, "工作餐", "20", "现金")
                                                         a.OK.PerformClick()
                                                     End Sub)
                             m.TBModify.PerformClick()
                             ' The edit dialog opened with the two saved lines.
                             Assert.Equal(2, shownLines)
                             Assert.Equal(4, m.DVList.RowCount)
                             ' 100 − 30.5 − 20 = 49.5. Four rows show: the entry and its three
                             ' lines.
                             Assert.Equal("合计：49.50", m.DVList.Rows(0).Cells(3).Value)
                             ' Five rows in the table: the old entry, the new entry and its three
                             ' lines.
                             Assert.Equal(5, Count("SELECT IC_ID FROM TIC_CRM"))
                             ' Exclude takes an (unfolded) line off the list only; delete removes the entry.
                             Raise(m, "DVList_CellClick", m.DVList, New DataGridViewCellEventArgs(0, 0))
                             ' After the unfold, row 3 is the third line. Excluding it shortens
                             ' the grid to 3 rows while the table keeps all 5.
                             m.DVList.CurrentCell = m.DVList.Rows(3).Cells(1)
                             m.OutToolStripMenuItem.PerformClick()
                             Assert.Equal(3, m.DVList.RowCount)
                             Assert.Equal(5, Count("SELECT IC_ID FROM TIC_CRM"))
                             m.DVList.CurrentCell = m.DVList.Rows(0).Cells(1)
                             Answer(DialogResult.Yes)
                             ' Yes confirms the delete. The entry and its three lines go, which
                             ' leaves only the old entry (5 → 1), and that entry is outside the
                             ' current period, so the grid is empty.
                             m.ToolStripButton3.PerformClick()
                             Assert.Equal(0, m.DVList.RowCount)
                             Assert.Equal(1, Count("SELECT IC_ID FROM TIC_CRM"))
                             m.Close()
                         Finally
                             BestReader.My.MySettings.Default.Bak5 = bak(0) : BestReader.My.MySettings.Default.Bak6 = bak(1) : BestReader.My.MySettings.Default.Bak7 = bak(2)
                             BestReader.My.MySettings.Default.Save()
                         End Try
                     End Sub)
    End Sub

    ' The VIP check (60 s, shortened here) fires while the entry dialog is up: its message shows
    ' and the book closes once the dialog is gone.
    <Fact>
    Public Sub MoneyBookClosesForANonVipUserOnceTheOpenDialogIsGone()
        ' Both watchers are armed together and poll on their own. The message box watcher sets
        ' told and closes the message while the entry dialog is still open. The entry dialog
        ' watcher then waits for told, waits one more second, and closes the dialog.
        WithMainForm(Sub(f)
                         f.MoneyToolStripMenuItem.PerformClick()
                         Dim m As frmMoney = f.DockPanel.Documents.OfType(Of frmMoney)().Single()
                         ' 200 ms lets the check fire while the entry dialog is still open.
                         m.Timer1.Interval = 200
                         Dim told As Boolean = False
                         OnDialog("MessageBoxForm", Sub(box)
                                                        told = True
                                                        box.DialogResult = DialogResult.OK
                                                    End Sub)
                         OnDialog("frmMoneyAdd", Sub(a)
                                                     WaitFor(Function() told)
                                                     ' A condition that is never true turns this into a
                                                     ' one-second pause that keeps draining the queue and
                                                     ' pumping messages.
                                                     WaitFor(Function() False, 1)
                                                     a.Close()
                                                 End Sub)
                         ' This blocks until the entry dialog is closed by the watcher above,
                         ' after which the book is expected to dispose itself within five seconds.
                         m.TBNew.PerformClick()
                         Assert.True(told)
                         Assert.True(WaitFor(Function() m.IsDisposed, 5), "closed")
                     End Sub)
    End Sub

    <Fact>
    Public Sub DiaryWritesFindsEditsAndDeletesAnEntry()
        WithMainForm(Sub(f)
                         ' The test changes the number of days shown and the row height, so both
                         ' settings are restored in the Finally.
                         Dim days As Integer = BestReader.My.MySettings.Default.CelDay, rowHeight As Integer = BestReader.My.MySettings.Default.HalfHour
                         Try
                             f.DiaryToolStripMenuItem.PerformClick()
                             ' The diary tab is found by its Tag, and the Diary control sits
                             ' inside it.
                             Dim tab As Form = f.DockPanel.Documents.Single(Function(c) "diary".Equals(c.Tag))
                             Dim diary As Diary = tab.Controls.OfType(Of Diary)().Single()
                             ' Timer1 is off once the diary's first load has finished.
                             Assert.True(WaitFor(Function() Not diary.Timer1.Enabled), "first load")
                             Assert.StartsWith("今日： ", diary.ToolStripLabel3.Text)
                             Assert.Contains("农历[", diary.ToolStripLabel3.Text)
                             ' Days shown and day navigation.
                             Raise(diary, "ToolStripDropDownButton1_DropDownItemClicked", diary.ToolStripDropDownButton1, New ToolStripItemClickedEventArgs(diary.ToolStripMenuItem18))
                             Assert.Equal(3, diary.DayView1.DaysToShow)
                             Assert.Equal(Today.AddDays(-2), diary.DayView1.StartDate)
                             ' ToolStripButton4 moves the start date one day forward, from two
                             ' days back to one.
                             diary.ToolStripButton4.PerformClick()
                             Assert.Equal(Today.AddDays(-1), diary.DayView1.StartDate)
                             diary.ToolStripButton5.PerformClick()
                             ' New entry on the selected day.
                             diary.DayView1.SelectionStart = Today.AddDays(-1).AddHours(10)
                             OnDialog("frmWLContent", Sub(w)
                                                          CType(w, frmWLContent).AlphaBlendTextBox1.Text = "读完三国演义第一回"
                                                          CType(w, frmWLContent).OK.PerformClick()
                                                      End Sub)
                             diary.ToolStripMenuItem3.PerformClick()
                             ' The table starts empty, so Rows(0) is the new entry. WL_DATE is
                             ' kept as "yyyy-MM-dd" text.
                             Dim log As DataRow = AppDB.getDataSet(modBas.sysParams, "SELECT WL_ID, WL_TITLE, WL_DATE FROM TWORK_LOG").Tables(0).Rows(0)
                             Assert.Equal(Format(Today.AddDays(-1), "yyyy-MM-dd"), log("WL_DATE"))
                             ' Search moves the view to the entry's day.
                             diary.ToolStripButton5.PerformClick()
                             diary.ToolStripButton5.PerformClick()
                             diary.ToolStripTextBox1.Text = "三国"
                             diary.ToolStripButton2.PerformClick()
                             Assert.Equal(Today.AddDays(-1), diary.DayView1.StartDate)
                             ' The entry shown, selected as a click on it selects it.
                             Dim pick As Func(Of Calendar.Appointment) = Function()
                                                                              Dim a As Calendar.Appointment = CType(GetType(Diary).GetField("m_Appointments", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(diary), List(Of Calendar.Appointment)).Single(Function(x) x.Title <> "")
                                                                              GetType(Calendar.DayView).GetMethod("SetSelection", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(diary.DayView1, {a, a.StartDate, a.EndDate})
                                                                              Return a
                                                                          End Function
                             Dim found As Calendar.Appointment = pick()
                             Assert.StartsWith("读完三国演义第一回", found.Title)
                             ' Each appointment's Tag holds the WL_ID of its row.
                             Assert.Equal(log("WL_ID"), found.Tag)
                             ' Edit, copy, delete the selected entry.
                             Dim shown As String = Nothing
                             OnDialog("frmWLContent", Sub(w)
                                                          shown = CType(w, frmWLContent).AlphaBlendTextBox1.Text
                                                          CType(w, frmWLContent).AlphaBlendTextBox1.Text = "读完三国演义第二回"
                                                          CType(w, frmWLContent).OK.PerformClick()
                                                      End Sub)
                             diary.ToolStripMenuItem5.PerformClick()
                             ' The dialog shows the text with a trailing CRLF, while the stored
                             ' title (checked next) has none.
                             Assert.Equal("读完三国演义第一回" & vbCrLf, shown)
                             Assert.Equal("读完三国演义第二回", AppDB.getDataSet(modBas.sysParams, "SELECT WL_TITLE FROM TWORK_LOG").Tables(0).Rows(0)(0))
                             Assert.StartsWith("读完三国演义第二回" & vbCrLf, pick().Title)
                             ' The clipboard is cleared first, so the assert can only pass on text
                             ' copied by this click.
                             Clipboard.Clear()
                             diary.CopyToolStripMenuItem.PerformClick()
                             Assert.StartsWith("读完三国演义第二回" & vbCrLf, Clipboard.GetText())
                             ' The background colour chosen is kept and read back on the next load.
                             Dim colours As ColorDialog = CType(GetType(Diary).GetField("_colorDialog1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(diary), ColorDialog)
                             OnDialog("DialogForm", Sub(c)
                                                        colours.Color = Color.FromArgb(255, 144, 128)
                                                        c.DialogResult = DialogResult.OK
                                                    End Sub)
                             diary.ColorToolStripMenuItem.PerformClick()
                             ' The colour is stored as the text of Color.ToString.
                             Assert.Equal("Color [A=255, R=255, G=144, B=128]", AppDB.getDataSet(modBas.sysParams, "SELECT WL_COLOR FROM TWORK_LOG").Tables(0).Rows(0)(0))
                             ' The search reloads the entries, and the colour read back is
                             ' compared by ARGB value, not by name.
                             diary.ToolStripButton2.PerformClick()
                             Assert.Equal(Color.FromArgb(255, 144, 128).ToArgb(), pick().Color.ToArgb())
                             ' Yes confirms the delete of the selected entry.
                             Answer(DialogResult.Yes)
                             diary.ToolStripMenuItem4.PerformClick()
                             Assert.Equal(0, Count("SELECT WL_ID FROM TWORK_LOG"))
                             ' Row height follows the track bar and is kept.
                             Dim bar As TrackBar = CType(GetType(Diary).GetField("_TrackBar2", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(diary), TrackBar)
                             bar.Value = 30
                             Raise(diary, "TrackBar2_Scroll", bar, EventArgs.Empty)
                             Assert.Equal(30, diary.DayView1.HalfHourHeight)
                             Assert.Equal(30, BestReader.My.MySettings.Default.HalfHour)
                         Finally
                             BestReader.My.MySettings.Default.CelDay = days
                             BestReader.My.MySettings.Default.HalfHour = rowHeight
                         End Try
                     End Sub)
    End Sub

    <Fact>
    Public Sub MusicListPlaysASongShowsItsLyricsAndGoesOnToTheNext()
        WithMainForm(Sub(f)
                         Dim player As MusicPlay = f.SolutionExplorer.MusicPlay1
                         Dim list As MusciDownload = player.MusciDownload1
                         ' song1 gets a local file holding a few bytes and a lyrics file next to
                         ' it. song2 has only a link, and it is served as three bytes.
                         Dim dir As String = Path.Combine(Path.GetTempPath(), "music-" & Guid.NewGuid().ToString("N"))
                         Directory.CreateDirectory(dir)
                         Dim song As String = Path.Combine(dir, "song1.mp3")
                         File.WriteAllText(song, "ID3")
                         ' A title tag, then nine timed lines from 0 to 8 seconds, one second
                         ' apart. About one second into playback the current lyric line is the
                         ' second one and the previous line the first.
                         File.WriteAllText(Path.Combine(dir, "song1.lrc"), "[ti:歌]" & vbLf & String.Concat(Enumerable.Range(0, 9).Select(Function(i) "[00:0" & i & ".00]第" & "一二三四五六七八九"(i) & "句" & vbLf)))
                         ' The path where a fetched song2 is expected to land.
                         Dim got As String = AppDomain.CurrentDomain.BaseDirectory & "Download\Music\song2.mp3"
                         Try
                             Using sites As New WebSites()
                                 sites.AddBytes("http://music.example/song2.mp3", {1, 2, 3})
                                 ' song1 is added with its lyrics, its local path and its link.
                                 ' song2 has only its link, so the list has to fetch it.
                                 Database.DataDowith_TMUSIC(modBas.sysParams, "", "song1", "甲", "mp3", File.ReadAllText(Path.Combine(dir, "song1.lrc")), "", "", "1M", "", "", song, "http://music.example/song1.mp3", "", "0", Now.ToString)
                                 Database.DataDowith_TMUSIC(modBas.sysParams, "", "song2", "乙", "mp3", "", "", "", "1M", "", "", "", "http://music.example/song2.mp3", "", "0", Now.ToString)
                                 list.UpdateToolStripMenuItem.PerformClick()
                                 Assert.True(WaitFor(Function() list.DVList.RowCount = 2), "my songs")
                                 ' The song without a local file is fetched into Download\Music.
                                 Assert.True(WaitFor(Function() Count("SELECT M_ID FROM TMUSIC WHERE M_Local<>''") = 2), "fetched")
                                 Assert.Equal({1, 2, 3}, File.ReadAllBytes(got))
                                 ' Play the first: its file goes to the player and its lyrics scroll.
                                 list.DVList.CurrentCell = list.DVList.Rows(0).Cells(0)
                                 ' The double-click plays row 0 and hands its local path to the
                                 ' player.
                                 Raise(list, "DVList_CellMouseDoubleClick", list.DVList, New DataGridViewCellMouseEventArgs(0, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
                                 Assert.Equal(song, player.MP.URL)
                                 ' l5 shows the current lyric line and l4 the one before it.
                                 Assert.True(WaitFor(Function() player.l5.Text = "第二句", 5), "lyrics: " & player.l5.Text)
                                 Assert.Equal("第一句", player.l4.Text)
                                 ' At its end the next song plays.
                                 player.MP.Ctlcontrols.stop()
                                 Assert.True(WaitFor(Function() player.MP.URL = list.DVList.Rows(1).Cells(5).Value.ToString, 5), "next song")
                                 ' The player's timer is stopped so that it no longer acts while
                                 ' the rest of the test runs.
                                 player.Timer1.Enabled = False
                                 ' Re-search opens the music search tab with the song's name.
                                 list.DVList.CurrentCell = list.DVList.Rows(1).Cells(0)
                                 ' Re-search opens the music search tab with the selected song's
                                 ' name, and the tab is closed again once checked.
                                 list.ResearchToolStripMenuItem.PerformClick()
                                 Dim search As frmMusicList = f.DockPanel.Documents.OfType(Of frmMusicList)().Single()
                                 Assert.Equal("song2", search.ToolStripComboBox1.Text)
                                 search.Close()
                             End Using
                             ' Delete one, clear all.
                             list.DVList.CurrentCell = list.DVList.Rows(0).Cells(0)
                             ' Deleting row 0 leaves one song in the table, and DeleteAll then
                             ' empties both the grid and the table.
                             list.DeleteToolStripMenuItem.PerformClick()
                             Assert.Equal(1, Count("SELECT M_ID FROM TMUSIC"))
                             list.DeleteAllToolStripMenuItem.PerformClick()
                             Assert.Equal(0, list.DVList.RowCount)
                             Assert.Equal(0, Count("SELECT M_ID FROM TMUSIC"))
                         Finally
                             ' The fetched song lives in the program's own download folder, so it
                             ' is removed separately from the temporary folder.
                             File.Delete(got)
                             Directory.Delete(dir, True)
                         End Try
                     End Sub)
    End Sub
End Class
