''' <summary>
''' 注册新账号：先取远程用户表的用户名检查是否已被注册（getRemoteUser → check_UserReg），
''' 再把新用户写入 T_USER（Re_Tuser_add → RegFinish），成功后记住账号并自动登录。
''' 远程库连接来自状态栏加密的 Tag，连不上时 Label5 显示失败，可再试。
''' </summary>
Public Class frmReg
    ''' <summary>
    ''' MD5 hash of the password, set in OK_Click and used by check_UserReg and RegFinish.
    ''' </summary>
    Dim mPassword As String = ""

    '远程用户库的参数
    Private Function getSysParamsRe() As String()
        ' Same order as sysParams in modBas; index 1 is the saved user name, index 2 is filled
        ' below, and the path and URL slots are empty.
        Dim mSysPara() As String = {"S0001", My.Settings.Bak2, "", "", "GB", "HS0002", "0", ""}
        ' uid and database both come from ToolStripStatusLabel2.Tag.
        mSysPara(2) = "server=" + DecryptContent(G_Main.ToolStripStatusLabel.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";Enlist=False;uid=" + DecryptContent(G_Main.ToolStripStatusLabel2.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";pwd=" + DecryptContent(G_Main.ToolStripStatusLabel1.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";database=" + DecryptContent(G_Main.ToolStripStatusLabel2.Tag.ToString, "YOUR_DECRYPTION_KEY")
        Return mSysPara
    End Function

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If TextBox1.Text.Trim = "" Or TextBox2.Text.Trim = "" Then
            MsgBox("请输入用户名和密码！", MsgBoxStyle.Information, "系统提示")
            Return
        End If
        If TextBox2.Text <> TextBox3.Text Then
            MsgBox("两次输入的密码不一致！", MsgBoxStyle.Information, "系统提示")
            Return
        End If
        ' FormsAuthentication gives the MD5 digest as hex; only this hash is sent and later saved
        ' in Bak3.
        mPassword = System.Web.Security.FormsAuthentication.HashPasswordForStoringInConfigFile(TextBox2.Text.Trim, "MD5")
        ' OK stays disabled while the background check and insert run; every failure path turns it
        ' back on.
        OK.Enabled = False
        Label5.Text = "正在检查用户名..."
        Dim mBack As New DatabaseBackDo
        mBack.mType = "getRemoteUser"
        mBack.mForm = Me
        mBack.sysParamsRe = getSysParamsRe()
        ' Every user name is fetched, and uniqueness is checked on this side in check_UserReg.
        mBack.mSql = "SELECT USER_NAME FROM T_USER"
        mBack.startRunBGSearch()
    End Sub

    ''' <summary>
    ''' ds holds every registered user name; Nothing means the server did not answer.
    ''' </summary>
    Public Sub check_UserReg(ByVal ds As DataSet)
        If ds Is Nothing Then
            Label5.Text = "无法连接注册服务器，请稍后再试！"
            OK.Enabled = True
            Return
        End If
        For Each ro As DataRow In ds.Tables(0).Rows
            ' The trimmed names are compared ignoring case, so "Tom" matches an existing "tom ".
            If String.Compare(ro("USER_NAME").ToString.Trim, TextBox1.Text.Trim, True) = 0 Then
                Label5.Text = "该用户名已被注册，请换一个！"
                OK.Enabled = True
                Return
            End If
        Next
        Label5.Text = "正在注册..."
        ' Four rows and one column; each entry is "column〓value" for the new T_USER row.
        Dim mValue(3, 0) As String
        mValue(0, 0) = "USER_NAME〓" & TextBox1.Text.Trim
        mValue(1, 0) = "USER_PASSWORD〓" & mPassword
        mValue(2, 0) = "USER_CREDIT2〓0"
        mValue(3, 0) = "USER_REMARK〓" & TextBox4.Text.Trim
        Dim mBack As New DatabaseBackDo
        mBack.mType = "Re_Tuser_add"
        mBack.mForm = Me
        mBack.sysParamsRe = getSysParamsRe()
        mBack.mTable = "T_USER"
        mBack.mKey = "USER_ID"
        mBack.mValue = mValue
        mBack.startRunBGSearch()
    End Sub

    ''' <summary>
    ''' result is the inserted row's DataSet, or Nothing when the insert failed.
    ''' </summary>
    Public Sub RegFinish(ByVal result As Object)
        If result Is Nothing Then
            Label5.Text = "注册失败，无法连接注册服务器！"
            OK.Enabled = True
            Return
        End If
        ' Only after a successful insert do the name and hash become the saved login, which
        ' autoLogin then uses.
        My.Settings.Bak2 = TextBox1.Text.Trim
        My.Settings.Bak3 = mPassword
        My.Settings.Save()
        MsgBox("注册成功！", MsgBoxStyle.Information, "系统提示")
        G_Main.ToolStripStatusLabel1.Text = "正在登录..."
        G_Main.autoLogin()
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
