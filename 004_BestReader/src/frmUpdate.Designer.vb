<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdate))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblProxyAddress = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtProxyAddress = New System.Windows.Forms.TextBox()
        Me.lblStatusMessage = New System.Windows.Forms.Label()
        Me.lblDownload = New System.Windows.Forms.Label()
        Me.progress = New System.Windows.Forms.ProgressBar()
        Me.lblDownloadMessage = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnAbort = New System.Windows.Forms.Button()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.grpProxy = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.myerror = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.grpDownloadInfo = New System.Windows.Forms.GroupBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.lblProxy = New System.Windows.Forms.Label()
        Me.cbUserProxy = New System.Windows.Forms.CheckBox()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.txtSaveTo = New System.Windows.Forms.TextBox()
        Me.lblDownloadPath = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.downloader = New Downloader.Core.Downloader()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpProxy.SuspendLayout()
        CType(Me.myerror, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDownloadInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "文件状态："
        '
        'lblProxyAddress
        '
        Me.lblProxyAddress.Location = New System.Drawing.Point(6, 17)
        Me.lblProxyAddress.Name = "lblProxyAddress"
        Me.lblProxyAddress.Size = New System.Drawing.Size(97, 20)
        Me.lblProxyAddress.TabIndex = 0
        Me.lblProxyAddress.Text = "Proxy Address : "
        Me.lblProxyAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "下载状态："
        '
        'txtProxyAddress
        '
        Me.txtProxyAddress.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtProxyAddress.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtProxyAddress.Location = New System.Drawing.Point(109, 17)
        Me.txtProxyAddress.Name = "txtProxyAddress"
        Me.txtProxyAddress.Size = New System.Drawing.Size(258, 20)
        Me.txtProxyAddress.TabIndex = 1
        '
        'lblStatusMessage
        '
        Me.lblStatusMessage.Location = New System.Drawing.Point(105, 45)
        Me.lblStatusMessage.Name = "lblStatusMessage"
        Me.lblStatusMessage.Size = New System.Drawing.Size(346, 20)
        Me.lblStatusMessage.TabIndex = 38
        Me.lblStatusMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDownload
        '
        Me.lblDownload.Location = New System.Drawing.Point(307, 442)
        Me.lblDownload.Name = "lblDownload"
        Me.lblDownload.Size = New System.Drawing.Size(97, 20)
        Me.lblDownload.TabIndex = 39
        Me.lblDownload.Text = "Downloaded : "
        Me.lblDownload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'progress
        '
        Me.progress.Location = New System.Drawing.Point(34, 79)
        Me.progress.Name = "progress"
        Me.progress.Size = New System.Drawing.Size(417, 15)
        Me.progress.TabIndex = 41
        '
        'lblDownloadMessage
        '
        Me.lblDownloadMessage.Location = New System.Drawing.Point(103, 115)
        Me.lblDownloadMessage.Name = "lblDownloadMessage"
        Me.lblDownloadMessage.Size = New System.Drawing.Size(348, 20)
        Me.lblDownloadMessage.TabIndex = 40
        Me.lblDownloadMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(307, 417)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(97, 20)
        Me.lblStatus.TabIndex = 37
        Me.lblStatus.Text = "Status : "
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(416, 439)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(87, 23)
        Me.btnStart.TabIndex = 42
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnAbort
        '
        Me.btnAbort.Location = New System.Drawing.Point(493, 83)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.Size = New System.Drawing.Size(118, 23)
        Me.btnAbort.TabIndex = 44
        Me.btnAbort.Text = "取消"
        Me.btnAbort.UseVisualStyleBackColor = True
        '
        'btnPause
        '
        Me.btnPause.Location = New System.Drawing.Point(493, 53)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(118, 23)
        Me.btnPause.TabIndex = 43
        Me.btnPause.Text = "开始下载"
        Me.btnPause.UseVisualStyleBackColor = True
        '
        'grpProxy
        '
        Me.grpProxy.Controls.Add(Me.txtProxyAddress)
        Me.grpProxy.Controls.Add(Me.lblProxyAddress)
        Me.grpProxy.Enabled = False
        Me.grpProxy.Location = New System.Drawing.Point(307, 359)
        Me.grpProxy.Name = "grpProxy"
        Me.grpProxy.Size = New System.Drawing.Size(387, 49)
        Me.grpProxy.TabIndex = 36
        Me.grpProxy.TabStop = False
        Me.grpProxy.Text = "Proxy"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(105, 201)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 25)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = "Zip"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'myerror
        '
        Me.myerror.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.myerror.ContainerControl = Me
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(109, 94)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(140, 20)
        Me.txtPassword.TabIndex = 9
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(109, 72)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(140, 20)
        Me.txtUsername.TabIndex = 7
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
        Me.grpDownloadInfo.Location = New System.Drawing.Point(307, 201)
        Me.grpDownloadInfo.Name = "grpDownloadInfo"
        Me.grpDownloadInfo.Size = New System.Drawing.Size(387, 154)
        Me.grpDownloadInfo.TabIndex = 35
        Me.grpDownloadInfo.TabStop = False
        Me.grpDownloadInfo.Text = "Download Info"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(6, 93)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(97, 20)
        Me.label2.TabIndex = 8
        Me.label2.Text = "Password : "
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUsername
        '
        Me.lblUsername.Location = New System.Drawing.Point(6, 70)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(97, 20)
        Me.lblUsername.TabIndex = 6
        Me.lblUsername.Text = "Username : "
        Me.lblUsername.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProxy
        '
        Me.lblProxy.Location = New System.Drawing.Point(6, 116)
        Me.lblProxy.Name = "lblProxy"
        Me.lblProxy.Size = New System.Drawing.Size(97, 20)
        Me.lblProxy.TabIndex = 4
        Me.lblProxy.Text = "Use Proxy : "
        Me.lblProxy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbUserProxy
        '
        Me.cbUserProxy.AutoSize = True
        Me.cbUserProxy.Location = New System.Drawing.Point(109, 120)
        Me.cbUserProxy.Name = "cbUserProxy"
        Me.cbUserProxy.Size = New System.Drawing.Size(15, 14)
        Me.cbUserProxy.TabIndex = 5
        Me.cbUserProxy.UseVisualStyleBackColor = True
        '
        'lblURL
        '
        Me.lblURL.Location = New System.Drawing.Point(6, 24)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(97, 20)
        Me.lblURL.TabIndex = 0
        Me.lblURL.Text = "File URL : "
        Me.lblURL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSaveTo
        '
        Me.txtSaveTo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSaveTo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.FileSystemDirectories
        Me.txtSaveTo.Location = New System.Drawing.Point(109, 48)
        Me.txtSaveTo.Name = "txtSaveTo"
        Me.txtSaveTo.Size = New System.Drawing.Size(258, 20)
        Me.txtSaveTo.TabIndex = 3
        '
        'lblDownloadPath
        '
        Me.lblDownloadPath.Location = New System.Drawing.Point(6, 47)
        Me.lblDownloadPath.Name = "lblDownloadPath"
        Me.lblDownloadPath.Size = New System.Drawing.Size(97, 20)
        Me.lblDownloadPath.TabIndex = 2
        Me.lblDownloadPath.Text = "Save To : "
        Me.lblDownloadPath.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtURL
        '
        Me.txtURL.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtURL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtURL.Location = New System.Drawing.Point(105, 18)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(258, 20)
        Me.txtURL.TabIndex = 1
        '
        'downloader
        '
        Me.downloader.DownloadPath = Nothing
        Me.downloader.FileURL = Nothing
        Me.downloader.LoginPassword = Nothing
        Me.downloader.LoginUsername = Nothing
        Me.downloader.ProxyURL = Nothing
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(204, 201)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 25)
        Me.Button2.TabIndex = 34
        Me.Button2.Text = "UnZip"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "自动更新下载"
        Me.NotifyIcon1.Visible = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(35, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(576, 13)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "下载完成后请把升级包解压后覆盖安装目录下相同的文件，注意覆盖是否具有权限（特别是Windows " & _
            "7系统）"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("幼圆", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(35, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "Label5"
        '
        'frmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(643, 196)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblStatusMessage)
        Me.Controls.Add(Me.lblDownload)
        Me.Controls.Add(Me.progress)
        Me.Controls.Add(Me.lblDownloadMessage)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnAbort)
        Me.Controls.Add(Me.btnPause)
        Me.Controls.Add(Me.grpProxy)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.grpDownloadInfo)
        Me.Controls.Add(Me.Button2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(659, 234)
        Me.MinimumSize = New System.Drawing.Size(659, 234)
        Me.Name = "frmUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmUpdate"
        Me.grpProxy.ResumeLayout(False)
        Me.grpProxy.PerformLayout()
        CType(Me.myerror, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDownloadInfo.ResumeLayout(False)
        Me.grpDownloadInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents lblProxyAddress As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents txtProxyAddress As System.Windows.Forms.TextBox
    Private WithEvents lblStatusMessage As System.Windows.Forms.Label
    Private WithEvents lblDownload As System.Windows.Forms.Label
    Private WithEvents progress As System.Windows.Forms.ProgressBar
    Private WithEvents lblDownloadMessage As System.Windows.Forms.Label
    Private WithEvents lblStatus As System.Windows.Forms.Label
    Private WithEvents btnStart As System.Windows.Forms.Button
    Private WithEvents btnAbort As System.Windows.Forms.Button
    Private WithEvents btnPause As System.Windows.Forms.Button
    Private WithEvents grpProxy As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents myerror As System.Windows.Forms.ErrorProvider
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
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Private WithEvents downloader As Downloader.Core.Downloader
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
