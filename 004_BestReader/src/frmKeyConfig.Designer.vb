<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeyConfig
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
        Me.hotVkey_lst = New System.Windows.Forms.ComboBox()
        Me.Alt_chk = New System.Windows.Forms.CheckBox()
        Me.Shift_chk = New System.Windows.Forms.CheckBox()
        Me.Ctrl_chk = New System.Windows.Forms.CheckBox()
        Me.Cancel_btn = New System.Windows.Forms.Button()
        Me.Save_btn = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'hotVkey_lst
        '
        Me.hotVkey_lst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.hotVkey_lst.FormattingEnabled = True
        Me.hotVkey_lst.Items.AddRange(New Object() {"T", "G", "O"})
        Me.hotVkey_lst.Location = New System.Drawing.Point(223, 24)
        Me.hotVkey_lst.Name = "hotVkey_lst"
        Me.hotVkey_lst.Size = New System.Drawing.Size(115, 21)
        Me.hotVkey_lst.TabIndex = 4
        '
        'Alt_chk
        '
        Me.Alt_chk.AutoSize = True
        Me.Alt_chk.Location = New System.Drawing.Point(25, 26)
        Me.Alt_chk.Name = "Alt_chk"
        Me.Alt_chk.Size = New System.Drawing.Size(38, 17)
        Me.Alt_chk.TabIndex = 5
        Me.Alt_chk.Text = "Alt"
        Me.Alt_chk.UseVisualStyleBackColor = True
        '
        'Shift_chk
        '
        Me.Shift_chk.AutoSize = True
        Me.Shift_chk.Location = New System.Drawing.Point(148, 26)
        Me.Shift_chk.Name = "Shift_chk"
        Me.Shift_chk.Size = New System.Drawing.Size(47, 17)
        Me.Shift_chk.TabIndex = 7
        Me.Shift_chk.Text = "Shift"
        Me.Shift_chk.UseVisualStyleBackColor = True
        '
        'Ctrl_chk
        '
        Me.Ctrl_chk.AutoSize = True
        Me.Ctrl_chk.Location = New System.Drawing.Point(86, 26)
        Me.Ctrl_chk.Name = "Ctrl_chk"
        Me.Ctrl_chk.Size = New System.Drawing.Size(41, 17)
        Me.Ctrl_chk.TabIndex = 6
        Me.Ctrl_chk.Text = "Ctrl"
        Me.Ctrl_chk.UseVisualStyleBackColor = True
        '
        'Cancel_btn
        '
        Me.Cancel_btn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_btn.Location = New System.Drawing.Point(276, 71)
        Me.Cancel_btn.Name = "Cancel_btn"
        Me.Cancel_btn.Size = New System.Drawing.Size(79, 22)
        Me.Cancel_btn.TabIndex = 9
        Me.Cancel_btn.Text = "取消"
        Me.Cancel_btn.UseVisualStyleBackColor = True
        '
        'Save_btn
        '
        Me.Save_btn.Location = New System.Drawing.Point(191, 71)
        Me.Save_btn.Name = "Save_btn"
        Me.Save_btn.Size = New System.Drawing.Size(79, 22)
        Me.Save_btn.TabIndex = 8
        Me.Save_btn.Text = "保存"
        Me.Save_btn.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(15, 71)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(170, 17)
        Me.CheckBox1.TabIndex = 10
        Me.CheckBox1.Text = "最小化后是否需要显示图标"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'frmKeyConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 118)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Cancel_btn)
        Me.Controls.Add(Me.Save_btn)
        Me.Controls.Add(Me.hotVkey_lst)
        Me.Controls.Add(Me.Alt_chk)
        Me.Controls.Add(Me.Shift_chk)
        Me.Controls.Add(Me.Ctrl_chk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeyConfig"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "老板键设置"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents hotVkey_lst As System.Windows.Forms.ComboBox
    Friend WithEvents Alt_chk As System.Windows.Forms.CheckBox
    Friend WithEvents Shift_chk As System.Windows.Forms.CheckBox
    Friend WithEvents Ctrl_chk As System.Windows.Forms.CheckBox
    Friend WithEvents Cancel_btn As System.Windows.Forms.Button
    Friend WithEvents Save_btn As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
