' Splits a text file's content into chapters with a user-typed regular expression and saves them
' as a new book. On load the title goes into TextBox1 and a background DatabaseBackDo job gets the
' file path and this form. Button1 reads RichTextBox1, so the text must be there before splitting.
' Button1 lists each match in DVList with its chapter body, and a grid click previews a body.
' Button2 opens a reader form, inserts the book record, queues the chapters for a background
' insert and then closes this form.
Imports System.Text.RegularExpressions
Public Class frmBookSplit
    Public mFile As String = ""
    Public mTitle As String = ""
    Private Sub frmBookSplit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = mTitle
        getFileContent()
    End Sub
    Private Sub getFileContent()
        Dim mDatabaseBackDo As DatabaseBackDo
        mDatabaseBackDo = New DatabaseBackDo
        mDatabaseBackDo.mType = "getFileContent"
        mDatabaseBackDo.mName = mFile
        mDatabaseBackDo.mForm = Me
        mDatabaseBackDo.startRunBGSearch()
    End Sub
    Public Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim mMatches As MatchCollection
        Dim m As Integer
        Dim mValue As String
        Dim tValue As String = ""
        Button2.Enabled = False
        Try
            mValue = ""
            mMatches = Nothing
            m = 0
            Dim i As Integer = 0
            Dim n As Integer = 0
            mValue = Me.ComboBox1.Text.Trim()
            ' The ComboBox text is used as the pattern without escaping, so an invalid pattern
            ' throws and the outer Catch shows its message.
            Dim r As New Regex(mValue, RegexOptions.IgnoreCase)
            mMatches = r.Matches(Me.RichTextBox1.Text)
            i = 0
            n = mMatches.Count - 1
            m = 0
            DVList.Rows.Clear()
            ' tValue holds the text not yet assigned to a chapter, and each body is cut from its
            ' front.
            tValue = Me.RichTextBox1.Text
            While i <= n
                Try
                    mValue = mMatches(i).Value
                    DVList.Rows.Add((i + 1).ToString(), mValue)
                    If i < n Then
                        ' The body is everything before the first occurrence of the next match's
                        ' text, e.g. with "Ch1 a Ch2 b" and next match "Ch2" at index 6 the body
                        ' is "Ch1 a ". If IndexOf gives -1, Strings.Left throws and the inner
                        ' Catch leaves this row without a body.
                        DVList.Rows(DVList.RowCount - 1).Cells(2).Value = Strings.Left(tValue, tValue.IndexOf(mMatches(i + 1).Value))
                        ' The taken body is removed so the next heading moves to the front of
                        ' tValue for the following search.
                        If DVList.Rows(DVList.RowCount - 1).Cells(2).Value.ToString().Length > 0 Then tValue = tValue.Replace(DVList.Rows(DVList.RowCount - 1).Cells(2).Value.ToString(), "")
                    Else
                        ' The last match gets all remaining text as its body.
                        DVList.Rows(DVList.RowCount - 1).Cells(2).Value = tValue
                    End If
                    ' The column header doubles as a progress counter, and DoEvents lets it
                    ' repaint during long splits.
                    DVList.Columns(1).HeaderText = "章节 " & (i + 1).ToString()
                    System.Windows.Forms.Application.DoEvents()
                Catch ex As Exception
                End Try
                i = i + 1
            End While
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "系统提示")
        End Try
        Button1.Enabled = True
        ' Button2 stays disabled during a split, so saving cannot read a half-filled grid.
        Button2.Enabled = True
    End Sub

    Private Sub DVList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellClick
        Try
            ' Column 2 holds the chapter body; a row with no body throws, and the error is
            ' ignored.
            RichTextBox2.Text = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(2).Value.ToString()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim dsid As System.Data.DataSet
        Dim mfrmNovelConetnt As frmNovelConetnt
        mfrmNovelConetnt = New frmNovelConetnt()
        mfrmNovelConetnt.URL = mFile
        mfrmNovelConetnt.BOOKID = "opentxt"
        mfrmNovelConetnt.Title = mTitle
        mfrmNovelConetnt.Text = mTitle
        mfrmNovelConetnt.TabText = mTitle
        mfrmNovelConetnt.Tag = mFile

        mfrmNovelConetnt.DoWith = ""
        mfrmNovelConetnt.NewChap = ""
        mfrmNovelConetnt.NewTime = ""
        mfrmNovelConetnt.Type = ""
        mfrmNovelConetnt.BigType = ""

        mfrmNovelConetnt.Show(G_Main.DockPanel)
        ' The "opentxt" placeholder is replaced by the B_ID from the first row that
        ' DataDowith_TBOOK returns, and every chapter below is keyed to it.
        mfrmNovelConetnt.BOOKID = Database.DataDowith_TBOOK(sysParams, "", mTitle _
                                                       , "", "opentxt", "电子书", "", "", "" _
                                                       , "", "", mFile, "0", "0", "0", sysParams(1), Now.ToString, "").Tables(0).Rows(0).Item("B_ID").ToString()
        G_Main.MyCollect2.startRunBGSearch()
        dsid = Nothing

        Try
            Dim tArr(,) As String = Nothing
            Dim i As Integer = 0
            If DVList.RowCount > 0 Then
                For r As Integer = 0 To DVList.RowCount - 1
                    Try
                        If Not DVList.Rows(r).Cells(2).Value.ToString().Trim() = "" Then
                            ' ReDim Preserve can grow only the last dimension, so chapters run
                            ' along the second index and the 16 fields along the first; blank
                            ' bodies are skipped, so i counts only the saved chapters.
                            ReDim Preserve tArr(15, i)
                            ' Each entry is a column name and value joined by "〓".
                            tArr(0, i) = "BC_BOOK〓" & mfrmNovelConetnt.BOOKID
                            tArr(1, i) = "BC_TITLE〓" & DVList.Rows(r).Cells(1).Value.ToString().Trim()
                            tArr(2, i) = "BC_TYPE〓"
                            tArr(3, i) = "BC_SIZE〓" & DVList.Rows(r).Cells(2).Value.ToString().Trim().Length.ToString()
                            tArr(4, i) = "BC_CONTENT〓" & DVList.Rows(r).Cells(2).Value.ToString().Trim()
                            tArr(5, i) = "BC_LINK〓"
                            tArr(6, i) = "BC_WEB〓"
                            tArr(7, i) = "BC_SCROE〓0"
                            tArr(8, i) = "BC_DATE〓" & Now.ToString
                            tArr(9, i) = "BC_BOLD〓1"
                            tArr(10, i) = "BC_FLAG〓0"
                            tArr(11, i) = "BC_STATUS〓0"
                            ' The timestamp plus a six-digit chapter index (i = 3 gives "000003")
                            ' keeps the chapters in order even when they share the same second.
                            tArr(12, i) = "BC_SORT〓" & Format(Now, "yyyyMMddHHmmss") & Format(i, "000000")
                            tArr(13, i) = "BC_CREATE_DATE〓" & Format(Now, "yyyy-MM-dd HH:mm:ss")
                            tArr(14, i) = "BC_UPDATE_DATE〓" & Format(Now, "yyyy-MM-dd HH:mm:ss")
                            tArr(15, i) = "BC_USER〓" & sysParams(1)

                            i = i + 1
                        End If
                    Catch ex As Exception
                    End Try
                Next
            End If
            ' If no chapter was collected, tArr is still Nothing when it is handed to the job.
            Dim bd1 As New DatabaseBackDo
            bd1.mType = "ChapUpdate_add"
            bd1.mForm = mfrmNovelConetnt
            bd1.mTable = "TBOOK_CONTENT"
            bd1.mKey = "BC_ID"
            bd1.mValue = tArr
            bd1.startRunBGSearch()
        Catch ex As Exception
            Dim newMsg11 As String
            newMsg11 = " mulAdd_TBOOK_CONTENT"
            ' Save errors are written to the log instead of shown, and the form closes in either
            ' case.
            DBBase.ApplicationLog.WriteToFile(sysParams, ex, newMsg11, Nothing)
        End Try
        Me.Close()
    End Sub

End Class
