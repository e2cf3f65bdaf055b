''' <summary>
''' Plays tracks from the rows of MusciDownload1.DVList and shows their time-synced lyrics in nine
''' labels, l1 to l9. startPlay parses a row's lyric text into a table kept in PanelLrc.Tag, plays
''' the row's local file or its fallback column, and starts Timer1. On each tick, Timer1 either
''' redraws the lyric window from the player's position or, once playback has stopped, chooses the
''' next, a random or the first row and calls startPlay again. mIntPlay is the playing row index
''' that these methods share.
''' </summary>
Public Class MusicPlay
    ''' <summary>
    ''' Index of the row that is playing or last played; the next startPlay call resets its colour.
    ''' </summary>
    Dim mIntPlay As Integer = 0

    Private Sub MusicPlay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gives the download control a reference back to this form before its background search
        ' starts.
        Me.MusciDownload1.MP = Me

        Me.MusciDownload1.startRunBGSearch()
    End Sub
    Public Sub startPlay(ByVal iRow As Integer)
        Try
            ' Restores the normal text colour of the previous row before switching.
            Me.MusciDownload1.DVList.Rows(mIntPlay).DefaultCellStyle.ForeColor = Drawing.Color.FromArgb(76, 97, 143)
            mIntPlay = iRow
            ' Column 3 holds the lyric text, column 5 a local file path and column 6 the fallback
            ' source used when that file is missing.
            getLrcDataTable(Me.MusciDownload1.DVList.Rows(iRow).Cells(3).Value.ToString())
            Dim strFile = Me.MusciDownload1.DVList.Rows(iRow).Cells(5).Value.ToString()
            If IO.File.Exists(strFile) Then
                MP.URL = strFile
            Else
                MP.URL = Me.MusciDownload1.DVList.Rows(iRow).Cells(6).Value.ToString()
            End If
            MP.Ctlcontrols.play()
            Me.MusciDownload1.DVList.Rows(iRow).DefaultCellStyle.ForeColor = Drawing.Color.DarkOrange
            Timer1.Enabled = True
        Catch ex As Exception
            ' On any failure, such as a bad row or a null cell, the index falls back to the first
            ' row.
            mIntPlay = 0
        End Try
    End Sub
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Select Case MP.playState
            Case WMPLib.WMPPlayState.wmppsPlaying
                showLrc(MP.Ctlcontrols.currentPositionString)
            Case WMPLib.WMPPlayState.wmppsStopped
                Try
                    Me.MusciDownload1.DVList.Rows(mIntPlay).DefaultCellStyle.ForeColor = Drawing.Color.FromArgb(76, 97, 143)
                Catch ex As Exception
                End Try
                ' A row other than the last moves on by one, or to a random row when the Rand
                ' setting is on; the last row wraps to 0. Random.Next excludes its upper bound, so
                ' every index stays valid.
                If (mIntPlay < Me.MusciDownload1.DVList.Rows.Count() - 1) Then
                    If My.Settings.Rand = True Then
                        mIntPlay = New Random().Next(0, Me.MusciDownload1.DVList.Rows.Count())
                    Else
                        mIntPlay += 1
                    End If
                    startPlay(mIntPlay)
                Else
                    If My.Settings.Rand = True Then
                        mIntPlay = New Random().Next(0, Me.MusciDownload1.DVList.Rows.Count())
                    Else
                        mIntPlay = 0
                    End If
                    startPlay(mIntPlay)
                End If
        End Select
    End Sub

    Private Sub getMusicTitle(ByVal Name As String, ByVal Singer As String)
        l1.Text = ""
        l2.Text = ""
        l3.Text = ""
        l4.Text = Name
        l5.Text = Singer
        l6.Text = ""
        l7.Text = "重新搜索本歌"
        l8.Text = "搜索演唱者"
        l9.Text = ""
    End Sub
    Private Sub getLrcDataTable(ByVal Content As String)
        On Error Resume Next
        Dim MyTable As New DataTable("lrc")
        Dim MyDataCOLID As DataColumn = New DataColumn("ID", Type.GetType("System.String"))
        Dim MyDataCOLlrcTime As DataColumn = New DataColumn("lrctime", Type.GetType("System.DateTime"))
        Dim MyDataCOLDesc As DataColumn = New DataColumn("content", Type.GetType("System.String"))
        MyTable.Columns.Add(MyDataCOLID)
        MyTable.Columns.Add(MyDataCOLlrcTime)
        MyTable.Columns.Add(MyDataCOLDesc)

        Dim lrcstr As String = Content
        Dim lrctime As Date
        Dim lrcday As String = Format(Now, "yyyy-MM-dd ")
        Dim lrcindex As Integer = 0
        ' Lyrics with no line feeds are split wherever "」[" occurs, so each tag starts its own
        ' line.
        If lrcstr.IndexOf(vbLf) = -1 Then lrcstr = lrcstr.Replace("」[", vbLf & "[")

        For Each s As String In lrcstr.Split(vbLf)
            If s.Trim <> "" Then
                Dim row As DataRow = MyTable.NewRow
                ' A line such as "[01:23.45]Hi" gives {"01:23.45","Hi"}.
                Dim lrctemp() As String = s.Replace("[", "").Split("]")
                Dim lrcContent As String = ""

                ' "01:23.45" becomes "01:23:45", is cut to "01:23" and becomes today's date plus "
                ' 01:23:00". Minutes land in the hour field and seconds in the minute field, and
                ' showLrc builds its position the same way, so the two compare consistently.
                lrctemp(0) = lrcday & Microsoft.VisualBasic.Left(lrctemp(0).Replace(vbLf, "").Replace(".", ":"), 5) & ":00"
                If IsDate(lrctemp(0)) Then
                    If lrctemp(1).Replace(vbLf, "") <> "" Then
                        row("ID") = lrcindex.ToString
                        row("lrctime") = CDate(lrctemp(0))
                        row("content") = lrctemp(lrctemp.Length - 1).Replace(vbLf, "")
                        MyTable.Rows.Add(row)
                        lrcindex = lrcindex + 1
                    End If
                Else
                    ' Lines whose tag is not a time get ID -100 and a midnight time, and they keep
                    ' the text after the first ']'.
                    row("ID") = "-100"
                    row("lrctime") = CDate(lrcday & "00:00:00")
                    row("content") = lrctemp(1).Replace(vbLf, "")
                    MyTable.Rows.Add(row)
                End If
            End If
        Next
        PanelLrc.Tag = MyTable
    End Sub

    Private Sub showLrc(ByVal strTime As String)
        On Error Resume Next
        If PanelLrc.Tag Is Nothing Then Exit Sub
        Dim lrcday As String = Format(Now, "yyyy-MM-dd ")

        Dim OldTable As DataTable = PanelLrc.Tag
        Dim lrcDataRow As String() = {"", "", "", "", "", "", "", "", ""}
        Dim sql As String
        Dim nID As Integer

        If (strTime.Trim() = "") Then
            strTime = "00:00:00"
        End If
        ' Selects the lyric lines timed at or after the current position; only the first row
        ' returned is used.
        sql = "lrctime >='" & lrcday & strTime.Replace(".", ":") & "'"
        For Each r As DataRow In OldTable.Select(sql)
            Dim strWhere As String = ""
            Dim lrcInt As Integer
            Dim irow As Integer
            Dim tempstr As String = ""
            Dim irow2 As Integer
            Dim ri As DataRow
            nID = CInt(r("ID").ToString)
            If nID = -100 Then nID = 0
            ' Builds a quoted ID list from nID-4 to nID+4, because ID is a string column.
            For m As Integer = -4 To 4
                If m <> 4 Then
                    strWhere = strWhere & "'" & (nID + m).ToString & "',"
                Else
                    strWhere = strWhere & "'" & (nID + m).ToString & "'"
                End If
            Next
            ' lrcInt is the number of matching lines minus one.
            lrcInt = OldTable.Select("ID in (" & strWhere & ")").Length - 1
            If lrcInt = -1 Then lrcInt = 1
            For irow = 0 To 9 - lrcInt - 2
                lrcDataRow(irow) = ""
            Next
            irow2 = 0

            For Each ri In OldTable.Select("ID in (" & strWhere & ")", "lrctime")
                If nID > 8 Then
                    lrcDataRow(irow2) = ri("content").ToString
                Else
                    lrcDataRow(9 - lrcInt - 1 + irow2) = ri("content").ToString
                End If

                irow2 = irow2 + 1
            Next
            Exit For
        Next

        ' If nothing matched, all nine labels are cleared.
        l1.Text = lrcDataRow(0)
        l2.Text = lrcDataRow(1)
        l3.Text = lrcDataRow(2)
        l4.Text = lrcDataRow(3)
        l5.Text = lrcDataRow(4)
        l6.Text = lrcDataRow(5)
        l7.Text = lrcDataRow(6)
        l8.Text = lrcDataRow(7)
        l9.Text = lrcDataRow(8)
    End Sub


End Class
