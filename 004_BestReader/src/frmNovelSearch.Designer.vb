<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNovelSearch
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
        Me.components = New System.ComponentModel.Container
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.NoteList1 = New BestReader.NoteList
        Me.Label1 = New System.Windows.Forms.Label
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.DouBan1 = New BestReader.DouBan
        Me.QQsoso1 = New BestReader.QQsoso
        Me.Search_Niubb1 = New BestReader.Search_Niubb(Me.components)
        Me.SinaSearch1 = New BestReader.SinaSearch(Me.components)
        Me.shulouSearch1 = New BestReader.shulouSearch(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.NoteList1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(780, 500)
        Me.SplitContainer1.SplitterDistance = 418
        Me.SplitContainer1.TabIndex = 0
        '
        'NoteList1
        '
        Me.NoteList1.BackColor = System.Drawing.Color.White
        Me.NoteList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NoteList1.Location = New System.Drawing.Point(0, 26)
        Me.NoteList1.Name = "NoteList1"
        Me.NoteList1.Size = New System.Drawing.Size(418, 474)
        Me.NoteList1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(418, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "正在搜索..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DouBan1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.QQsoso1)
        Me.SplitContainer2.Size = New System.Drawing.Size(358, 500)
        Me.SplitContainer2.SplitterDistance = 248
        Me.SplitContainer2.TabIndex = 0
        '
        'DouBan1
        '
        Me.DouBan1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DouBan1.Location = New System.Drawing.Point(0, 0)
        Me.DouBan1.Name = "DouBan1"
        Me.DouBan1.Size = New System.Drawing.Size(358, 248)
        Me.DouBan1.TabIndex = 0
        '
        'QQsoso1
        '
        Me.QQsoso1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QQsoso1.Location = New System.Drawing.Point(0, 0)
        Me.QQsoso1.Name = "QQsoso1"
        Me.QQsoso1.Size = New System.Drawing.Size(358, 248)
        Me.QQsoso1.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'frmNovelSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 500)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DockableAreas = WeifenLuo.WinFormsUI.DockAreas.Document
        Me.Name = "frmNovelSearch"
        Me.TabText = "搜索"
        Me.Text = "搜索"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents NoteList1 As BestReader.NoteList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DouBan1 As BestReader.DouBan
    Friend WithEvents QQsoso1 As BestReader.QQsoso
    Friend WithEvents Search_Niubb1 As BestReader.Search_Niubb
    Friend WithEvents SinaSearch1 As BestReader.SinaSearch
    Friend WithEvents shulouSearch1 As BestReader.shulouSearch
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
