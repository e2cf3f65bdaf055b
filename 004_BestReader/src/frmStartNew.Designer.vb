<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartNew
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
        Me.BookSearch1 = New BestReader.BookSearch()
        Me.DVList = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.XPanderPanel1 = New BSE.Windows.Forms.XPanderPanel()
        Me.QiDianNew1 = New BestReader.QiDianNew()
        Me.XPanderPanel2 = New BSE.Windows.Forms.XPanderPanel()
        Me.Sina1 = New BestReader.Sina()
        Me.XPanderPanel4 = New BSE.Windows.Forms.XPanderPanel()
        Me.Sohu1 = New BestReader.Sohu()
        Me.XPanderPanel5 = New BSE.Windows.Forms.XPanderPanel()
        Me.BaiduBook1 = New BestReader.BaiduBook()
        Me.XPanderPanel3 = New BSE.Windows.Forms.XPanderPanel()
        Me.MyDesk1 = New BestReader.MyDesk()
        Me.XPanderPanel6 = New BSE.Windows.Forms.XPanderPanel()
        Me.DaQiImage1 = New BestReader.DaQiImage()
        Me.XPanderPanel7 = New BSE.Windows.Forms.XPanderPanel()
        Me.TianyaList1 = New BestReader.TianyaList()
        CType(Me.DVList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.XPanderPanel1.SuspendLayout()
        Me.XPanderPanel2.SuspendLayout()
        Me.XPanderPanel4.SuspendLayout()
        Me.XPanderPanel5.SuspendLayout()
        Me.XPanderPanel3.SuspendLayout()
        Me.XPanderPanel6.SuspendLayout()
        Me.XPanderPanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'BookSearch1
        '
        Me.BookSearch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BookSearch1.Location = New System.Drawing.Point(0, 0)
        Me.BookSearch1.Name = "BookSearch1"
        Me.BookSearch1.Size = New System.Drawing.Size(1000, 136)
        Me.BookSearch1.TabIndex = 0
        '
        'DVList
        '
        Me.DVList.AllowUserToAddRows = False
        Me.DVList.AllowUserToDeleteRows = False
        Me.DVList.BackgroundColor = System.Drawing.Color.White
        Me.DVList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DVList.Dock = System.Windows.Forms.DockStyle.Right
        Me.DVList.Name = "DVList"
        Me.DVList.ReadOnly = True
        Me.DVList.RowHeadersVisible = False
        Me.DVList.Size = New System.Drawing.Size(250, 500)
        Me.DVList.TabIndex = 1
        Me.DVList.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "人数"
        Me.Column1.Name = "Column1"
        Me.Column1.ValueType = GetType(Integer)
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "最爱小说"
        Me.Column2.Name = "Column2"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.XPanderPanel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.XPanderPanel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.XPanderPanel4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.XPanderPanel5, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.XPanderPanel3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.XPanderPanel6, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.XPanderPanel7, 3, 1)
        Me.TableLayoutPanel1.SetColumnSpan(Me.XPanderPanel3, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'XPanderPanel1
        '
        Me.XPanderPanel1.Controls.Add(Me.QiDianNew1)
        Me.XPanderPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XPanderPanel1.Name = "XPanderPanel1"
        Me.XPanderPanel1.TabIndex = 0
        Me.XPanderPanel1.Text = "起点排行榜"
        '
        'QiDianNew1
        '
        Me.QiDianNew1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QiDianNew1.Name = "QiDianNew1"
        Me.QiDianNew1.TabIndex = 0
        '
        'XPanderPanel2
        '
        Me.XPanderPanel2.Controls.Add(Me.Sina1)
        Me.XPanderPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XPanderPanel2.Name = "XPanderPanel2"
        Me.XPanderPanel2.TabIndex = 1
        Me.XPanderPanel2.Text = "新浪VIP书库"
        '
        'Sina1
        '
        Me.Sina1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sina1.Name = "Sina1"
        Me.Sina1.TabIndex = 0
        '
        'XPanderPanel4
        '
        Me.XPanderPanel4.Controls.Add(Me.Sohu1)
        Me.XPanderPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XPanderPanel4.Name = "XPanderPanel4"
        Me.XPanderPanel4.TabIndex = 2
        Me.XPanderPanel4.Text = "搜狐连载排行"
        '
        'Sohu1
        '
        Me.Sohu1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sohu1.Name = "Sohu1"
        Me.Sohu1.TabIndex = 0
        '
        'XPanderPanel5
        '
        Me.XPanderPanel5.Controls.Add(Me.BaiduBook1)
        Me.XPanderPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XPanderPanel5.Name = "XPanderPanel5"
        Me.XPanderPanel5.TabIndex = 3
        Me.XPanderPanel5.Text = "百度贴吧小说榜"
        '
        'BaiduBook1
        '
        Me.BaiduBook1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BaiduBook1.Name = "BaiduBook1"
        Me.BaiduBook1.TabIndex = 0
        '
        'XPanderPanel3
        '
        Me.XPanderPanel3.Controls.Add(Me.MyDesk1)
        Me.XPanderPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XPanderPanel3.Name = "XPanderPanel3"
        Me.XPanderPanel3.TabIndex = 4
        Me.XPanderPanel3.Text = "我的书桌"
        '
        'MyDesk1
        '
        Me.MyDesk1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDesk1.Name = "MyDesk1"
        Me.MyDesk1.TabIndex = 0
        '
        'XPanderPanel6
        '
        Me.XPanderPanel6.Controls.Add(Me.DaQiImage1)
        Me.XPanderPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XPanderPanel6.Name = "XPanderPanel6"
        Me.XPanderPanel6.TabIndex = 5
        Me.XPanderPanel6.Text = "图说世界"
        '
        'DaQiImage1
        '
        Me.DaQiImage1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DaQiImage1.Name = "DaQiImage1"
        Me.DaQiImage1.TabIndex = 0
        '
        'XPanderPanel7
        '
        Me.XPanderPanel7.Controls.Add(Me.TianyaList1)
        Me.XPanderPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XPanderPanel7.Name = "XPanderPanel7"
        Me.XPanderPanel7.TabIndex = 6
        Me.XPanderPanel7.Text = "天涯排行"
        '
        'TianyaList1
        '
        Me.TianyaList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TianyaList1.Name = "TianyaList1"
        Me.TianyaList1.TabIndex = 0
        '
        'frmStartNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.DVList)
        Me.Controls.Add(Me.BookSearch1)
        Me.Name = "frmStartNew"
        Me.TabText = "起始页"
        Me.Text = "起始页"
        CType(Me.DVList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XPanderPanel1.ResumeLayout(False)
        Me.XPanderPanel2.ResumeLayout(False)
        Me.XPanderPanel4.ResumeLayout(False)
        Me.XPanderPanel5.ResumeLayout(False)
        Me.XPanderPanel3.ResumeLayout(False)
        Me.XPanderPanel6.ResumeLayout(False)
        Me.XPanderPanel7.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BookSearch1 As BestReader.BookSearch
    Friend WithEvents DVList As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents XPanderPanel1 As BSE.Windows.Forms.XPanderPanel
    Friend WithEvents QiDianNew1 As BestReader.QiDianNew
    Friend WithEvents XPanderPanel2 As BSE.Windows.Forms.XPanderPanel
    Friend WithEvents Sina1 As BestReader.Sina
    Friend WithEvents XPanderPanel4 As BSE.Windows.Forms.XPanderPanel
    Friend WithEvents Sohu1 As BestReader.Sohu
    Friend WithEvents XPanderPanel5 As BSE.Windows.Forms.XPanderPanel
    Friend WithEvents BaiduBook1 As BestReader.BaiduBook
    Friend WithEvents XPanderPanel3 As BSE.Windows.Forms.XPanderPanel
    Friend WithEvents MyDesk1 As BestReader.MyDesk
    Friend WithEvents XPanderPanel6 As BSE.Windows.Forms.XPanderPanel
    Friend WithEvents DaQiImage1 As BestReader.DaQiImage
    Friend WithEvents XPanderPanel7 As BSE.Windows.Forms.XPanderPanel
    Friend WithEvents TianyaList1 As BestReader.TianyaList

End Class
