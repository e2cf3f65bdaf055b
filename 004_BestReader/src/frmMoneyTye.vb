''' <summary>
''' 记账的收入类别（Bak5）、支出类别（Bak6）与支付方式（Bak7）列表的维护，各项以 "|" 分隔保存。
''' 确定后保存并置 booOK，frmMoneyAdd 据此重新载入下拉列表。
''' </summary>
Public Class frmMoneyTye
    ''' <summary>
    ''' Only OK_Click sets this, so a caller that checks it after the dialog closes reloads its
    ''' lists only when the edits were saved.
    ''' </summary>
    Public booOK As Boolean = False
    ''' <summary>
    ''' Working copies of the three settings, indexed like ComboBox1: 0 is Bak5, 1 is Bak6, 2 is
    ''' Bak7; edits stay here until OK writes them back.
    ''' </summary>
    Dim mLists(2) As String

    Private Sub frmMoneyTye_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        mLists(0) = My.Settings.Bak5
        mLists(1) = My.Settings.Bak6
        mLists(2) = My.Settings.Bak7
        ComboBox1.Items.AddRange(New String() {"收入类别", "支出类别", "支付方式"})
        ' Setting index 1 raises SelectedIndexChanged, so the expense list fills first.
        ComboBox1.SelectedIndex = 1
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ListBox1.Items.Clear()
        For Each str As String In mLists(ComboBox1.SelectedIndex).Split("|"c)
            ' Blank pieces are skipped, such as the trailing one that "a|b|".Split gives.
            If str.Trim() <> "" Then ListBox1.Items.Add(str)
        Next
    End Sub

    '列表变动后写回当前类别
    Private Sub setList()
        Dim strList As String = ""
        For Each str As String In ListBox1.Items
            ' Each item is followed by "|", so items "a" and "b" give "a|b|", and an empty list
            ' gives "".
            strList &= str & "|"
        Next
        mLists(ComboBox1.SelectedIndex) = strList
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strName As String = TextBox1.Text.Trim.Replace("|", "")
        ' The "|" was stripped so a name cannot split into two items; blank names and exact
        ' duplicates are ignored.
        If strName = "" Or ListBox1.Items.Contains(strName) Then Return
        ListBox1.Items.Add(strName)
        TextBox1.Text = ""
        setList()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox1.SelectedIndex = -1 Then Return
        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        setList()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        My.Settings.Bak5 = mLists(0)
        My.Settings.Bak6 = mLists(1)
        My.Settings.Bak7 = mLists(2)
        My.Settings.Save()
        booOK = True
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
