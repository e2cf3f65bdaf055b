' Edits one work-log entry: Load separates the shown text from a record id wrapped in ▓ markers,
' and OK saves the text, updating the row with that id or inserting a new one. mWLContent and
' mDateValue are read in Load, so they must be set before the form is shown.
Imports CSI_ImageControl.Forms.frmNewUrlbox.clsWebsearch
Imports DBBase.AppDB
Imports CSI_ImageControl.Forms.frmNewUrlbox

Public Class frmWLContent
    Public mWLContent As String = ""
    Private mID As String = ""
    Public mDateValue As Date = Nothing
    Public mRight As String = ""
    Public mUser As String = ""
    Public mBooOK As Boolean = False

    Private Sub frmWLContent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        clsIme.SetIme(Me)
        ' An unset mDateValue is Date.MinValue, which is below the picker's MinDate, so this
        ' throws and the picker keeps its current date.
        Try
            Me.DateTimePicker1.Value = mDateValue
        Catch ex As Exception
        End Try

        If mWLContent <> "" Then
            ' Mid is 1-based and its length argument is the last marker's index, so for "text▓12▓"
            ' this takes "▓12▓", the shown text becomes "text" and mID ends as "12" once the
            ' markers are stripped.
            mID = Strings.Mid(mWLContent, mWLContent.IndexOf("▓") + 1, mWLContent.LastIndexOf("▓"))
            Me.AlphaBlendTextBox1.Text = mWLContent.Replace(mID, "")

            ' Drops each run of 30 consecutive line breaks from the shown text.
            Dim mSpace As String = ""
            For icount As Integer = 0 To 29
                mSpace = mSpace & vbCrLf
            Next
            Me.AlphaBlendTextBox1.Text = Me.AlphaBlendTextBox1.Text.Replace(mSpace, "")

            mID = mID.Replace("▓", "")
        End If

        Me.DateTimePicker1.Tag = ""
    End Sub
    
    Private Sub saveWorkLog()
        Try
            ' Each entry is a "FIELD〓value" pair, and the entry always spans 10:00 to 18:00 on the
            ' picked date.
            Const iField As Integer = 20
            Dim aValue(iField - 1) As String
            Dim i As Integer = 0
            Dim mLevel As String = "3"

            aValue(0) = "WL_TITLE〓" & Me.AlphaBlendTextBox1.Text
            aValue(1) = "WL_COLOR〓Color [White]"
            aValue(2) = "WL_BORDER_COLOR〓Color [LightGreen]"
            aValue(3) = "WL_TEXT_COLOR〓Color [Black]"
            aValue(4) = "WL_START_DATE〓" & Format(Me.DateTimePicker1.Value, "yyyy-MM-dd") & " 10:00:00"
            aValue(5) = "WL_END_DATE〓" & Format(Me.DateTimePicker1.Value, "yyyy-MM-dd") & " 18:00:00"
            aValue(6) = "WL_LOCKED〓True"
            aValue(7) = "WL_APPOINT〓▓" & sysParams(1) & "▓"
            aValue(8) = "WL_DATE〓" & Me.DateTimePicker1.Value.ToString("yyyy-MM-dd")
            aValue(9) = "WL_REMARK〓"
            aValue(10) = "WL_SITE〓" & sysParams(0)
            aValue(11) = "WL_GRADE〓" & mLevel
            aValue(12) = "WL_CREATE_USER〓" & sysParams(1)
            aValue(13) = "WL_WEEK〓" & Me.DateTimePicker1.Value.DayOfWeek.ToString
            aValue(14) = "WL_TYPE〓"
            aValue(15) = "WL_STATUS〓"
            aValue(16) = "WL_FLAG〓0"
            aValue(17) = "WL_CREATE_DATE〓" & Format(Now, "yyyy-MM-dd HH:mm:ss")
            aValue(18) = "WL_LAST_USER〓" & sysParams(1)
            aValue(19) = "WL_LAST_DATETIME〓" & Now

            ' A new row's WL_ID is kept in mID, so saving again from this form updates that row
            ' instead of adding another.
            If mID <> "" Then
                UpdateData(modBas.sysParams, "TWORK_LOG", "WL_ID", mID, False, aValue)
            Else
                mID = AddNew(modBas.sysParams, "TWORK_LOG", "WL_ID", aValue, True).Tables(0).Rows(0)("WL_ID").ToString()
            End If

        Catch ex As Exception
            ShowStandardError(ex, "")
        End Try
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Try
            If Me.AlphaBlendTextBox1.Text.Trim = "" Then
                MsgBox("日志内容不能为空!", vbInformation, "系统提示")
                Return
            End If
            ' The text is copied first so it survives a failed save, and clipboard errors are
            ' ignored so they cannot block the save.
            Try
                Clipboard.SetText(Me.AlphaBlendTextBox1.Text)
            Catch clipEx As Exception
            End Try
            saveWorkLog()
        Catch ex As Exception
            MsgBox("保存出错，在剪切板里有一份复制！", vbInformation, "")
        End Try

        ' saveWorkLog catches its own errors, so this runs even after a failed save.
        Me.mBooOK = True
        Me.Close()
    End Sub

End Class
