Module modBas
    ''' <summary>
    ''' Parameters DBBase takes: site, user, connection, path, language, code, mode ("0" = direct) and
    ''' the web-service URL. The local database is BestReader.db beside the exe.
    ''' </summary>
    Public sysParams() As String = {"S0001", My.Settings.Bak2, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & IO.Path.DirectorySeparatorChar & "BestReader.db", Application.StartupPath, "GB", "HS0002", "0", "http://localhost:65360/WebServices/WebService.asmx"}
    Public G_Main As frmMain
    Public G_Music As frmMusic
    Public G_SORT_COUNT As Integer = 0
    Public G_VIP As Boolean = False
    Public G_Version As String = ""
    Public G_DataList As Integer = 0
    Public G_ADOK As Boolean = False
    Public G_AutoTXT As Boolean = False
    Public G_AD_Open As Boolean = True

    ''' <summary>
    ''' Moves a RichTextBox's caret one screen down (iStep 1) or up (-1) and shows that screen, as
    ''' PgDn/PgUp do on Windows; Mono's RichTextBox takes no {PGDN}/{PGUP} from SendKeys. At the end of
    ''' the text the caret goes to its end.
    ''' </summary>
    Public Sub PageKey(ByVal rtb As RichTextBox, ByVal iStep As Integer)
        Dim iLine As Integer = rtb.GetLineFromCharIndex(rtb.SelectionStart) + iStep * Math.Max(1, rtb.ClientSize.Height \ rtb.Font.Height)
        ' ScrollToCaret scrolls no further than it must, so the caret passes the end first and the
        ' screen then starts at its line.
        rtb.SelectionStart = rtb.TextLength
        rtb.ScrollToCaret()
        If iLine <= rtb.GetLineFromCharIndex(rtb.TextLength) Then rtb.SelectionStart = rtb.GetFirstCharIndexFromLine(Math.Max(0, iLine))
        rtb.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Sorts a grid's rows by the text of one column, as DataGridView.Sort orders text on Windows; Mono's
    ''' Sort takes a column of digits for numbers and loses the order of 20-digit keys such as BC_SORT.
    ''' </summary>
    Public Sub SortByText(ByVal dv As DataGridView, ByVal iCol As Integer, ByVal direction As System.ComponentModel.ListSortDirection)
        Dim iSign As Integer = If(direction = System.ComponentModel.ListSortDirection.Descending, -1, 1)
        dv.Sort(Comparer(Of DataGridViewRow).Create(Function(a, b) iSign * String.Compare(a.Cells(iCol).Value.ToString, b.Cells(iCol).Value.ToString)))
    End Sub
End Module
