''' <summary>
''' 网页阅读（frmWebRead）的设置：每页行数、每行字数、字体字号颜色、背景图片与动画（Page\images\Normal、
''' Page\swfs 下的文件，可随机）、自动翻页与全屏。确定后保存到 My.Settings 的 HR* 项并置 _booOK。
''' </summary>
Public Class frmWebReadConfig
    Public _booOK As Boolean = False

    Private Sub frmWebReadConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each saved value must lie within its NumericUpDown's Minimum and Maximum, or setting
        ' Value throws.
        NumericUpDown1.Value = My.Settings.HRRow
        NumericUpDown2.Value = My.Settings.HRTextCount
        ' Every installed family is listed; if the saved HRFont is not installed, no item is
        ' selected and OK keeps the old font.
        For Each ff As FontFamily In FontFamily.Families
            ComboBox1.Items.Add(ff.Name)
        Next
        ComboBox1.SelectedItem = My.Settings.HRFont
        ComboBox2.Items.AddRange(New String() {"12", "14", "16", "18", "20", "24", "28", "32", "36"})
        ' Text is set instead of SelectedItem, so a saved size missing from the preset list still
        ' shows.
        ComboBox2.Text = My.Settings.HRSize
        ComboBox3.Items.AddRange(New String() {"Black", "DimGray", "Navy", "DarkBlue", "DarkGreen", "Maroon", "SaddleBrown", "White"})
        ' A saved colour outside the eight presets is appended so it can still be selected.
        If Not ComboBox3.Items.Contains(My.Settings.HRFontColor) Then ComboBox3.Items.Add(My.Settings.HRFontColor)
        ComboBox3.SelectedItem = My.Settings.HRFontColor
        CheckBox1.Checked = My.Settings.HRShuiJi
        ' Only file names are listed, and ComboBox4 gets no empty entry, so the saved image is
        ' selected only if its file still exists.
        getFiles(ComboBox4, "Page\images\Normal", "*.jpg")
        ComboBox4.SelectedItem = My.Settings.HRBGImage
        CheckBox2.Checked = My.Settings.HRShuiJiSwf
        ' The leading empty entry means no animation; choosing it saves "" to HRSwf.
        ComboBox5.Items.Add("")
        getFiles(ComboBox5, "Page\swfs", "*.swf")
        ComboBox5.SelectedItem = My.Settings.HRSwf
        NumericUpDown3.Value = My.Settings.HRFlashWidth
        NumericUpDown4.Value = My.Settings.HRFlashHeight
        CheckBox3.Checked = My.Settings.HRAuto
        NumericUpDown5.Value = My.Settings.HRAutoTime
        CheckBox4.Checked = My.Settings.HRAllScream
    End Sub

    '列出阅读模板目录下的图片或动画文件名
    Private Sub getFiles(ByVal cbo As ComboBox, ByVal strPath As String, ByVal strPattern As String)
        ' Paths are relative to the program's base directory; a missing folder simply adds
        ' nothing.
        If System.IO.Directory.Exists(AppDomain.CurrentDomain.BaseDirectory & strPath) Then
            For Each f As System.IO.FileInfo In New System.IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory & strPath).GetFiles(strPattern)
                cbo.Items.Add(f.Name)
            Next
        End If
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' CInt rounds the NumericUpDown's Decimal value.
        My.Settings.HRRow = CInt(NumericUpDown1.Value)
        My.Settings.HRTextCount = CInt(NumericUpDown2.Value)
        If ComboBox1.Text <> "" Then My.Settings.HRFont = ComboBox1.Text
        ' The font changes only when a name is given and the size only when the text is numeric,
        ' so "abc" keeps the old size; the other fields are saved as they stand.
        If IsNumeric(ComboBox2.Text) Then My.Settings.HRSize = ComboBox2.Text.Trim
        My.Settings.HRFontColor = ComboBox3.Text
        My.Settings.HRShuiJi = CheckBox1.Checked
        My.Settings.HRBGImage = ComboBox4.Text
        My.Settings.HRShuiJiSwf = CheckBox2.Checked
        My.Settings.HRSwf = ComboBox5.Text
        My.Settings.HRFlashWidth = CInt(NumericUpDown3.Value)
        My.Settings.HRFlashHeight = CInt(NumericUpDown4.Value)
        My.Settings.HRAuto = CheckBox3.Checked
        My.Settings.HRAutoTime = CInt(NumericUpDown5.Value)
        My.Settings.HRAllScream = CheckBox4.Checked
        My.Settings.Save()
        _booOK = True
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
