''' <summary>
''' Splits a chapter's text into fixed-width display lines and pages through them as two facing
''' pages of 20 lines each, labels L1–L20 in TableLayoutPanel2 and L21–L40 in TableLayoutPanel1.
''' getList builds the "|"-joined line list into strContentResult, and getPageContent shows the 40
''' entries starting at mPage * 40. The Load handler starts Timer1, whose single tick runs getList
''' then getPageContent. Next and previous links, or the arrow and Enter keys, move mPage. At a
''' chapter boundary they instead fire the owning frmNovelConetnt's toolbar handlers and reload from
''' its editor text. For "txt" content, getList also saves the line list to a .vib file and
''' registers it through Database.
''' </summary>
Public Class ReadList

    ''' <summary>
    ''' Counts line entries produced across getList runs; it drives the refresh every 100 entries
    ''' and is reset to 0 only before a chapter reload.
    ''' </summary>
    Private mRow As Integer = 0
    Public mPage As Integer = 0

    ''' <summary>
    ''' One display line per entry; the last entry is the empty string after the trailing "|".
    ''' </summary>
    Private strContentResult() As String

    ''' <summary>
    ''' Set by getPageContent at the first or last page, so the link handlers load the previous or
    ''' next chapter instead of changing mPage.
    ''' </summary>
    Private mNextChap As Boolean = False
    Private mUpChap As Boolean = False
    ''' <summary>
    ''' Lets Escape or Label2 stop a getList loop that is still running through DoEvents.
    ''' </summary>
    Private mCancel As Boolean = False

    Private _Content As String = ""
    Private _BookID As String = ""
    Private _Title As String = ""
    Private _Type As String = ""

    Public Property Content() As String
        Get
            Return _Content
        End Get
        Set(ByVal value As String)
            _Content = value
        End Set
    End Property

    Public Property BookID() As String

        Get
            Return _BookID
        End Get
        Set(ByVal value As String)
            _BookID = value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property

    Public Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal value As String)
            _Type = value
        End Set
    End Property

    Public Property MainData() As frmNovelConetnt
        Get
            Return _MainData
        End Get
        Set(ByVal value As frmNovelConetnt)
            _MainData = value
        End Set
    End Property
    Private _MainData As frmNovelConetnt

    Public Property FormReadBook() As frmReadBook
        Get
            Return _FormReadBook
        End Get
        Set(ByVal value As frmReadBook)
            _FormReadBook = value
        End Set
    End Property
    Private _FormReadBook As frmReadBook

    Public Function getList() As String
        getList = ""
        mNextChap = False
        mUpChap = False
        Try
            ' "read" content is already a "|"-joined line list, so it is split as is and no
            ' wrapping or saving is done.
            If _Type = "read" Then
                strContentResult = _Content.Split("|")
                LabelTitle.Text = _Title
                PictureBox2.Visible = False
                Label1.Visible = True
                Exit Function
            End If
            ' Repeats until no blank-line pairs remain, because one Replace pass turns three line
            ' feeds into two.
            Do While _Content.IndexOf(vbLf & vbLf) > -1
                _Content = _Content.Replace(vbLf & vbLf, vbLf)
            Loop
            _Content = _Title & vbCrLf & vbCrLf & _Content
            _Content = _Content & vbCrLf & "  ----本章结束----  "
            ' Estimate made before wrapping: for example, 11 lines gives CInt(5.5) = 6 (banker's
            ' rounding), plus 2, so 8 pages are shown.
            Label3.Text = "字数：" & _Content.Length.ToString & " 页数：" & CInt(_Content.Split(vbLf).Length / 2) + 2
            Dim RowList As String() = _Content.Split(vbLf)
            Dim listRow As Integer = 0
            Dim strTmp As String
            Dim str As String
            Do While listRow < RowList.Length
                strTmp = RowList(listRow)
                ' Empty rows never enter this loop, so blank lines add no entry.
                While Not strTmp = ""
                    ' Cuts ReadSize-character chunks: with ReadSize 20, a 45-character row yields
                    ' 20, 20, then the last 5.
                    str = Strings.Left(strTmp, My.Settings.ReadSize)
                    If strTmp.Length >= My.Settings.ReadSize Then
                        strTmp = Strings.Right(strTmp, strTmp.Length - My.Settings.ReadSize)
                    Else
                        strTmp = ""
                    End If
                    getList = getList & str & "|"
                    ' Keeps the window responsive and lets the Escape handler set mCancel during a
                    ' long chapter.
                    System.Windows.Forms.Application.DoEvents()
                    mRow = mRow + 1
                    If mCancel Then Exit Function
                    ' True at 100, 200, and so on, so the first page appears before wrapping is
                    ' finished.
                    If Strings.Right(mRow.ToString, 2) = "00" Then
                        strContentResult = getList.Split("|")
                        PictureBox2.Visible = False
                        getPageContent()
                    End If
                End While
                listRow = listRow + 1
            Loop
            If _Type = "txt" Then
                Dim getFilePath As String = System.AppDomain.CurrentDomain.BaseDirectory & "book\" & _Title & ".vib"
                If Not System.IO.Directory.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "book\") Then
                    System.IO.Directory.CreateDirectory(System.AppDomain.CurrentDomain.BaseDirectory & "book\")
                End If
                ' Overwrites any existing file with the same title, using the system default
                ' encoding.
                My.Computer.FileSystem.WriteAllText(getFilePath, getList, False, System.Text.Encoding.Default)
                Me.BookID = Database.DataDowith_TBOOK(sysParams, "", Title, "", "", "电子书", Now.ToString, "", "", "txt", "", getFilePath, "0", "0", "1", sysParams(1), Now.ToString, "").Tables(0).Rows(0).Item("B_ID").ToString
            End If

            ' Final rebuild, so every line is included, not just those present at the last
            ' 100-entry refresh.
            strContentResult = getList.Split("|")
            LabelTitle.Text = _Title
            PictureBox2.Visible = False
            Label1.Visible = True
        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
        Exit Function

    End Function

    ''' <summary>
    ''' Each mPage covers entries mPage*40 to mPage*40+39, and the two labels number it as pages
    ''' mPage*2+1 and mPage*2+2.
    ''' </summary>
    Public Sub getPageContent()
        Dim ot As Integer = 0
        Dim ob As Integer = 20
        Try
            LinkLabel1.Enabled = True
            LinkLabel2.Enabled = True
            Label20.Text = (mPage * 2 + 1).ToString
            Label21.Text = (mPage * 2 + 2).ToString

            ' Only LinkLabel2 is disabled, but the arrow keys call its handler directly, which
            ' then loads the previous chapter through mUpChap.
            If mPage < 1 Then
                LinkLabel1.Enabled = True
                LinkLabel2.Enabled = False
                mUpChap = True
            Else
                mUpChap = False
            End If
            Try
                ' Blanks all 40 labels first, so labels past the end of the list stay empty. A
                ' label missing from its panel comes back as Nothing, and the resulting error is
                ' swallowed for that label only.
                For i As Integer = 0 To 19
                    Try
                        getLabelControl("L" + (i + 1).ToString, TableLayoutPanel2).Text = ""
                    Catch ex As Exception

                    End Try
                Next
                For i As Integer = 20 To 39
                    Try
                        getLabelControl("L" + (i + 1).ToString, TableLayoutPanel1).Text = ""
                    Catch ex As Exception

                    End Try
                Next
            Catch ex As Exception

            End Try

            ' Past the chapter end, e.g. mPage 2 with no more than 120 lines (121 entries, the last
            ' one the empty entry after the final "|"), next-page loads the following chapter instead.
            If strContentResult.Length <= mPage * 40 + 41 Then
                mNextChap = True
            Else
                mNextChap = False
            End If

            ' Past the end of strContentResult the index throws and the outer Catch stops filling,
            ' leaving the remaining labels blank.
            For i As Integer = 0 To 19
                ot = ot + 1
                getLabelControl("L" + (i + 1).ToString, TableLayoutPanel2).Text = strContentResult(mPage * 40 + i)
            Next
            For i As Integer = 20 To 39
                ob = ob + 1
                getLabelControl("L" + (i + 1).ToString, TableLayoutPanel1).Text = strContentResult(mPage * 40 + i)
            Next
        Catch ex As Exception

        End Try
        ' Returns focus to TextBox1, whose KeyDown handler supplies keyboard paging.
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Linear search of the panel's direct children by name; returns Nothing when no control
    ''' matches.
    ''' </summary>
    Private Function getLabelControl(ByVal Nmae As String, ByVal TLP As TableLayoutPanel) As Label
        getLabelControl = Nothing
        Try
            For Each ctrl As Control In TLP.Controls
                If ctrl.Name = Nmae Then
                    getLabelControl = ctrl
                    Exit For
                End If
            Next

        Catch ex As Exception
            ShowStandardError(ex, "getLabelControl")
        End Try

    End Function

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If Not mNextChap Then
            mPage = mPage + 1
            getPageContent()
        Else
            ' The toolbar handler runs first so the editor text and DVList's current row can be
            ' read afterwards. Column 1 of that row becomes the new title.
            With _MainData
                _MainData.ToolStripButton4_Click(Nothing, Nothing)
                _Content = .texteditorDetail.Text
                _Title = .DVList.Rows(.DVList.CurrentCell.RowIndex).Cells(1).Value.ToString

                mRow = 0
                mPage = 0
                getList()
                getPageContent()
            End With

        End If
    End Sub


    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If Not mUpChap Then
            mPage = mPage - 1
            getPageContent()
        Else
            With _MainData
                _MainData.ToolStripButton5_Click(Nothing, Nothing)
                _Content = .texteditorDetail.Text
                _Title = .DVList.Rows(.DVList.CurrentCell.RowIndex).Cells(1).Value.ToString
                mRow = 0
                mPage = 0
                getList()
                getPageContent()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Enter, Right and Down page forward; Left and Up page back.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                LinkLabel1_LinkClicked(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Then
                LinkLabel2_LinkClicked(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
                LinkLabel1_LinkClicked(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.Escape Then
                ' Set before closing so a getList loop in progress exits at its next check.
                mCancel = True
                _FormReadBook.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Any failure stops at the first label that fails, and the later labels keep their old font.
    ''' </summary>
    Private Sub innFont()
        Try
            For i As Integer = 0 To 19
                getLabelControl("L" + (i + 1).ToString, TableLayoutPanel2).Font = My.Settings.ReadFont
            Next
            For i As Integer = 20 To 39
                getLabelControl("L" + (i + 1).ToString, TableLayoutPanel1).Font = My.Settings.ReadFont
            Next
        Catch ex As Exception
            ShowStandardError(ex, "innFont")
        End Try
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Dim frmReadConfig As New frmReadConfig
        frmReadConfig.ShowDialog()
        If frmReadConfig.booOK Then
            innFont()
            If _FormReadBook.ReadBook1.BackColor <> My.Settings.ReadBackColor Then
                _FormReadBook.ReadBook1.BackColor = My.Settings.ReadBackColor
            End If
            ' ReadShowTitle False gives a sizable border; True removes the border.
            If Not My.Settings.ReadShowTitle Then
                _FormReadBook.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Else
                _FormReadBook.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            End If
        End If
        frmReadConfig.Dispose()
    End Sub


    Private Sub ReadList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        innFont()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables itself first, so the chapter is built only once, after Load has returned.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        getList()
        getPageContent()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        mCancel = True
        _FormReadBook.Close()
    End Sub

    Private Sub Label43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label43.Click
        Try
            Dim strpage As String = InputBox("请输入跳转的页数：", "跳转")
            If IsNumeric(strpage) Then
                ' The entry is 1-based, so entering 3 sets mPage 2, showing entries 80–119
                ' labelled pages 5 and 6. Non-numeric or cancelled input changes nothing.
                mPage = CInt(strpage) - 1
                getPageContent()
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
