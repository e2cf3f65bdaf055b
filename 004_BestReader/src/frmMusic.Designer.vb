<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMusic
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
        Me.MusicPlay1 = New BestReader.MusicPlay()
        Me.SuspendLayout()
        '
        'MusicPlay1
        '
        Me.MusicPlay1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MusicPlay1.Location = New System.Drawing.Point(0, 0)
        Me.MusicPlay1.Name = "MusicPlay1"
        Me.MusicPlay1.TabIndex = 0
        '
        'frmMusic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 600)
        Me.Controls.Add(Me.MusicPlay1)
        Me.Name = "frmMusic"
        Me.TabText = "我的音乐"
        Me.Text = "我的音乐"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MusicPlay1 As BestReader.MusicPlay

End Class
