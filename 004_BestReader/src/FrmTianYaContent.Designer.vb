Imports System.ComponentModel
Imports MT.WindowsUI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTianYaContent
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTianYaContent))
        Me.link = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DVList = New System.Windows.Forms.DataGridView
        Me.Column5 = New System.Windows.Forms.DataGridViewImageColumn
        Me.标题 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.字数 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.评分 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.更新时间 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bold = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.sort = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.download = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.content = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.flag = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseallotherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.texteditorDetail = New System.Windows.Forms.RichTextBox
        Me.ImageListFlag = New System.Windows.Forms.ImageList(Me.components)
        Me.fd = New System.Windows.Forms.FontDialog
        Me.MtSplitter2 = New MT.WindowsUI.MTSplitter
        Me.MtSplitter1 = New MT.WindowsUI.MTSplitter
        Me.BackcolorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ZoombigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomsmallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.TxtBookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ProgressBar1 = New BSE.Windows.Forms.ToolStripProgressBar
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn
        CType(Me.DVList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'link
        '
        Me.link.HeaderText = "Column8"
        Me.link.Name = "link"
        Me.link.ReadOnly = True
        Me.link.Visible = False
        '
        'DVList
        '
        Me.DVList.AllowUserToAddRows = False
        Me.DVList.AllowUserToResizeColumns = False
        Me.DVList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.DVList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DVList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DVList.BackgroundColor = System.Drawing.Color.White
        Me.DVList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DVList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DVList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("微软雅黑", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(146, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DVList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DVList.ColumnHeadersHeight = 21
        Me.DVList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DVList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.标题, Me.字数, Me.评分, Me.更新时间, Me.bold, Me.sort, Me.link, Me.download, Me.content, Me.flag, Me.id})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(146, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DVList.DefaultCellStyle = DataGridViewCellStyle3
        Me.DVList.Dock = System.Windows.Forms.DockStyle.Left
        Me.DVList.EnableHeadersVisualStyles = False
        Me.DVList.GridColor = System.Drawing.Color.Gainsboro
        Me.DVList.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.DVList.Location = New System.Drawing.Point(0, 25)
        Me.DVList.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.DVList.MultiSelect = False
        Me.DVList.Name = "DVList"
        Me.DVList.ReadOnly = True
        Me.DVList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DVList.RowHeadersVisible = False
        Me.DVList.RowHeadersWidth = 60
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DVList.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DVList.RowTemplate.Height = 23
        Me.DVList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DVList.Size = New System.Drawing.Size(269, 460)
        Me.DVList.StandardTab = True
        Me.DVList.TabIndex = 44
        '
        'Column5
        '
        Me.Column5.FillWeight = 71.77653!
        Me.Column5.HeaderText = "○ "
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        '标题
        '
        Me.标题.FillWeight = 182.5382!
        Me.标题.HeaderText = "章节"
        Me.标题.Name = "标题"
        Me.标题.ReadOnly = True
        Me.标题.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.标题.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        '字数
        '
        Me.字数.FillWeight = 45.68529!
        Me.字数.HeaderText = "Column2"
        Me.字数.Name = "字数"
        Me.字数.ReadOnly = True
        Me.字数.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.字数.Visible = False
        '
        '评分
        '
        Me.评分.HeaderText = "Column3"
        Me.评分.Name = "评分"
        Me.评分.ReadOnly = True
        Me.评分.Visible = False
        '
        '更新时间
        '
        Me.更新时间.HeaderText = "Column4"
        Me.更新时间.Name = "更新时间"
        Me.更新时间.ReadOnly = True
        Me.更新时间.Visible = False
        '
        'bold
        '
        Me.bold.HeaderText = "Column6"
        Me.bold.Name = "bold"
        Me.bold.ReadOnly = True
        Me.bold.Visible = False
        '
        'sort
        '
        Me.sort.HeaderText = "Column7"
        Me.sort.Name = "sort"
        Me.sort.ReadOnly = True
        Me.sort.Visible = False
        '
        'download
        '
        Me.download.HeaderText = "Column9"
        Me.download.Name = "download"
        Me.download.ReadOnly = True
        Me.download.Visible = False
        '
        'content
        '
        Me.content.HeaderText = "Column10"
        Me.content.Name = "content"
        Me.content.ReadOnly = True
        Me.content.Visible = False
        '
        'flag
        '
        Me.flag.HeaderText = "Column11"
        Me.flag.Name = "flag"
        Me.flag.ReadOnly = True
        Me.flag.Visible = False
        '
        'id
        '
        Me.id.HeaderText = "Column12"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem, Me.CloseallToolStripMenuItem, Me.CloseallotherToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(149, 70)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Image = CType(resources.GetObject("CloseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.CloseToolStripMenuItem.Text = "关闭"
        '
        'CloseallToolStripMenuItem
        '
        Me.CloseallToolStripMenuItem.Name = "CloseallToolStripMenuItem"
        Me.CloseallToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.CloseallToolStripMenuItem.Text = "关闭所有"
        '
        'CloseallotherToolStripMenuItem
        '
        Me.CloseallotherToolStripMenuItem.Name = "CloseallotherToolStripMenuItem"
        Me.CloseallotherToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.CloseallotherToolStripMenuItem.Text = "关闭其他所有"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(116, 198)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 48
        Me.PictureBox2.TabStop = False
        '
        'texteditorDetail
        '
        Me.texteditorDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.texteditorDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.texteditorDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.texteditorDetail.Location = New System.Drawing.Point(281, 25)
        Me.texteditorDetail.Name = "texteditorDetail"
        Me.texteditorDetail.ReadOnly = True
        Me.texteditorDetail.Size = New System.Drawing.Size(441, 460)
        Me.texteditorDetail.TabIndex = 47
        Me.texteditorDetail.Text = My.Resources.Resources.HashRight
        '
        'ImageListFlag
        '
        Me.ImageListFlag.ImageStream = CType(resources.GetObject("ImageListFlag.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListFlag.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListFlag.Images.SetKeyName(0, "03.png")
        Me.ImageListFlag.Images.SetKeyName(1, "04.png")
        Me.ImageListFlag.Images.SetKeyName(2, "01.png")
        Me.ImageListFlag.Images.SetKeyName(3, "02.png")
        Me.ImageListFlag.Images.SetKeyName(4, "09763.ico")
        Me.ImageListFlag.Images.SetKeyName(5, "09764.ico")
        Me.ImageListFlag.Images.SetKeyName(6, "00039.ico")
        '
        'MtSplitter2
        '
        Me.MtSplitter2.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.MtSplitter2.Dock = System.Windows.Forms.DockStyle.Right
        Me.MtSplitter2.Location = New System.Drawing.Point(722, 25)
        Me.MtSplitter2.Name = "MtSplitter2"
        Me.MtSplitter2.Size = New System.Drawing.Size(12, 460)
        Me.MtSplitter2.SplitterBorderColor = System.Drawing.Color.Transparent
        Me.MtSplitter2.SplitterDarkColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MtSplitter2.SplitterLightColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.MtSplitter2.SplitterPaintAngle = 0!
        Me.MtSplitter2.SplitterPointCount = 0
        Me.MtSplitter2.TabIndex = 46
        Me.MtSplitter2.TabStop = False
        '
        'MtSplitter1
        '
        Me.MtSplitter1.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.MtSplitter1.Location = New System.Drawing.Point(269, 25)
        Me.MtSplitter1.Name = "MtSplitter1"
        Me.MtSplitter1.Size = New System.Drawing.Size(12, 460)
        Me.MtSplitter1.SplitterBorderColor = System.Drawing.Color.Transparent
        Me.MtSplitter1.SplitterDarkColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.MtSplitter1.SplitterLightColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MtSplitter1.SplitterPaintAngle = 0!
        Me.MtSplitter1.SplitterPointCount = 0
        Me.MtSplitter1.TabIndex = 45
        Me.MtSplitter1.TabStop = False
        '
        'BackcolorToolStripMenuItem
        '
        Me.BackcolorToolStripMenuItem.Image = CType(resources.GetObject("BackcolorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BackcolorToolStripMenuItem.Name = "BackcolorToolStripMenuItem"
        Me.BackcolorToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.BackcolorToolStripMenuItem.Text = "背景颜色"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        Me.ToolStripButton2.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(133, 6)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackcolorToolStripMenuItem, Me.ToolStripSeparator5, Me.ZoombigToolStripMenuItem, Me.ZoomsmallToolStripMenuItem, Me.ToolStripSeparator6, Me.TxtBookToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(57, 22)
        Me.ToolStripDropDownButton1.Text = "电子书"
        Me.ToolStripDropDownButton1.ToolTipText = "电子书等操作"
        '
        'ZoombigToolStripMenuItem
        '
        Me.ZoombigToolStripMenuItem.Image = CType(resources.GetObject("ZoombigToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZoombigToolStripMenuItem.Name = "ZoombigToolStripMenuItem"
        Me.ZoombigToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ZoombigToolStripMenuItem.Text = "文字放大"
        '
        'ZoomsmallToolStripMenuItem
        '
        Me.ZoomsmallToolStripMenuItem.Image = CType(resources.GetObject("ZoomsmallToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZoomsmallToolStripMenuItem.Name = "ZoomsmallToolStripMenuItem"
        Me.ZoomsmallToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ZoomsmallToolStripMenuItem.Text = "文字缩小"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(133, 6)
        '
        'TxtBookToolStripMenuItem
        '
        Me.TxtBookToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.TxtBookToolStripMenuItem.Image = CType(resources.GetObject("TxtBookToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TxtBookToolStripMenuItem.Name = "TxtBookToolStripMenuItem"
        Me.TxtBookToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.TxtBookToolStripMenuItem.Text = "生成电子书"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(16, 22)
        Me.ToolStripLabel1.Text = "  "
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ProgressBar1, Me.ToolStripLabel1, Me.ToolStripDropDownButton1, Me.ToolStripSeparator8, Me.ToolStripButton8, Me.ToolStripSeparator7, Me.ToolStripButton5, Me.ToolStripButton4, Me.ToolStripSeparator3, Me.ToolStripButton7, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(734, 25)
        Me.ToolStrip1.TabIndex = 43
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "隐藏 \ 显示章节列表"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.Transparent
        Me.ProgressBar1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ProgressBar1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ProgressBar1.ForeColor = System.Drawing.Color.White
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(120, 24)
        Me.ProgressBar1.Text = "33%"
        Me.ProgressBar1.Value = 33
        Me.ProgressBar1.ValueColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ProgressBar1.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(36, 22)
        Me.ToolStripButton8.Text = "字体"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(64, 22)
        Me.ToolStripButton5.Text = "上一章"
        Me.ToolStripButton5.ToolTipText = "上一章 (快捷键 方向键 ←)"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(64, 22)
        Me.ToolStripButton4.Text = "下一章"
        Me.ToolStripButton4.ToolTipText = "下一章 (快捷键 方向键 →)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator3.Visible = False
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButton7.Text = "自动阅读"
        Me.ToolStripButton7.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButton3.Text = "全屏阅读"
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.FillWeight = 71.77653!
        Me.DataGridViewImageColumn1.HeaderText = "Column5"
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 74
        '
        'frmTianYaContent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 485)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.texteditorDetail)
        Me.Controls.Add(Me.MtSplitter2)
        Me.Controls.Add(Me.MtSplitter1)
        Me.Controls.Add(Me.DVList)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DockableAreas = CType(((((WeifenLuo.WinFormsUI.DockAreas.DockLeft Or WeifenLuo.WinFormsUI.DockAreas.DockRight) _
                    Or WeifenLuo.WinFormsUI.DockAreas.DockTop) _
                    Or WeifenLuo.WinFormsUI.DockAreas.DockBottom) _
                    Or WeifenLuo.WinFormsUI.DockAreas.Document), WeifenLuo.WinFormsUI.DockAreas)
        Me.Name = "frmTianYaContent"
        Me.TabText = "frmTianYaContent"
        Me.Text = "frmTianYaContent"
        CType(Me.DVList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents link As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DVList As System.Windows.Forms.DataGridView
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents 标题 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 字数 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 评分 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 更新时间 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bold As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents download As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents content As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents flag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseallToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseallotherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents texteditorDetail As System.Windows.Forms.RichTextBox
    Friend WithEvents ImageListFlag As System.Windows.Forms.ImageList
    Friend WithEvents fd As System.Windows.Forms.FontDialog
    Friend WithEvents MtSplitter2 As MTSplitter
    Friend WithEvents MtSplitter1 As MTSplitter
    Friend WithEvents BackcolorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ZoombigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomsmallToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TxtBookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ProgressBar1 As BSE.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn

End Class
