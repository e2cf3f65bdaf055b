''' <summary>
''' 我的书桌：vectorControl1 上画的书桌（SVG）保存在本机 My.Settings.MyDesk；
''' 右边 OnlineDesk1 是在线书桌列表，点一项就把那张书桌装进 vectorControl1。放在起始页 mfrmStartNew 上。
''' </summary>
Public Class MyDesk
    Public mfrmStartNew As frmStartNew = Nothing

    Private Sub MyDesk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            vectorControl1.LoadSVG(My.Settings.MyDesk)
            ' Tag 记着装入时的内容，OnlineDesk 用它判断书桌是否改过
            vectorControl1.Tag = vectorControl1.XmlCode
            ' The online list needs this back-reference to load a chosen desk here.
            OnlineDesk1.nMyDesk = Me
            ' 登录后列出自己的书桌，否则列出公开的书桌
            If My.Settings.Bak2 <> "" Then OnlineDesk1.Type = "1"
            OnlineDesk1.getOnlineDeskDS()
        Catch ex As Exception
            ShowStandardError(ex, "MyDesk_Load")
        End Try
    End Sub

    ''' <summary>
    ''' 把当前书桌存为一张新的在线书桌，完成后 DatabaseBackDo 刷新 OnlineDesk1 的列表。
    ''' </summary>
    Public Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Try
            Dim strName As String = InputBox("请输入书桌的名称：", "新建书桌").Trim
            ' InputBox returns an empty string on Cancel, so a cancelled or blank name stops here.
            If strName = "" Then Exit Sub
            Dim strType As String = "0"
            ' Yes stores OD_TYPE "1"; any other answer keeps "0".
            If MsgBox("是否公开这张书桌？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "新建书桌") = MsgBoxResult.Yes Then strType = "1"

            ' This parameter array is handed to DatabaseBackDo. Only element 2, the connection
            ' string, is replaced below.
            Dim mSysPara() As String = {"S0001", "admin", "server=LocalHost;Enlist=False;uid=sa;pwd=;database=vipbook", "\\192.168.1.160\", "GB", "HS0002", "0", "http://ws.service.example/"}
            ' The remote server, user, password and database come from decrypting the Tags of the
            ' main form's status-bar labels.
            mSysPara(2) = "server=" + DecryptContent(G_Main.ToolStripStatusLabel.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";Enlist=False;uid=" + DecryptContent(G_Main.ToolStripStatusLabel2.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";pwd=" + DecryptContent(G_Main.ToolStripStatusLabel1.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";database=" + DecryptContent(G_Main.ToolStripStatusLabel2.Tag.ToString, "YOUR_DECRYPTION_KEY")
            ' There are six rows, one per column, each written as column name, 〓, value.
            ' OD_USER_ID is the signed-in name kept in Bak2.
            Dim mValue(5, 0) As String
            mValue(0, 0) = "OD_USER_ID〓" + My.Settings.Bak2
            mValue(1, 0) = "OD_NAME〓" + strName
            mValue(2, 0) = "OD_CONTENT〓" + vectorControl1.XmlCode
            mValue(3, 0) = "OD_TYPE〓" + strType
            mValue(4, 0) = "OD_COUNT〓0"
            mValue(5, 0) = "OD_UPDATE_DATE〓" + Now.ToString
            ' The insert runs in the background. mObject = Me lets DatabaseBackDo reach this desk
            ' when it finishes, and mKey names OD_ID as the key column.
            Dim mDBBackDo As New DatabaseBackDo
            mDBBackDo.mType = "T_OnLine_Desk"
            mDBBackDo.sysParamsRe = mSysPara
            mDBBackDo.mTable = "T_OnLine_Desk"
            mDBBackDo.mKey = "OD_ID"
            mDBBackDo.mValue = mValue
            mDBBackDo.mObject = Me
            mDBBackDo.startRunBGSearch()
        Catch ex As Exception
            ShowStandardError(ex, "NewToolStripMenuItem_Click")
        End Try
    End Sub

    ' 把当前书桌存到本机，下次打开时装入
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        My.Settings.MyDesk = vectorControl1.XmlCode
        ' Save writes the settings out now rather than leaving them only in memory.
        My.Settings.Save()
    End Sub
End Class
