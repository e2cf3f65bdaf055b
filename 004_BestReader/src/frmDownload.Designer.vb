<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownload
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
        Me.Download1 = New BestReader.Download()
        Me.SuspendLayout()
        '
        'Download1
        '
        Me.Download1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Download1.Location = New System.Drawing.Point(0, 0)
        Me.Download1.Name = "Download1"
        Me.Download1.TabIndex = 0
        '
        'frmDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 600)
        Me.Controls.Add(Me.Download1)
        Me.Name = "frmDownload"
        Me.TabText = "下载列表"
        Me.Text = "下载列表"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Download1 As BestReader.Download

End Class
