<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReadBook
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReadBook))
        Me.ReadBook1 = New BestReader.ReadBook()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'ReadBook1
        '
        Me.ReadBook1.BackColor = System.Drawing.Color.Black
        Me.ReadBook1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReadBook1.Location = New System.Drawing.Point(0, 0)
        Me.ReadBook1.Name = "ReadBook1"
        Me.ReadBook1.Size = New System.Drawing.Size(685, 379)
        Me.ReadBook1.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 30000
        '
        'frmReadBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(685, 379)
        Me.Controls.Add(Me.ReadBook1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReadBook"
        Me.Text = "全屏阅读"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReadBook1 As BestReader.ReadBook
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
