<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.downloader = New Downloader.Core.Downloader()
        Me.grpDownloadInfo = New System.Windows.Forms.GroupBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.lblProxy = New System.Windows.Forms.Label()
        Me.cbUserProxy = New System.Windows.Forms.CheckBox()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.txtSaveTo = New System.Windows.Forms.TextBox()
        Me.lblDownloadPath = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.myerror = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblStatusMessage = New System.Windows.Forms.Label()
        Me.lblDownload = New System.Windows.Forms.Label()
        Me.progress = New System.Windows.Forms.ProgressBar()
        Me.txtProxyAddress = New System.Windows.Forms.TextBox()
        Me.lblProxyAddress = New System.Windows.Forms.Label()
        Me.lblDownloadMessage = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnAbort = New System.Windows.Forms.Button()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.grpProxy = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.grpDownloadInfo.SuspendLayout()
        CType(Me.myerror, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpProxy.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(115, 185)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Zip"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(214, 185)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "UnZip"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'downloader
        '
        Me.downloader.DownloadPath = Nothing
        Me.downloader.FileURL = Nothing
        Me.downloader.LoginPassword = Nothing
        Me.downloader.LoginUsername = Nothing
        Me.downloader.ProxyURL = Nothing
        '
        'grpDownloadInfo
        '
        Me.grpDownloadInfo.Controls.Add(Me.txtPassword)
        Me.grpDownloadInfo.Controls.Add(Me.txtUsername)
        Me.grpDownloadInfo.Controls.Add(Me.label2)
        Me.grpDownloadInfo.Controls.Add(Me.lblUsername)
        Me.grpDownloadInfo.Controls.Add(Me.lblProxy)
        Me.grpDownloadInfo.Controls.Add(Me.cbUserProxy)
        Me.grpDownloadInfo.Controls.Add(Me.lblURL)
        Me.grpDownloadInfo.Controls.Add(Me.txtSaveTo)
        Me.grpDownloadInfo.Controls.Add(Me.lblDownloadPath)
        Me.grpDownloadInfo.Controls.Add(Me.txtURL)
        Me.grpDownloadInfo.Location = New System.Drawing.Point(317, 185)
        Me.grpDownloadInfo.Name = "grpDownloadInfo"
        Me.grpDownloadInfo.Size = New System.Drawing.Size(387, 142)
        Me.grpDownloadInfo.TabIndex = 20
        Me.grpDownloadInfo.TabStop = False
        Me.grpDownloadInfo.Text = "Download Info"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(109, 87)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(140, 21)
        Me.txtPassword.TabIndex = 9
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(109, 66)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(140, 21)
        Me.txtUsername.TabIndex = 7
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(6, 86)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(97, 18)
        Me.label2.TabIndex = 8
        Me.label2.Text = "Password : "
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUsername
        '
        Me.lblUsername.Location = New System.Drawing.Point(6, 65)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(97, 18)
        Me.lblUsername.TabIndex = 6
        Me.lblUsername.Text = "Username : "
        Me.lblUsername.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProxy
        '
        Me.lblProxy.Location = New System.Drawing.Point(6, 107)
        Me.lblProxy.Name = "lblProxy"
        Me.lblProxy.Size = New System.Drawing.Size(97, 18)
        Me.lblProxy.TabIndex = 4
        Me.lblProxy.Text = "Use Proxy : "
        Me.lblProxy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbUserProxy
        '
        Me.cbUserProxy.AutoSize = True
        Me.cbUserProxy.Location = New System.Drawing.Point(109, 111)
        Me.cbUserProxy.Name = "cbUserProxy"
        Me.cbUserProxy.Size = New System.Drawing.Size(15, 14)
        Me.cbUserProxy.TabIndex = 5
        Me.cbUserProxy.UseVisualStyleBackColor = True
        '
        'lblURL
        '
        Me.lblURL.Location = New System.Drawing.Point(6, 22)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(97, 18)
        Me.lblURL.TabIndex = 0
        Me.lblURL.Text = "File URL : "
        Me.lblURL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSaveTo
        '
        Me.txtSaveTo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSaveTo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystemDirectories
        Me.txtSaveTo.Location = New System.Drawing.Point(109, 44)
        Me.txtSaveTo.Name = "txtSaveTo"
        Me.txtSaveTo.Size = New System.Drawing.Size(258, 21)
        Me.txtSaveTo.TabIndex = 3
        '
        'lblDownloadPath
        '
        Me.lblDownloadPath.Location = New System.Drawing.Point(6, 43)
        Me.lblDownloadPath.Name = "lblDownloadPath"
        Me.lblDownloadPath.Size = New System.Drawing.Size(97, 18)
        Me.lblDownloadPath.TabIndex = 2
        Me.lblDownloadPath.Text = "Save To : "
        Me.lblDownloadPath.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtURL
        '
        Me.txtURL.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtURL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtURL.Location = New System.Drawing.Point(105, 17)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(258, 21)
        Me.txtURL.TabIndex = 1
        '
        'myerror
        '
        Me.myerror.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.myerror.ContainerControl = Me
        '
        'lblStatusMessage
        '
        Me.lblStatusMessage.Location = New System.Drawing.Point(109, 17)
        Me.lblStatusMessage.Name = "lblStatusMessage"
        Me.lblStatusMessage.Size = New System.Drawing.Size(346, 18)
        Me.lblStatusMessage.TabIndex = 23
        Me.lblStatusMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDownload
        '
        Me.lblDownload.Location = New System.Drawing.Point(317, 407)
        Me.lblDownload.Name = "lblDownload"
        Me.lblDownload.Size = New System.Drawing.Size(97, 18)
        Me.lblDownload.TabIndex = 24
        Me.lblDownload.Text = "Downloaded : "
        Me.lblDownload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'progress
        '
        Me.progress.Location = New System.Drawing.Point(38, 48)
        Me.progress.Name = "progress"
        Me.progress.Size = New System.Drawing.Size(417, 14)
        Me.progress.TabIndex = 26
        '
        'txtProxyAddress
        '
        Me.txtProxyAddress.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtProxyAddress.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtProxyAddress.Location = New System.Drawing.Point(109, 16)
        Me.txtProxyAddress.Name = "txtProxyAddress"
        Me.txtProxyAddress.Size = New System.Drawing.Size(258, 21)
        Me.txtProxyAddress.TabIndex = 1
        '
        'lblProxyAddress
        '
        Me.lblProxyAddress.Location = New System.Drawing.Point(6, 16)
        Me.lblProxyAddress.Name = "lblProxyAddress"
        Me.lblProxyAddress.Size = New System.Drawing.Size(97, 18)
        Me.lblProxyAddress.TabIndex = 0
        Me.lblProxyAddress.Text = "Proxy Address : "
        Me.lblProxyAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDownloadMessage
        '
        Me.lblDownloadMessage.Location = New System.Drawing.Point(107, 81)
        Me.lblDownloadMessage.Name = "lblDownloadMessage"
        Me.lblDownloadMessage.Size = New System.Drawing.Size(348, 18)
        Me.lblDownloadMessage.TabIndex = 25
        Me.lblDownloadMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(317, 384)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(97, 18)
        Me.lblStatus.TabIndex = 22
        Me.lblStatus.Text = "Status : "
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(426, 404)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(87, 21)
        Me.btnStart.TabIndex = 27
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnAbort
        '
        Me.btnAbort.Location = New System.Drawing.Point(497, 52)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.Size = New System.Drawing.Size(118, 21)
        Me.btnAbort.TabIndex = 29
        Me.btnAbort.Text = "取消"
        Me.btnAbort.UseVisualStyleBackColor = True
        '
        'btnPause
        '
        Me.btnPause.Location = New System.Drawing.Point(497, 24)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(118, 21)
        Me.btnPause.TabIndex = 28
        Me.btnPause.Text = "暂停"
        Me.btnPause.UseVisualStyleBackColor = True
        '
        'grpProxy
        '
        Me.grpProxy.Controls.Add(Me.txtProxyAddress)
        Me.grpProxy.Controls.Add(Me.lblProxyAddress)
        Me.grpProxy.Enabled = False
        Me.grpProxy.Location = New System.Drawing.Point(317, 330)
        Me.grpProxy.Name = "grpProxy"
        Me.grpProxy.Size = New System.Drawing.Size(387, 45)
        Me.grpProxy.TabIndex = 21
        Me.grpProxy.TabStop = False
        Me.grpProxy.Text = "Proxy"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(36, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "下载状态："
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(497, 83)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(118, 21)
        Me.Button3.TabIndex = 31
        Me.Button3.Text = "最小化到任务栏"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(36, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "文件状态："
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "自动更新下载"
        Me.NotifyIcon1.Visible = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 126)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpDownloadInfo)
        Me.Controls.Add(Me.lblStatusMessage)
        Me.Controls.Add(Me.lblDownload)
        Me.Controls.Add(Me.progress)
        Me.Controls.Add(Me.lblDownloadMessage)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnAbort)
        Me.Controls.Add(Me.btnPause)
        Me.Controls.Add(Me.grpProxy)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "InCRM自动更新下载"
        Me.grpDownloadInfo.ResumeLayout(False)
        Me.grpDownloadInfo.PerformLayout()
        CType(Me.myerror, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpProxy.ResumeLayout(False)
        Me.grpProxy.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button

    Private WithEvents downloader As Downloader.Core.Downloader
    Private WithEvents grpDownloadInfo As System.Windows.Forms.GroupBox
    Private WithEvents txtPassword As System.Windows.Forms.TextBox
    Private WithEvents txtUsername As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents lblUsername As System.Windows.Forms.Label
    Private WithEvents lblProxy As System.Windows.Forms.Label
    Private WithEvents cbUserProxy As System.Windows.Forms.CheckBox
    Private WithEvents lblURL As System.Windows.Forms.Label
    Private WithEvents txtSaveTo As System.Windows.Forms.TextBox
    Private WithEvents lblDownloadPath As System.Windows.Forms.Label
    Private WithEvents txtURL As System.Windows.Forms.TextBox
    Private WithEvents myerror As System.Windows.Forms.ErrorProvider
    Private WithEvents lblStatusMessage As System.Windows.Forms.Label
    Private WithEvents lblDownload As System.Windows.Forms.Label
    Private WithEvents progress As System.Windows.Forms.ProgressBar
    Private WithEvents lblDownloadMessage As System.Windows.Forms.Label
    Private WithEvents lblStatus As System.Windows.Forms.Label
    Private WithEvents btnStart As System.Windows.Forms.Button
    Private WithEvents btnAbort As System.Windows.Forms.Button
    Private WithEvents btnPause As System.Windows.Forms.Button
    Private WithEvents grpProxy As System.Windows.Forms.GroupBox
    Private WithEvents txtProxyAddress As System.Windows.Forms.TextBox
    Private WithEvents lblProxyAddress As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon

End Class
