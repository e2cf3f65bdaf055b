<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTianYa
    Inherits WeifenLuo.WinFormsUI.DockContent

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
        Me.TianYaChap1 = New BestReader.TianYaChap
        Me.SuspendLayout()
        '
        'TianYaChap1
        '
        Me.TianYaChap1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TianYaChap1.Location = New System.Drawing.Point(0, 0)
        Me.TianYaChap1.Name = "TianYaChap1"
        Me.TianYaChap1.Size = New System.Drawing.Size(640, 460)
        Me.TianYaChap1.TabIndex = 0
        '
        'frmTianYa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 460)
        Me.Controls.Add(Me.TianYaChap1)
        Me.DockableAreas = WeifenLuo.WinFormsUI.DockAreas.Document
        Me.Name = "frmTianYa"
        Me.TabText = "天涯"
        Me.Text = "天涯"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TianYaChap1 As BestReader.TianYaChap
End Class
