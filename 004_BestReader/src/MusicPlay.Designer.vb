<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MusicPlay
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MusicPlay))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PanelLrc = New System.Windows.Forms.Panel()
        Me.l9 = New System.Windows.Forms.Label()
        Me.l8 = New System.Windows.Forms.Label()
        Me.l7 = New System.Windows.Forms.Label()
        Me.l6 = New System.Windows.Forms.Label()
        Me.l5 = New System.Windows.Forms.Label()
        Me.l4 = New System.Windows.Forms.Label()
        Me.l3 = New System.Windows.Forms.Label()
        Me.l2 = New System.Windows.Forms.Label()
        Me.l1 = New System.Windows.Forms.Label()
        Me.MP = New AxWMPLib.AxWindowsMediaPlayer()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MusciDownload1 = New BestReader.MusciDownload()
        Me.Panel5.SuspendLayout()
        Me.PanelLrc.SuspendLayout()
        CType(Me.MP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.PanelLrc)
        Me.Panel5.Controls.Add(Me.MP)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(251, 217)
        Me.Panel5.TabIndex = 9
        '
        'PanelLrc
        '
        Me.PanelLrc.BackColor = System.Drawing.Color.Transparent
        Me.PanelLrc.BackgroundImage = CType(resources.GetObject("PanelLrc.BackgroundImage"), System.Drawing.Image)
        Me.PanelLrc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelLrc.Controls.Add(Me.l9)
        Me.PanelLrc.Controls.Add(Me.l8)
        Me.PanelLrc.Controls.Add(Me.l7)
        Me.PanelLrc.Controls.Add(Me.l6)
        Me.PanelLrc.Controls.Add(Me.l5)
        Me.PanelLrc.Controls.Add(Me.l4)
        Me.PanelLrc.Controls.Add(Me.l3)
        Me.PanelLrc.Controls.Add(Me.l2)
        Me.PanelLrc.Controls.Add(Me.l1)
        Me.PanelLrc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLrc.Location = New System.Drawing.Point(0, 65)
        Me.PanelLrc.Name = "PanelLrc"
        Me.PanelLrc.Size = New System.Drawing.Size(251, 152)
        Me.PanelLrc.TabIndex = 9
        '
        'l9
        '
        Me.l9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.l9.BackColor = System.Drawing.Color.Transparent
        Me.l9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.l9.Location = New System.Drawing.Point(3, 125)
        Me.l9.Name = "l9"
        Me.l9.Size = New System.Drawing.Size(245, 15)
        Me.l9.TabIndex = 8
        Me.l9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l8
        '
        Me.l8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.l8.BackColor = System.Drawing.Color.Transparent
        Me.l8.Cursor = System.Windows.Forms.Cursors.Default
        Me.l8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.l8.Location = New System.Drawing.Point(3, 110)
        Me.l8.Name = "l8"
        Me.l8.Size = New System.Drawing.Size(245, 15)
        Me.l8.TabIndex = 7
        Me.l8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l7
        '
        Me.l7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.l7.BackColor = System.Drawing.Color.Transparent
        Me.l7.Cursor = System.Windows.Forms.Cursors.Default
        Me.l7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.l7.Location = New System.Drawing.Point(3, 95)
        Me.l7.Name = "l7"
        Me.l7.Size = New System.Drawing.Size(245, 15)
        Me.l7.TabIndex = 6
        Me.l7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l6
        '
        Me.l6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.l6.BackColor = System.Drawing.Color.Transparent
        Me.l6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.l6.Location = New System.Drawing.Point(3, 80)
        Me.l6.Name = "l6"
        Me.l6.Size = New System.Drawing.Size(245, 15)
        Me.l6.TabIndex = 5
        Me.l6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l5
        '
        Me.l5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.l5.BackColor = System.Drawing.Color.Transparent
        Me.l5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.l5.Location = New System.Drawing.Point(3, 65)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(245, 15)
        Me.l5.TabIndex = 4
        Me.l5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l4
        '
        Me.l4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.l4.BackColor = System.Drawing.Color.Transparent
        Me.l4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.l4.ForeColor = System.Drawing.Color.DarkOrange
        Me.l4.Location = New System.Drawing.Point(3, 50)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(245, 15)
        Me.l4.TabIndex = 3
        Me.l4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l3
        '
        Me.l3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.l3.BackColor = System.Drawing.Color.Transparent
        Me.l3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.l3.Location = New System.Drawing.Point(3, 35)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(245, 15)
        Me.l3.TabIndex = 2
        Me.l3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l2
        '
        Me.l2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.l2.BackColor = System.Drawing.Color.Transparent
        Me.l2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.l2.Location = New System.Drawing.Point(3, 20)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(245, 15)
        Me.l2.TabIndex = 1
        Me.l2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'l1
        '
        Me.l1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.l1.BackColor = System.Drawing.Color.Transparent
        Me.l1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.l1.Location = New System.Drawing.Point(3, 5)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(245, 15)
        Me.l1.TabIndex = 0
        Me.l1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MP
        '
        Me.MP.Dock = System.Windows.Forms.DockStyle.Top
        Me.MP.Enabled = True
        Me.MP.Location = New System.Drawing.Point(0, 0)
        Me.MP.Name = "MP"
        Me.MP.OcxState = CType(resources.GetObject("MP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MP.Size = New System.Drawing.Size(251, 65)
        Me.MP.TabIndex = 7
        '
        'Timer1
        '
        Me.Timer1.Interval = 333
        '
        'MusciDownload1
        '
        Me.MusciDownload1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MusciDownload1.Location = New System.Drawing.Point(0, 217)
        Me.MusciDownload1.Name = "MusciDownload1"
        Me.MusciDownload1.Size = New System.Drawing.Size(251, 288)
        Me.MusciDownload1.TabIndex = 10
        '
        'MusicPlay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MusciDownload1)
        Me.Controls.Add(Me.Panel5)
        Me.Name = "MusicPlay"
        Me.Size = New System.Drawing.Size(251, 505)
        Me.Panel5.ResumeLayout(False)
        Me.PanelLrc.ResumeLayout(False)
        CType(Me.MP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PanelLrc As System.Windows.Forms.Panel
    Friend WithEvents l9 As System.Windows.Forms.Label
    Friend WithEvents l8 As System.Windows.Forms.Label
    Friend WithEvents l7 As System.Windows.Forms.Label
    Friend WithEvents l6 As System.Windows.Forms.Label
    Friend WithEvents l5 As System.Windows.Forms.Label
    Friend WithEvents l4 As System.Windows.Forms.Label
    Friend WithEvents l3 As System.Windows.Forms.Label
    Friend WithEvents l2 As System.Windows.Forms.Label
    Friend WithEvents l1 As System.Windows.Forms.Label
    Public WithEvents MP As AxWMPLib.AxWindowsMediaPlayer
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MusciDownload1 As BestReader.MusciDownload
End Class
