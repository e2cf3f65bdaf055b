Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports DBBase
Imports Xunit

' BestReader's local reading jobs from the program's start: a saved book in frmNovelConetnt, the
' collection lists, the e-books it writes and its readers. Each test runs the main form on a thread
' of its own with a new database (as BestReaderTests does); message boxes and file dialogs are
' answered by a timer on that thread.
Public Class ReadingTests

    ''' <summary>
    ''' A SynchronizationContext that runs nothing when a callback is posted: Post only queues it,
    ''' and WaitFor and AnswerDialogs later run those callbacks on the form thread. Anything that
    ''' captures the current context, such as a BackgroundWorker completion or an Await
    ''' continuation, comes back to the form thread this way. Send is not overridden, so it keeps
    ''' the base behaviour of running the callback at once on the caller's thread.
    ''' </summary>
    Private Class QueueContext
        Inherits SynchronizationContext
        ''' <summary>
        ''' A concurrent queue, because Post can be called from worker threads while the form thread
        ''' is draining the queue.
        ''' </summary>
        Public ReadOnly Pending As New System.Collections.Concurrent.ConcurrentQueue(Of Action)
        Public Overrides Sub Post(ByVal d As SendOrPostCallback, ByVal state As Object)
            ' Wraps the callback and its state into one parameterless Action, so whoever drains
            ' the queue can run it without knowing either.
            Pending.Enqueue(Sub() d(state))
        End Sub
    End Class

    ''' <summary>
    ''' Polls until condition is True or the time runs out. Between polls it runs every queued post,
    ''' pumps window messages and sleeps 20 ms. It returns False on timeout instead of throwing, and
    ''' callers wrap it in Assert.True with a message. It must run on the form thread, because the
    ''' queued work and DoEvents both act on that thread.
    ''' </summary>
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        ' Reads the context that WithMainForm installed for the current test once, so the whole
        ' wait drains the same queue.
        Dim context As QueueContext = mQueue
        Do Until condition()
            If Now > deadline Then Return False
            Dim work As Action = Nothing
            ' Empties the queue before the condition is checked again, so a post that queues
            ' further posts is played out within the same poll.
            Do While context.Pending.TryDequeue(work)
                work()
            Loop
            ' DoEvents dispatches the thread's messages, including Windows Forms timer ticks, so
            ' AnswerDialogs keeps answering dialogs while a test waits.
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    ' The file name typed into the next file dialog; message boxes get their first button (是/确定).
    ' Other forms the program opens go to mOnForm on each tick until it returns True.
    Private Shared mSaveAs As String = ""
    ''' <summary>
    ''' The default hook returns True, so any form it sees is marked done at once and left alone.
    ''' Tests swap in their own hook to drive a reader window.
    ''' </summary>
    Private Shared mOnForm As Func(Of Form, Boolean) = Function(x) True
    ''' <summary>
    ''' Forms already handled by the hook are skipped on later ticks, so a hook runs to True at most
    ''' once per form. WithMainForm clears this set at the start of each test.
    ''' </summary>
    Private Shared mDone As New HashSet(Of Form)
    Private Shared mQueue As QueueContext
    ''' <summary>
    ''' Timer tick handler on the form thread. It first forwards the queued posts, then walks the
    ''' open forms and answers message boxes and file dialogs. Every other form goes to mOnForm
    ''' until the hook returns True.
    ''' </summary>
    Private Shared Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        ' A modal dialog's own loop does not drain the thread's queue, so its workers' completions are
        ' handed to it (not run in this tick: Mono fires no tick of a timer whose tick is running).
        Dim work As Action = Nothing
        ' BeginInvoke puts the work on the main form's message queue. A modal dialog's loop pumps
        ' that queue, so the work runs even while a dialog blocks the thread.
        Do While mQueue.Pending.TryDequeue(work)
            BestReader.modBas.G_Main.BeginInvoke(work)
        Loop
        ' Takes a snapshot of the open forms, because clicking a button closes forms and changes
        ' Application.OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            ' This branch is left empty on purpose: the main form and forms already handled are
            ' skipped.
            If TypeOf f Is BestReader.frmMain OrElse mDone.Contains(f) Then
            ElseIf f.GetType.Name = "MessageBoxForm" Then
                ' Sorting the buttons by Left picks the leftmost one no matter what order they
                ' have in Controls. The leftmost button is taken as the first answer.
                f.Controls.OfType(Of Button).OrderBy(Function(b) b.Left).First().PerformClick()
            ElseIf f.GetType.FullName.Contains("DialogForm") Then
                ' Any form whose type name contains DialogForm is treated as a file dialog. The
                ' file name box is found by its name, or else as the first drop-down-style combo
                ' among all nested controls.
                Dim combo As ComboBox = AllControls(f).OfType(Of ComboBox).FirstOrDefault(Function(c) c.Name = "fileNameComboBox" OrElse c.DropDownStyle = ComboBoxStyle.DropDown)
                ' The same mSaveAs is typed into both save and open dialogs, so a test sets it
                ' before the menu click that raises the dialog.
                combo.Text = mSaveAs
                ' The ampersand mnemonic is stripped before the caption is matched, so both
                ' English and Chinese captions are found. First throws if no button matches.
                AllControls(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "").StartsWith("Save") OrElse b.Text.Replace("&", "").StartsWith("Open") OrElse b.Text.Contains("保存")).PerformClick()
            ElseIf mOnForm(f) Then
                mDone.Add(f)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Yields every descendant control depth-first, each control before its children, so controls
    ''' nested in panels are found too. The sequence is built lazily through SelectMany.
    ''' </summary>
    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ' Starts the main form on its own thread against a new database and folder, then runs body there.
    Private Shared Sub WithMainForm(ByVal body As Action(Of BestReader.frmMain, String))
        ' An exception on the form thread would not reach xUnit. It is kept here and thrown again
        ' after Join.
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                ' With AutoInstall off, creating the first control does not
                                ' replace the installed QueueContext with a Windows Forms context.
                                ' The Finally block sets it back to True.
                                WindowsFormsSynchronizationContext.AutoInstall = False
                                mQueue = New QueueContext
                                SynchronizationContext.SetSynchronizationContext(mQueue)
                                ' The timer belongs to this thread's message loop, so
                                ' AnswerDialogs ticks only while the thread pumps messages: in
                                ' WaitFor, in a modal loop or in DoEvents.
                                Dim answer As New System.Windows.Forms.Timer With {.Interval = 150}
                                AddHandler answer.Tick, AddressOf AnswerDialogs
                                Try
                                    ' A GUID-named temp folder gives each test its own database
                                    ' file and output folder.
                                    Dim dir As String = Path.Combine(Path.GetTempPath(), "rd-" & Guid.NewGuid().ToString("N"))
                                    Directory.CreateDirectory(dir)
                                    ' The third entry of sysParams is a Jet OLE DB connection
                                    ' string to BestReader.db in the new folder. The fourth is the
                                    ' base directory with its trailing separator trimmed.
                                    BestReader.modBas.sysParams = {"S0001", "tester", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(dir, "BestReader.db"), AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c), "GB", "HS0002", "0", ""}
                                    Dim f As New BestReader.frmMain
                                    f.Show()
                                    ' Waits until both collection lists hold a dataset, so the
                                    ' body starts from a fully loaded form and does not race the
                                    ' first load.
                                    Assert.True(WaitFor(Function() f.MyCollect1.mDS IsNot Nothing AndAlso f.MyCollect2.mDS IsNot Nothing), "first load of the lists")
                                    ' The hook and the done set are shared statics, so they are
                                    ' reset before each body.
                                    mOnForm = Function(x) True
                                    mDone.Clear()
                                    ' Dialogs are answered only after the first load has finished.
                                    answer.Start()
                                    ' The body runs on this STA thread, so it can touch the
                                    ' controls directly.
                                    body(f, dir)
                                    answer.Stop()
                                    f.Close()
                                    f.Dispose()
                                    ' A file still held open can make the delete fail. Such an
                                    ' IOException is ignored, so cleanup never fails a passed
                                    ' test.
                                    Try
                                        Directory.Delete(dir, True)
                                    Catch ex As IOException
                                    End Try
                                Catch ex As Exception
                                    ' Assertion failures from the body arrive here as exceptions
                                    ' too.
                                    failure = ex
                                Finally
                                    answer.Dispose()
                                    WindowsFormsSynchronizationContext.AutoInstall = True
                                End Try
                            End Sub)
        ' The form thread is made STA, as Windows Forms needs for dialogs and other COM-based
        ' features.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ' Join returns False after 120 seconds. A hung form thread then fails the test instead of
        ' blocking the run.
        Assert.True(t.Join(120000), "form thread timed out")
        ' A new Exception is wrapped around ToString, so the form thread's full stack text
        ' survives the rethrow.
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    ' A web book of three chapters (20-digit BC_SORT keys as the program writes them, unread) on the
    ' shelf; returns its B_ID.
    Private Shared Function AddBook(ByVal name As String, ByVal status As String, Optional ByVal type As String = "历史", Optional ByVal size As Integer = 40) As String
        ' sysParams is filled in by WithMainForm, so AddBook works only inside a test body.
        Dim sp As String() = BestReader.modBas.sysParams
        ' Each field is passed to AppDB.AddNew as its column name and value joined by 〓. The first
        ' row of the returned dataset holds the new B_ID.
        Dim id As String = AppDB.AddNew(sp, "TBOOK", "B_ID", {"B_NAME〓" & name, "B_TYPE〓" & type, "B_LINK〓http://book.example/" & name & "/", "B_STATUS〓" & status, "B_FLAG〓0", "B_DOWITH〓", "B_REMARK〓", "B_BIGTYPE〓", "B_CREATE_DATE〓2020-01-02 03:04:05"}).Tables(0).Rows(0)("B_ID").ToString
        ' The BC_SORT value is the 19-digit stem followed by i, so chapter 3 gets
        ' 20200102030405000003 and the text order matches the chapter order. Each chapter text
        ' starts with the book name and the chapter title, for example 三国第1章的正文, which the tests
        ' check with StartsWith.
        For i As Integer = 1 To 3
            AppDB.AddNew(sp, "TBOOK_CONTENT", "BC_ID", {"BC_BOOK〓" & id, "BC_TITLE〓第" & i & "章", "BC_CONTENT〓" & name & "第" & i & "章的正文。" & StrDup(size, "字") & vbCrLf & "第二段。", "BC_SIZE〓10", "BC_SCROE〓0", "BC_DATE〓", "BC_BOLD〓1", "BC_FLAG〓0", "BC_STATUS〓1", "BC_SORT〓2020010203040500000" & i, "BC_LINK〓http://book.example/" & name & "/" & i & ".html"})
        Next
        Return id
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as text. Rows(0) throws on an empty result, which
    ''' is why counts are asked for with COUNT(*).
    ''' </summary>
    Private Shared Function Cell(ByVal sql As String) As String
        Return AppDB.getDataSet(BestReader.modBas.sysParams, sql).Tables(0).Rows(0)(0).ToString
    End Function

    ''' <summary>
    ''' Calls a control's protected OnXxx method through reflection, so its event fires as if the
    ''' user had acted. The lookup uses the runtime type of args, so that type must match the
    ''' method's parameter exactly.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal args As EventArgs)
        target.GetType.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType}, Nothing).Invoke(target, {args})
    End Sub

    ' Opens the first book of MyCollect1 as a click on its name does and waits for its chapters.
    Private Shared Function OpenFromShelf(ByVal f As BestReader.frmMain, ByVal row As Integer) As BestReader.frmNovelConetnt
        ' Column 1 holds the book name. The row is passed in by the caller.
        Raise(f.MyCollect1.DVList, "OnCellContentClick", New DataGridViewCellEventArgs(1, row))
        Dim book As BestReader.frmNovelConetnt = Nothing
        Assert.True(WaitFor(Function()
                                ' The reader opens as a document in the DockPanel. The wait ends
                                ' only once its chapter list has rows.
                                book = f.DockPanel.Documents.OfType(Of BestReader.frmNovelConetnt).FirstOrDefault()
                                Return book IsNot Nothing AndAlso book.DVList.RowCount > 0
                            End Function), "book opened")
        Return book
    End Function

    ''' <summary>
    ''' Chapter 1 shows on open. After ToolStripButton4 and the Right key the reader is at chapter
    ''' 3, and Left goes back to chapter 2. A second ToolStripButton4 click and closing the reader
    ''' leave B_DOWITH starting with 2|, the zero-based row of 第3章. Reopening selects row 2 and
    ''' shows chapter 3.
    ''' </summary>
    <Fact>
    Public Sub SavedBookOpensReadsNextTwiceAndReopensAtTheSavedChapter()
        WithMainForm(Sub(f, dir)
                         Dim id As String = AddBook("三国", "1")
                         f.MyCollect1.startRunBGSearch()
                         ' Only books with B_STATUS 1 appear on the shelf, so one row is expected.
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 1))
                         Dim book As BestReader.frmNovelConetnt = OpenFromShelf(f, 0)
                         Assert.Equal(3, book.DVList.RowCount)
                         Assert.StartsWith("三国第1章", book.texteditorDetail.Text)
                         book.ToolStripButton4.PerformClick()
                         Raise(book.texteditorDetail, "OnKeyDown", New KeyEventArgs(Keys.Right))
                         Assert.StartsWith("三国第3章", book.texteditorDetail.Text)
                         ' The label shows the current chapter and the total, here 3 of 3.
                         Assert.Contains("( 3 \ 3 )", book.ToolStripLabel1.Text)
                         Raise(book.texteditorDetail, "OnKeyDown", New KeyEventArgs(Keys.Left))
                         Assert.StartsWith("三国第2章", book.texteditorDetail.Text)
                         book.ToolStripButton4.PerformClick()
                         book.Close()
                         ' The position is written after the close, which may not happen at once,
                         ' so the test polls the database.
                         Assert.True(WaitFor(Function() Cell("SELECT B_DOWITH FROM TBOOK WHERE B_ID='" & id & "'").StartsWith("2|")), "position saved")
                         ' Shelf column 6 shows the same B_DOWITH value.
                         Assert.StartsWith("2|", f.MyCollect1.DVList.Rows(0).Cells(6).Value.ToString)
                         book = OpenFromShelf(f, 0)
                         Assert.Equal(2, book.DVList.CurrentCell.RowIndex)
                         Assert.StartsWith("三国第3章", book.texteditorDetail.Text)
                         book.Close()
                     End Sub)
    End Sub
    ' The list rules the reader rests on: a flag click marks the chapter red in BC_FLAG, the header
    ' re-sorts on the hidden sort key after a confirm, Delete removes the selected chapter's row, the
    ' list hides and shows, the search keeps matching chapters, and the look is kept in My.Settings.
    <Fact>
    Public Sub ChapterListFlagsSortsDeletesSearchesAndKeepsTheLook()
        WithMainForm(Sub(f, dir)
                         Dim id As String = AddBook("水浒", "1")
                         f.MyCollect1.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 1))
                         Dim book As BestReader.frmNovelConetnt = OpenFromShelf(f, 0)
                         ' Clicks wait until the progress bar hides, which the test takes as the
                         ' end of the list's fill.
                         Assert.True(WaitFor(Function() Not book.ProgressBar1.Visible))
                         ' The handler works on the current cell, so CurrentCell is set to row 1
                         ' (第2章) before the click is passed in directly.
                         book.DVList.CurrentCell = book.DVList.Rows(1).Cells(0)
                         book.DVList_CellClick(book.DVList, New DataGridViewCellEventArgs(0, 1))
                         Assert.Equal("1", Cell("SELECT BC_FLAG FROM TBOOK_CONTENT WHERE BC_TITLE='第2章' AND BC_BOOK='" & id & "'"))
                         Assert.Equal(Color.Red, book.DVList.Rows(1).DefaultCellStyle.ForeColor)
                         ' Header click on column 1, with row index -1 for the header. The confirm
                         ' box is answered with its first button, and the rows come back as 第3章,
                         ' 第2章, 第1章.
                         Raise(book.DVList, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(1, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                         Assert.Equal("第3章,第2章,第1章", String.Join(",", book.DVList.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value)))
                         book.DVList.ClearSelection()
                         book.DVList.CurrentCell = book.DVList.Rows(0).Cells(0)
                         book.DVList.Rows(0).Cells(0).Selected = True
                         ' After the re-sort row 0 is 第3章, so Delete removes chapter 3 from both
                         ' the grid and TBOOK_CONTENT.
                         Raise(book.DVList, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                         Assert.Equal(2, book.DVList.RowCount)
                         Assert.Equal("0", Cell("SELECT COUNT(*) FROM TBOOK_CONTENT WHERE BC_TITLE='第3章' AND BC_BOOK='" & id & "'"))
                         book.ToolStripButton1.PerformClick()
                         Assert.False(book.DVList.Visible)
                         book.ToolStripButton1.PerformClick()
                         Assert.True(book.DVList.Visible)
                         book.TextBox2.Text = "水浒第1章"
                         book.LinkLabel1.Select()
                         Raise(book.TextBox2, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                         Assert.Equal("共找到 1 章", book.DVList.Columns(1).HeaderText)
                         book.ZoombigToolStripMenuItem.PerformClick()
                         ' My.Settings is shared by every test. The Default item sets TextSize
                         ' back to 1.0 and TextColor back to black, so later tests start from the
                         ' same look.
                         Assert.Equal(1.1F, BestReader.My.MySettings.Default.TextSize, 2)
                         book.DefaultToolStripMenuItem.PerformClick()
                         Assert.Equal(1.0F, BestReader.My.MySettings.Default.TextSize)
                         Assert.Equal(Color.Black.ToArgb, BestReader.My.MySettings.Default.TextColor.ToArgb)
                         book.Close()
                     End Sub)
    End Sub

    ' 生成电子书 › TXT joins the chapters through DatabaseBackDo and saveBook writes the file named
    ' in the save dialog.
    <Fact>
    Public Sub TxtEbookIsWrittenWithEveryChapter()
        WithMainForm(Sub(f, dir)
                         AddBook("红楼", "1")
                         f.MyCollect1.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 1))
                         Dim book As BestReader.frmNovelConetnt = OpenFromShelf(f, 0)
                         ' Set before the menu click, so the save dialog gets this path.
                         mSaveAs = Path.Combine(dir, "红楼.txt")
                         book.TXTToolStripMenuItem.PerformClick()
                         ' The test treats TxtBookToolStripMenuItem being enabled again as the
                         ' sign that saveBook has finished writing.
                         Assert.True(WaitFor(Function() book.TxtBookToolStripMenuItem.Enabled), "saveBook ran")
                         ' Read with Encoding.Default, the same encoding the local TXT test uses
                         ' to write its file.
                         Dim text As String = File.ReadAllText(mSaveAs, System.Text.Encoding.Default)
                         Assert.Contains("红楼第1章的正文", text)
                         Assert.Contains("红楼第3章的正文", text)
                         book.Close()
                     End Sub)
    End Sub
    ' The shelf (MyCollect1) filters by type from G_Main.ContextMenuStrip1; a book in 最近阅读 moves to
    ' the shelf, a shelf book to the top, auto-update turns off; 删除所选 and 删除所有书籍 delete the
    ' books with their chapters.
    <Fact>
    Public Sub CollectionFiltersMovesTogglesAndDeletesBooksWithTheirChapters()
        WithMainForm(Sub(f, dir)
                         ' 甲 and 乙 have status 1 and go on the shelf. 丙 has status 0 and is the
                         ' single row expected in MyCollect2.
                         Dim a As String = AddBook("甲", "1", "历史"), b As String = AddBook("乙", "1", "武侠"), c As String = AddBook("丙", "0")
                         f.MyCollect2.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect2.DVList.RowCount = 1))
                         ' Both lists rebuild the one type menu; the shelf's, loaded last, is the one shown.
                         f.MyCollect1.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 2))
                         ' Filtering on 武侠 leaves only 乙. The first menu item brings back both
                         ' shelf rows.
                         Raise(f.ContextMenuStrip1, "OnItemClicked", New ToolStripItemClickedEventArgs(f.ContextMenuStrip1.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "武侠")))
                         Assert.Equal(1, f.MyCollect1.DVList.RowCount)
                         Assert.Equal("乙", f.MyCollect1.DVList.Rows(0).Cells(1).Value)
                         Raise(f.ContextMenuStrip1, "OnItemClicked", New ToolStripItemClickedEventArgs(f.ContextMenuStrip1.Items(0)))
                         Assert.Equal(2, f.MyCollect1.DVList.RowCount)
                         f.MyCollect2.DVList.CurrentCell = f.MyCollect2.DVList.Rows(0).Cells(0)
                         ' A click on column 0 of 丙 in MyCollect2 sets its B_STATUS to 1, and the
                         ' shelf reloads to three rows.
                         Raise(f.MyCollect2.DVList, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
                         Assert.Equal("1", Cell("SELECT B_STATUS FROM TBOOK WHERE B_ID='" & c & "'"))
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 3))
                         ' The last shelf row is remembered by name, because the click on it moves
                         ' it to row 0.
                         Dim last As Integer = f.MyCollect1.DVList.RowCount - 1
                         Dim lastName As String = f.MyCollect1.DVList.Rows(last).Cells(1).Value.ToString
                         f.MyCollect1.DVList.CurrentCell = f.MyCollect1.DVList.Rows(last).Cells(0)
                         Raise(f.MyCollect1.DVList, "OnCellClick", New DataGridViewCellEventArgs(0, last))
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.Rows(0).Cells(1).Value.ToString = lastName), "moved to the top")
                         ' A click on column 7 of the top book sets its B_FLAG to 1.
                         f.MyCollect1.DVList.CurrentCell = f.MyCollect1.DVList.Rows(0).Cells(7)
                         Raise(f.MyCollect1.DVList, "OnCellClick", New DataGridViewCellEventArgs(7, 0))
                         Assert.Equal("1", Cell("SELECT B_FLAG FROM TBOOK WHERE B_NAME='" & lastName & "'"))
                         ' The order has changed, so 甲 is found by name rather than by row.
                         Dim row As Integer = f.MyCollect1.DVList.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(1).Value.ToString = "甲").Index
                         f.MyCollect1.DVList.CurrentCell = f.MyCollect1.DVList.Rows(row).Cells(1)
                         ' After the confirm, 甲 loses its book row and its three chapters, while 乙
                         ' keeps all three of its chapters.
                         f.MyCollect1.DeleteToolStripMenuItem.PerformClick()
                         Assert.Equal("0", Cell("SELECT COUNT(*) FROM TBOOK_CONTENT WHERE BC_BOOK='" & a & "'"))
                         Assert.Equal("0", Cell("SELECT COUNT(*) FROM TBOOK WHERE B_ID='" & a & "'"))
                         Assert.Equal("3", Cell("SELECT COUNT(*) FROM TBOOK_CONTENT WHERE BC_BOOK='" & b & "'"))
                         ' By now every book is on the shelf, so deleting all of them leaves
                         ' TBOOK_CONTENT empty.
                         f.MyCollect1.DelToolStripMenuItem.PerformClick()
                         Assert.Equal(0, f.MyCollect1.DVList.RowCount)
                         Assert.Equal("0", Cell("SELECT COUNT(*) FROM TBOOK_CONTENT"))
                     End Sub)
    End Sub

    ' A local TXT on the shelf (its path keeps its capitals) opens in 体验阅读 at its saved page; the
    ' page reached is saved back.
    <Fact>
    Public Sub LocalTxtOpensInTheReaderAndKeepsThePage()
        WithMainForm(Sub(f, dir)
                         Dim txt As String = Path.Combine(Directory.CreateDirectory(Path.Combine(dir, "Download")).FullName, "本地书.txt")
                         File.WriteAllText(txt, "本地书的正文。" & vbCrLf & StrDup(3000, "字"), System.Text.Encoding.Default)
                         ' B_LINK is the full path of the file, and B_DOWITH holds the saved page
                         ' 2.
                         Dim id As String = AppDB.AddNew(BestReader.modBas.sysParams, "TBOOK", "B_ID", {"B_NAME〓本地书", "B_TYPE〓电子书", "B_LINK〓" & txt, "B_STATUS〓1", "B_FLAG〓0", "B_DOWITH〓2", "B_REMARK〓", "B_BIGTYPE〓txt", "B_CREATE_DATE〓2020-01-02 03:04:05"}).Tables(0).Rows(0)("B_ID").ToString
                         f.MyCollect1.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 1))
                         Dim shown As String = Nothing
                         ' The hook waits until the reader's mSavePage reaches 3. It then keeps
                         ' the text of RichTextBox0 and clicks ToolStripStatusLabel2, and the test
                         ' expects B_DOWITH to be 3 afterwards.
                         mOnForm = Function(x)
                                       Dim r As BestReader.frmAllRead = TryCast(x, BestReader.frmAllRead)
                                       If r Is Nothing OrElse r.mSavePage < 3 Then Return False
                                       shown = r.AllRead1.RichTextBox0.Text
                                       r.ToolStripStatusLabel2.PerformClick()
                                       Return True
                                   End Function
                         ' The assertions right after this line rely on Raise returning only once
                         ' the reader has closed. The hook runs from the timer inside that modal
                         ' loop.
                         Raise(f.MyCollect1.DVList, "OnCellContentClick", New DataGridViewCellEventArgs(1, 0))
                         Assert.StartsWith("本地书的正文", shown)
                         Assert.Equal("3", Cell("SELECT B_DOWITH FROM TBOOK WHERE B_ID='" & id & "'"))
                     End Sub)
    End Sub

    ' 生成电子书 › PDF: the save dialog, then frmPdfMake writes one chapter per row with a font found here.
    <Fact>
    Public Sub PdfEbookIsWritten()
        WithMainForm(Sub(f, dir)
                         AddBook("西游", "1")
                         f.MyCollect1.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 1))
                         Dim book As BestReader.frmNovelConetnt = OpenFromShelf(f, 0)
                         mSaveAs = Path.Combine(dir, "西游.pdf")
                         ' The file is read right after the click, so the save dialog and the PDF
                         ' writing all finish within the click.
                         book.PDFToolStripMenuItem.PerformClick()
                         Dim pdf As Byte() = File.ReadAllBytes(mSaveAs)
                         ' A PDF file starts with the ASCII bytes %PDF. The size check rules out a
                         ' header with no pages.
                         Assert.Equal("%PDF", System.Text.Encoding.ASCII.GetString(pdf, 0, 4))
                         Assert.True(pdf.Length > 1000)
                         book.Close()
                     End Sub)
    End Sub

    ' 仿书 lays the chapter out in 40-line spreads: next and the Left key page, Esc closes.
    <Fact>
    Public Sub BookStyleReaderPagesTheChapter()
        WithMainForm(Sub(f, dir)
                         AddBook("封神", "1", size:=2000)
                         f.MyCollect1.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 1))
                         Dim book As BestReader.frmNovelConetnt = OpenFromShelf(f, 0)
                         Dim pages As New List(Of String)
                         ' The hook waits until Label20 shows 1 and Timer1 has stopped. The next
                         ' link then moves one spread, from page 1 to 3, the Left key goes back to
                         ' 1, and Esc closes the reader.
                         mOnForm = Function(x)
                                       Dim r As BestReader.frmReadBook = TryCast(x, BestReader.frmReadBook)
                                       If r Is Nothing Then Return False
                                       Dim l As BestReader.ReadList = r.ReadBook1.ReadList1
                                       If l.Label20.Text <> "1" OrElse l.Timer1.Enabled Then Return False
                                       pages.Add(l.Label20.Text)
                                       Raise(l.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                                       pages.Add(l.Label20.Text)
                                       Raise(l.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Left))
                                       pages.Add(l.Label20.Text)
                                       Raise(l.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                                       Return True
                                   End Function
                         book.ToolStripMenuItem3.PerformClick()
                         Assert.Equal("1,3,1", String.Join(",", pages))
                         book.Close()
                     End Sub)
    End Sub

    ' A chapter whose last spread is exactly full: the next click opens the following chapter.
    <Fact>
    Public Sub BookStyleReaderGoesOnAfterAFullLastSpread()
        WithMainForm(Sub(f, dir)
                         Dim id As String = AddBook("西游", "1")
                         ' Title, blank line, 77 lines and the closing line: two full spreads of 40.
                         AppDB.UpdateData(BestReader.modBas.sysParams, "TBOOK_CONTENT", "BC_BOOK='" & id & "' and BC_TITLE='第1章'", {"BC_CONTENT〓" & String.Join(vbCrLf, Enumerable.Range(1, 77).Select(Function(i) "第" & i & "段。"))})
                         f.MyCollect1.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 1))
                         Dim book As BestReader.frmNovelConetnt = OpenFromShelf(f, 0)
                         Dim pages As New List(Of String)
                         ' The first next click goes to page 3. The second moves past the full
                         ' last spread to page 1 of the next chapter, whose title L1 shows, giving
                         ' 3,1,第2章.
                         mOnForm = Function(x)
                                       Dim r As BestReader.frmReadBook = TryCast(x, BestReader.frmReadBook)
                                       If r Is Nothing Then Return False
                                       Dim l As BestReader.ReadList = r.ReadBook1.ReadList1
                                       If l.Label20.Text <> "1" OrElse l.Timer1.Enabled Then Return False
                                       For i As Integer = 1 To 2
                                           Raise(l.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                                           pages.Add(l.Label20.Text)
                                       Next
                                       pages.Add(l.L1.Text.Trim())
                                       Raise(l.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                                       Return True
                                   End Function
                         book.ToolStripMenuItem3.PerformClick()
                         Assert.Equal("3,1,第2章", String.Join(",", pages))
                         book.Close()
                     End Sub)
    End Sub

    ' 快乐阅读 writes page\book.htm from Page\blank.htm with the chapters from the current one on.
    <Fact>
    Public Sub HtmlPageReaderWritesTheBookPage()
        WithMainForm(Sub(f, dir)
                         AddBook("聊斋", "1")
                         f.MyCollect1.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 1))
                         Dim book As BestReader.frmNovelConetnt = OpenFromShelf(f, 0)
                         ' The reader reads BaseDirectory & "Page\blank.htm"; under the test runner BaseDirectory has
                         ' no closing separator, so the template goes where that path points.
                         Dim pageDir As String = AppDomain.CurrentDomain.BaseDirectory & "Page"
                         Directory.CreateDirectory(pageDir)
                         ' Path.Combine adds the separator, so the template is copied from its
                         ' real place only when the joined path has none.
                         If Not File.Exists(Path.Combine(pageDir, "blank.htm")) Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Page", "blank.htm"), Path.Combine(pageDir, "blank.htm"))
                         Dim page As String = Path.Combine(pageDir, "book.htm")
                         ' The old page is deleted, so a book.htm that exists later must have been
                         ' written by this run.
                         File.Delete(page)
                         Dim html As String = ""
                         mOnForm = Function(x)
                                       ' The hook waits until the web reader is open and the page
                                       ' file exists. It then reads the page and closes the reader
                                       ' with Esc.
                                       If Not TypeOf x Is BestReader.frmWebRead OrElse Not File.Exists(page) Then Return False
                                       html = File.ReadAllText(page, System.Text.Encoding.Default)
                                       Raise(CType(x, BestReader.frmWebRead).TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                                       Return True
                                   End Function
                         book.ToolStripButton6.PerformClick()
                         Assert.Contains("聊斋第1章的正文", html)
                         ' The page is expected to link to Next.htm.
                         Assert.Contains("Next.htm", html)
                         book.Close()
                     End Sub)
    End Sub

    ' 体验阅读 from the chapter: its first two pages, the next two after 下一页; and the auto-read overlay
    ' (frmScreen + frmScreenRead).
    <Fact>
    Public Sub ExperienceReaderAndAutoReadOverlayShowTheChapter()
        WithMainForm(Sub(f, dir)
                         AddBook("镜花", "1", size:=10000)
                         f.MyCollect1.startRunBGSearch()
                         Assert.True(WaitFor(Function() f.MyCollect1.DVList.RowCount = 1))
                         Dim book As BestReader.frmNovelConetnt = OpenFromShelf(f, 0)
                         Dim title As String = Nothing
                         Dim pages As New List(Of String)
                         mOnForm = Function(x)
                                       Dim r As BestReader.frmAllRead = TryCast(x, BestReader.frmAllRead)
                                       ' The title pairs ToolStripStatusLabel4 with the first five
                                       ' characters of the left page, 镜花第1章. The pages are taken
                                       ' before and after the ToolStripStatusLabel1 click.
                                       If r Is Nothing OrElse r.mSavePage < 1 Then Return False
                                       title = r.ToolStripStatusLabel4.Text & "|" & r.AllRead1.RichTextBox1.Text.Substring(0, 5)
                                       pages.AddRange({r.AllRead1.RichTextBox1.Text, r.AllRead1.RichTextBox2.Text})
                                       r.ToolStripStatusLabel1.PerformClick()
                                       pages.AddRange({r.AllRead1.RichTextBox1.Text, r.AllRead1.RichTextBox2.Text, r.AllRead1.RichTextBox0.Text})
                                       r.ToolStripStatusLabel2.PerformClick()
                                       Return True
                                   End Function
                         book.ToolStripMenuItem4.PerformClick()
                         Assert.Equal("镜花|镜花第1章", title)
                         ' Checks that none of the five captured texts is empty.
                         Assert.DoesNotContain("", pages)
                         ' The first four pages joined in order must appear inside RichTextBox0's
                         ' text.
                         Assert.Contains(String.Concat(pages.Take(4)), pages(4))
                         Dim overlay As String = Nothing
                         mOnForm = Function(x)
                                       Dim r As BestReader.frmScreenRead = TryCast(x, BestReader.frmScreenRead)
                                       ' The overlay counts as ready once RichTextBox1's caret has
                                       ' left position 0.
                                       If r Is Nothing OrElse r.RichTextBox1.SelectionStart = 0 Then Return False
                                       overlay = r.RichTextBox1.Text
                                       Raise(r, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                                       Return True
                                   End Function
                         ' ToolStripButton7_Click is not public, so it is called through
                         ' reflection with no sender.
                         book.GetType.GetMethod("ToolStripButton7_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(book, {Nothing, EventArgs.Empty})
                         Assert.StartsWith("镜花第1章", overlay)
                         book.Close()
                     End Sub)
    End Sub
End Class
