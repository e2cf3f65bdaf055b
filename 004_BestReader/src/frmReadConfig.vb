''' <summary>
''' 仿书阅读的设置：字体（ReadFont）、背景颜色（ReadBackColor）、全屏不显示标题栏（ReadShowTitle）。
''' 确定后保存并置 booOK，ReadList 据此刷新。
''' </summary>
Public Class frmReadConfig
    ''' <summary>
    ''' Stays False unless OK saved the settings, which tells ReadList whether to refresh.
    ''' </summary>
    Public booOK As Boolean = False

    Private Sub frmReadConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Label1 serves as the preview: its font and background hold the pending choices until OK
        ' copies them into My.Settings.
        Label1.Font = My.Settings.ReadFont
        Label1.BackColor = My.Settings.ReadBackColor
        CheckBox1.Checked = My.Settings.ReadShowTitle
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fd As New FontDialog
        fd.Font = Label1.Font
        ' Cancelling a dialog leaves the preview unchanged; the dialog is disposed either way.
        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then Label1.Font = fd.Font
        fd.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim cd As New ColorDialog
        cd.Color = Label1.BackColor
        If cd.ShowDialog = Windows.Forms.DialogResult.OK Then Label1.BackColor = cd.Color
        cd.Dispose()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        My.Settings.ReadFont = Label1.Font
        My.Settings.ReadBackColor = Label1.BackColor
        My.Settings.ReadShowTitle = CheckBox1.Checked
        My.Settings.Save()
        booOK = True
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
