Imports System.Web.Security

Public Class frmLogin
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        My.Settings.Bak2 = TextBox1.Text.Trim
        ' The user name goes to Bak2, and only an MD5 hash of the trimmed password goes to Bak3,
        ' before both are saved for autoLogin.
        My.Settings.Bak3 = FormsAuthentication.HashPasswordForStoringInConfigFile(TextBox3.Text.Trim, "MD5")
        My.Settings.Save()
        G_Main.ToolStripStatusLabel1.Text = "正在登录..."
        G_Main.autoLogin()
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The login form closes first, and then frmReg opens as a modal dialog.
        Me.Close()
        Dim fredit As New frmReg
        fredit.ShowDialog()
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Prefills the user name that an earlier OK click saved.
        TextBox1.Text = My.Settings.Bak2
    End Sub
End Class
