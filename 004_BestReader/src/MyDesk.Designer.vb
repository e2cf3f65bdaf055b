<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyDesk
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
        Me.XPanderPanel3 = New BSE.Windows.Forms.XPanderPanel()
        Me.vectorControl1 = New Global.VectorControl.VectorControl()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineDesk1 = New BestReader.OnlineDesk()
        Me.XPanderPanel3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XPanderPanel3
        '
        Me.XPanderPanel3.Controls.Add(Me.vectorControl1)
        Me.XPanderPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XPanderPanel3.Location = New System.Drawing.Point(0, 0)
        Me.XPanderPanel3.Name = "XPanderPanel3"
        Me.XPanderPanel3.Size = New System.Drawing.Size(422, 300)
        Me.XPanderPanel3.TabIndex = 0
        Me.XPanderPanel3.Text = "我的书桌"
        '
        'vectorControl1
        '
        Me.vectorControl1.BackColor = System.Drawing.Color.White
        Me.vectorControl1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.vectorControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vectorControl1.Name = "vectorControl1"
        Me.vectorControl1.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.SaveToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 48)
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.NewToolStripMenuItem.Text = "新建书桌"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.SaveToolStripMenuItem.Text = "保存到本机"
        '
        'OnlineDesk1
        '
        Me.OnlineDesk1.Dock = System.Windows.Forms.DockStyle.Right
        Me.OnlineDesk1.Location = New System.Drawing.Point(422, 0)
        Me.OnlineDesk1.Name = "OnlineDesk1"
        Me.OnlineDesk1.Size = New System.Drawing.Size(178, 300)
        Me.OnlineDesk1.TabIndex = 1
        '
        'MyDesk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.XPanderPanel3)
        Me.Controls.Add(Me.OnlineDesk1)
        Me.Name = "MyDesk"
        Me.Size = New System.Drawing.Size(600, 300)
        Me.XPanderPanel3.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XPanderPanel3 As BSE.Windows.Forms.XPanderPanel
    Friend WithEvents vectorControl1 As Global.VectorControl.VectorControl
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineDesk1 As BestReader.OnlineDesk

End Class
