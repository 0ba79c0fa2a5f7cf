Partial Class frmGPDepartReport
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGPDepartReport))
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ListView6 = New ListViewDoubleBuffered
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuperTabItem7 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel7 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.ListView7 = New ListViewDoubleBuffered
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader50 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader51 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader52 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader116 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader117 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader118 = New System.Windows.Forms.ColumnHeader
        Me.SuperTabControlPanel10 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.ListView10 = New ListViewDoubleBuffered
        Me.ColumnHeader65 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader66 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader67 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader68 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader69 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader70 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader82 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader83 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader84 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader85 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader86 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader87 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader88 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader89 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader90 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader131 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader132 = New System.Windows.Forms.ColumnHeader
        Me.SuperTabItem10 = New DevComponents.DotNetBar.SuperTabItem
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.ListView8 = New ListViewDoubleBuffered
        Me.ColumnHeader53 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader54 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader71 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader72 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader55 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader56 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader57 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader58 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader119 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader120 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader121 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader122 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader123 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader124 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader125 = New System.Windows.Forms.ColumnHeader
        Me.SuperTabControlPanel9 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.ListView9 = New ListViewDoubleBuffered
        Me.ColumnHeader59 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader60 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader61 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader62 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader75 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader63 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader64 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader73 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader74 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader126 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader127 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader128 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader129 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader130 = New System.Windows.Forms.ColumnHeader
        Me.SuperTabItem9 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabItem8 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel8 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ListView1 = New ListViewDoubleBuffered
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader76 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader77 = New System.Windows.Forms.ColumnHeader
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabItem6 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel6 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ListView3 = New ListViewDoubleBuffered
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader108 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader109 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader110 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ListView2 = New ListViewDoubleBuffered
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader106 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader107 = New System.Windows.Forms.ColumnHeader
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.SuperTabItem5 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.ListView5 = New ListViewDoubleBuffered
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader111 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader112 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader113 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader114 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader115 = New System.Windows.Forms.ColumnHeader
        Me.ComboDepart = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DateTime1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.DateTime2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelT1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ListView4 = New ListViewDoubleBuffered
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl
        Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.SuperTabItem4 = New DevComponents.DotNetBar.SuperTabItem
        Me.ColumnHeader78 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader79 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader80 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader81 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader91 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader92 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader93 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader94 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader95 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader96 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader97 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader98 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader99 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader100 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader101 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader102 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader103 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader104 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader105 = New System.Windows.Forms.ColumnHeader
        Me.UcWaiterFor1 = New HotelRoomT6.ucWaiterFor
        Me.ColumnHeader133 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox7.SuspendLayout()
        Me.SuperTabControlPanel7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuperTabControlPanel10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuperTabControlPanel9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.SuperTabControlPanel8.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuperTabControlPanel6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.SuperTabControlPanel5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.ListView6)
        Me.GroupBox7.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(834, 164)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        '
        'ListView6
        '
        Me.ListView6.AllowColumnReorder = True
        Me.ListView6.BackColor = System.Drawing.Color.White
        Me.ListView6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView6.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader37, Me.ColumnHeader43, Me.ColumnHeader44})
        Me.ListView6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView6.FullRowSelect = True
        Me.ListView6.GridLines = True
        Me.ListView6.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView6.HideSelection = False
        Me.ListView6.Location = New System.Drawing.Point(1, 8)
        Me.ListView6.MultiSelect = False
        Me.ListView6.Name = "ListView6"
        Me.ListView6.Size = New System.Drawing.Size(827, 99)
        Me.ListView6.SmallImageList = Me.ImageList1
        Me.ListView6.TabIndex = 11
        Me.ListView6.UseCompatibleStateImageBehavior = False
        Me.ListView6.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "编号"
        Me.ColumnHeader9.Width = 65
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "项目名称"
        Me.ColumnHeader20.Width = 120
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "项目类型"
        Me.ColumnHeader21.Width = 100
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "单位"
        Me.ColumnHeader22.Width = 50
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "单价"
        Me.ColumnHeader23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader23.Width = 55
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "数量"
        Me.ColumnHeader24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "金额"
        Me.ColumnHeader31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader31.Width = 73
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "折扣金额"
        Me.ColumnHeader32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader32.Width = 65
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "折后金额"
        Me.ColumnHeader33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader33.Width = 70
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "单号"
        Me.ColumnHeader34.Width = 110
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "台号"
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "点单时间"
        Me.ColumnHeader37.Width = 110
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "点单人"
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "所属部门"
        Me.ColumnHeader44.Width = 90
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'SuperTabItem7
        '
        Me.SuperTabItem7.AttachedControl = Me.SuperTabControlPanel7
        Me.SuperTabItem7.GlobalItem = False
        Me.SuperTabItem7.Name = "SuperTabItem7"
        Me.SuperTabItem7.Text = "销售排行统计"
        '
        'SuperTabControlPanel7
        '
        Me.SuperTabControlPanel7.Controls.Add(Me.GroupBox8)
        Me.SuperTabControlPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel7.Location = New System.Drawing.Point(97, 0)
        Me.SuperTabControlPanel7.Name = "SuperTabControlPanel7"
        Me.SuperTabControlPanel7.Size = New System.Drawing.Size(920, 399)
        Me.SuperTabControlPanel7.TabIndex = 0
        Me.SuperTabControlPanel7.TabItem = Me.SuperTabItem7
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.ListView7)
        Me.GroupBox8.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(834, 164)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        '
        'ListView7
        '
        Me.ListView7.AllowColumnReorder = True
        Me.ListView7.BackColor = System.Drawing.Color.White
        Me.ListView7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView7.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader46, Me.ColumnHeader47, Me.ColumnHeader48, Me.ColumnHeader50, Me.ColumnHeader51, Me.ColumnHeader52, Me.ColumnHeader45, Me.ColumnHeader116, Me.ColumnHeader117, Me.ColumnHeader118})
        Me.ListView7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView7.FullRowSelect = True
        Me.ListView7.GridLines = True
        Me.ListView7.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView7.HideSelection = False
        Me.ListView7.Location = New System.Drawing.Point(1, 8)
        Me.ListView7.MultiSelect = False
        Me.ListView7.Name = "ListView7"
        Me.ListView7.Size = New System.Drawing.Size(827, 99)
        Me.ListView7.SmallImageList = Me.ImageList1
        Me.ListView7.TabIndex = 11
        Me.ListView7.UseCompatibleStateImageBehavior = False
        Me.ListView7.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "编号"
        Me.ColumnHeader46.Width = 65
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "项目名称"
        Me.ColumnHeader47.Width = 120
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "项目类型"
        Me.ColumnHeader48.Width = 100
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "单位"
        Me.ColumnHeader50.Width = 55
        '
        'ColumnHeader51
        '
        Me.ColumnHeader51.Text = "单价"
        Me.ColumnHeader51.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader51.Width = 55
        '
        'ColumnHeader52
        '
        Me.ColumnHeader52.Text = "数量"
        Me.ColumnHeader52.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "金额"
        Me.ColumnHeader45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader45.Width = 73
        '
        'ColumnHeader116
        '
        Me.ColumnHeader116.Text = "折扣金额"
        Me.ColumnHeader116.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader116.Width = 70
        '
        'ColumnHeader117
        '
        Me.ColumnHeader117.Text = "折后金额"
        Me.ColumnHeader117.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader117.Width = 70
        '
        'ColumnHeader118
        '
        Me.ColumnHeader118.Text = "所属部门"
        Me.ColumnHeader118.Width = 100
        '
        'SuperTabControlPanel10
        '
        Me.SuperTabControlPanel10.Controls.Add(Me.GroupBox11)
        Me.SuperTabControlPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel10.Location = New System.Drawing.Point(97, 0)
        Me.SuperTabControlPanel10.Name = "SuperTabControlPanel10"
        Me.SuperTabControlPanel10.Size = New System.Drawing.Size(920, 399)
        Me.SuperTabControlPanel10.TabIndex = 0
        Me.SuperTabControlPanel10.TabItem = Me.SuperTabItem10
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox11.Controls.Add(Me.ListView10)
        Me.GroupBox11.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(834, 164)
        Me.GroupBox11.TabIndex = 5
        Me.GroupBox11.TabStop = False
        '
        'ListView10
        '
        Me.ListView10.AllowColumnReorder = True
        Me.ListView10.BackColor = System.Drawing.Color.White
        Me.ListView10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView10.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader65, Me.ColumnHeader66, Me.ColumnHeader67, Me.ColumnHeader68, Me.ColumnHeader69, Me.ColumnHeader70, Me.ColumnHeader82, Me.ColumnHeader83, Me.ColumnHeader84, Me.ColumnHeader85, Me.ColumnHeader86, Me.ColumnHeader87, Me.ColumnHeader88, Me.ColumnHeader89, Me.ColumnHeader90, Me.ColumnHeader131, Me.ColumnHeader132})
        Me.ListView10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView10.FullRowSelect = True
        Me.ListView10.GridLines = True
        Me.ListView10.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView10.HideSelection = False
        Me.ListView10.Location = New System.Drawing.Point(1, 8)
        Me.ListView10.MultiSelect = False
        Me.ListView10.Name = "ListView10"
        Me.ListView10.Size = New System.Drawing.Size(891, 99)
        Me.ListView10.SmallImageList = Me.ImageList1
        Me.ListView10.TabIndex = 14
        Me.ListView10.UseCompatibleStateImageBehavior = False
        Me.ListView10.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader65
        '
        Me.ColumnHeader65.Text = "操作时间"
        Me.ColumnHeader65.Width = 110
        '
        'ColumnHeader66
        '
        Me.ColumnHeader66.Text = "操作员"
        Me.ColumnHeader66.Width = 70
        '
        'ColumnHeader67
        '
        Me.ColumnHeader67.Text = "单号"
        Me.ColumnHeader67.Width = 105
        '
        'ColumnHeader68
        '
        Me.ColumnHeader68.Text = "桌台"
        Me.ColumnHeader68.Width = 50
        '
        'ColumnHeader69
        '
        Me.ColumnHeader69.Text = "班次"
        Me.ColumnHeader69.Width = 50
        '
        'ColumnHeader70
        '
        Me.ColumnHeader70.Text = "点单时间"
        Me.ColumnHeader70.Width = 110
        '
        'ColumnHeader82
        '
        Me.ColumnHeader82.Text = "点单人"
        Me.ColumnHeader82.Width = 73
        '
        'ColumnHeader83
        '
        Me.ColumnHeader83.Text = "项目编号"
        '
        'ColumnHeader84
        '
        Me.ColumnHeader84.Text = "项目名称"
        Me.ColumnHeader84.Width = 110
        '
        'ColumnHeader85
        '
        Me.ColumnHeader85.Text = "项目类型"
        Me.ColumnHeader85.Width = 70
        '
        'ColumnHeader86
        '
        Me.ColumnHeader86.Text = "单位"
        Me.ColumnHeader86.Width = 50
        '
        'ColumnHeader87
        '
        Me.ColumnHeader87.Text = "单价"
        Me.ColumnHeader87.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader87.Width = 55
        '
        'ColumnHeader88
        '
        Me.ColumnHeader88.Text = "数量"
        Me.ColumnHeader88.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader89
        '
        Me.ColumnHeader89.Text = "金额"
        Me.ColumnHeader89.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader89.Width = 70
        '
        'ColumnHeader90
        '
        Me.ColumnHeader90.Text = "退单数量"
        Me.ColumnHeader90.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader90.Width = 63
        '
        'ColumnHeader131
        '
        Me.ColumnHeader131.Text = "类型"
        Me.ColumnHeader131.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader131.Width = 42
        '
        'ColumnHeader132
        '
        Me.ColumnHeader132.Text = "操作说明"
        Me.ColumnHeader132.Width = 130
        '
        'SuperTabItem10
        '
        Me.SuperTabItem10.AttachedControl = Me.SuperTabControlPanel10
        Me.SuperTabItem10.GlobalItem = False
        Me.SuperTabItem10.Name = "SuperTabItem10"
        Me.SuperTabItem10.Text = "项目退单记录"
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.ListView8)
        Me.GroupBox9.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(834, 164)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = False
        '
        'ListView8
        '
        Me.ListView8.AllowColumnReorder = True
        Me.ListView8.BackColor = System.Drawing.Color.White
        Me.ListView8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView8.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader53, Me.ColumnHeader54, Me.ColumnHeader71, Me.ColumnHeader72, Me.ColumnHeader55, Me.ColumnHeader56, Me.ColumnHeader57, Me.ColumnHeader58, Me.ColumnHeader119, Me.ColumnHeader120, Me.ColumnHeader121, Me.ColumnHeader122, Me.ColumnHeader123, Me.ColumnHeader124, Me.ColumnHeader125})
        Me.ListView8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView8.FullRowSelect = True
        Me.ListView8.GridLines = True
        Me.ListView8.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView8.HideSelection = False
        Me.ListView8.Location = New System.Drawing.Point(1, 8)
        Me.ListView8.MultiSelect = False
        Me.ListView8.Name = "ListView8"
        Me.ListView8.Size = New System.Drawing.Size(827, 99)
        Me.ListView8.SmallImageList = Me.ImageList1
        Me.ListView8.TabIndex = 12
        Me.ListView8.UseCompatibleStateImageBehavior = False
        Me.ListView8.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader53
        '
        Me.ColumnHeader53.Text = "操作时间"
        Me.ColumnHeader53.Width = 128
        '
        'ColumnHeader54
        '
        Me.ColumnHeader54.Text = "操作员"
        Me.ColumnHeader54.Width = 80
        '
        'ColumnHeader71
        '
        Me.ColumnHeader71.Text = "操作说明"
        Me.ColumnHeader71.Width = 150
        '
        'ColumnHeader72
        '
        Me.ColumnHeader72.Text = "状态"
        Me.ColumnHeader72.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader72.Width = 42
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "单号"
        Me.ColumnHeader55.Width = 104
        '
        'ColumnHeader56
        '
        Me.ColumnHeader56.Text = "原结账时间"
        Me.ColumnHeader56.Width = 110
        '
        'ColumnHeader57
        '
        Me.ColumnHeader57.Text = "原结账人"
        Me.ColumnHeader57.Width = 65
        '
        'ColumnHeader58
        '
        Me.ColumnHeader58.Text = "原费用额"
        Me.ColumnHeader58.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader58.Width = 65
        '
        'ColumnHeader119
        '
        Me.ColumnHeader119.Text = "原付款额"
        Me.ColumnHeader119.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader119.Width = 65
        '
        'ColumnHeader120
        '
        Me.ColumnHeader120.Text = "原结账说明"
        Me.ColumnHeader120.Width = 120
        '
        'ColumnHeader121
        '
        Me.ColumnHeader121.Text = "新结账时间"
        Me.ColumnHeader121.Width = 110
        '
        'ColumnHeader122
        '
        Me.ColumnHeader122.Text = "新结账人"
        Me.ColumnHeader122.Width = 65
        '
        'ColumnHeader123
        '
        Me.ColumnHeader123.Text = "新费用额"
        Me.ColumnHeader123.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader123.Width = 65
        '
        'ColumnHeader124
        '
        Me.ColumnHeader124.Text = "新付款额"
        Me.ColumnHeader124.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader124.Width = 65
        '
        'ColumnHeader125
        '
        Me.ColumnHeader125.Text = "新结账说明"
        Me.ColumnHeader125.Width = 120
        '
        'SuperTabControlPanel9
        '
        Me.SuperTabControlPanel9.Controls.Add(Me.GroupBox10)
        Me.SuperTabControlPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel9.Location = New System.Drawing.Point(97, 0)
        Me.SuperTabControlPanel9.Name = "SuperTabControlPanel9"
        Me.SuperTabControlPanel9.Size = New System.Drawing.Size(920, 399)
        Me.SuperTabControlPanel9.TabIndex = 0
        Me.SuperTabControlPanel9.TabItem = Me.SuperTabItem9
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.ListView9)
        Me.GroupBox10.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(911, 164)
        Me.GroupBox10.TabIndex = 5
        Me.GroupBox10.TabStop = False
        '
        'ListView9
        '
        Me.ListView9.AllowColumnReorder = True
        Me.ListView9.BackColor = System.Drawing.Color.White
        Me.ListView9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView9.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader59, Me.ColumnHeader60, Me.ColumnHeader61, Me.ColumnHeader62, Me.ColumnHeader75, Me.ColumnHeader63, Me.ColumnHeader64, Me.ColumnHeader73, Me.ColumnHeader74, Me.ColumnHeader126, Me.ColumnHeader127, Me.ColumnHeader128, Me.ColumnHeader129, Me.ColumnHeader130})
        Me.ListView9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView9.FullRowSelect = True
        Me.ListView9.GridLines = True
        Me.ListView9.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView9.HideSelection = False
        Me.ListView9.Location = New System.Drawing.Point(1, 8)
        Me.ListView9.MultiSelect = False
        Me.ListView9.Name = "ListView9"
        Me.ListView9.Size = New System.Drawing.Size(891, 99)
        Me.ListView9.SmallImageList = Me.ImageList1
        Me.ListView9.TabIndex = 13
        Me.ListView9.UseCompatibleStateImageBehavior = False
        Me.ListView9.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader59
        '
        Me.ColumnHeader59.Text = "操作时间"
        Me.ColumnHeader59.Width = 110
        '
        'ColumnHeader60
        '
        Me.ColumnHeader60.Text = "操作员"
        Me.ColumnHeader60.Width = 70
        '
        'ColumnHeader61
        '
        Me.ColumnHeader61.Text = "单号"
        Me.ColumnHeader61.Width = 105
        '
        'ColumnHeader62
        '
        Me.ColumnHeader62.Text = "桌台"
        Me.ColumnHeader62.Width = 50
        '
        'ColumnHeader75
        '
        Me.ColumnHeader75.Text = "班次"
        Me.ColumnHeader75.Width = 50
        '
        'ColumnHeader63
        '
        Me.ColumnHeader63.Text = "点单时间"
        Me.ColumnHeader63.Width = 110
        '
        'ColumnHeader64
        '
        Me.ColumnHeader64.Text = "点单人"
        Me.ColumnHeader64.Width = 70
        '
        'ColumnHeader73
        '
        Me.ColumnHeader73.Text = "项目编号"
        '
        'ColumnHeader74
        '
        Me.ColumnHeader74.Text = "项目名称"
        Me.ColumnHeader74.Width = 110
        '
        'ColumnHeader126
        '
        Me.ColumnHeader126.Text = "项目类型"
        Me.ColumnHeader126.Width = 70
        '
        'ColumnHeader127
        '
        Me.ColumnHeader127.Text = "单位"
        Me.ColumnHeader127.Width = 50
        '
        'ColumnHeader128
        '
        Me.ColumnHeader128.Text = "单价"
        Me.ColumnHeader128.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader128.Width = 55
        '
        'ColumnHeader129
        '
        Me.ColumnHeader129.Text = "数量"
        Me.ColumnHeader129.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader130
        '
        Me.ColumnHeader130.Text = "金额"
        Me.ColumnHeader130.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader130.Width = 70
        '
        'SuperTabItem9
        '
        Me.SuperTabItem9.AttachedControl = Me.SuperTabControlPanel9
        Me.SuperTabItem9.GlobalItem = False
        Me.SuperTabItem9.Name = "SuperTabItem9"
        Me.SuperTabItem9.Text = "项目免单记录"
        '
        'SuperTabItem8
        '
        Me.SuperTabItem8.AttachedControl = Me.SuperTabControlPanel8
        Me.SuperTabItem8.GlobalItem = False
        Me.SuperTabItem8.Name = "SuperTabItem8"
        Me.SuperTabItem8.Text = "结账返单记录"
        '
        'SuperTabControlPanel8
        '
        Me.SuperTabControlPanel8.Controls.Add(Me.GroupBox9)
        Me.SuperTabControlPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel8.Location = New System.Drawing.Point(97, 0)
        Me.SuperTabControlPanel8.Name = "SuperTabControlPanel8"
        Me.SuperTabControlPanel8.Size = New System.Drawing.Size(920, 399)
        Me.SuperTabControlPanel8.TabIndex = 0
        Me.SuperTabControlPanel8.TabItem = Me.SuperTabItem8
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox2)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(97, 0)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(920, 399)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ListView1)
        Me.GroupBox2.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(823, 164)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader76, Me.ColumnHeader77})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(1, 8)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(816, 99)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 10
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "操作员"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader76
        '
        Me.ColumnHeader76.Text = "付款方式"
        Me.ColumnHeader76.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader76.Width = 80
        '
        'ColumnHeader77
        '
        Me.ColumnHeader77.Text = "金额"
        Me.ColumnHeader77.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader77.Width = 70
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "营业收银报告"
        '
        'SuperTabItem6
        '
        Me.SuperTabItem6.AttachedControl = Me.SuperTabControlPanel6
        Me.SuperTabItem6.GlobalItem = False
        Me.SuperTabItem6.Name = "SuperTabItem6"
        Me.SuperTabItem6.Text = "营业项目明细"
        '
        'SuperTabControlPanel6
        '
        Me.SuperTabControlPanel6.Controls.Add(Me.GroupBox7)
        Me.SuperTabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel6.Location = New System.Drawing.Point(97, 0)
        Me.SuperTabControlPanel6.Name = "SuperTabControlPanel6"
        Me.SuperTabControlPanel6.Size = New System.Drawing.Size(920, 399)
        Me.SuperTabControlPanel6.TabIndex = 0
        Me.SuperTabControlPanel6.TabItem = Me.SuperTabItem6
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.ListView3)
        Me.GroupBox4.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(834, 164)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'ListView3
        '
        Me.ListView3.AllowColumnReorder = True
        Me.ListView3.BackColor = System.Drawing.Color.White
        Me.ListView3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader5, Me.ColumnHeader108, Me.ColumnHeader109, Me.ColumnHeader110})
        Me.ListView3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView3.HideSelection = False
        Me.ListView3.Location = New System.Drawing.Point(1, 8)
        Me.ListView3.MultiSelect = False
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(816, 99)
        Me.ListView3.SmallImageList = Me.ImageList1
        Me.ListView3.TabIndex = 11
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "项目名称"
        Me.ColumnHeader17.Width = 140
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "折前金额"
        Me.ColumnHeader18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader18.Width = 80
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "折后金额"
        Me.ColumnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader19.Width = 80
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "折扣金额"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader108
        '
        Me.ColumnHeader108.Text = "项目数量"
        Me.ColumnHeader108.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader108.Width = 80
        '
        'ColumnHeader109
        '
        Me.ColumnHeader109.Text = "免单金额"
        Me.ColumnHeader109.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader109.Width = 80
        '
        'ColumnHeader110
        '
        Me.ColumnHeader110.Text = "免单数量"
        Me.ColumnHeader110.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader110.Width = 80
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.ListView2)
        Me.GroupBox3.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(933, 318)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'ListView2
        '
        Me.ListView2.AllowColumnReorder = True
        Me.ListView2.BackColor = System.Drawing.Color.White
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader49, Me.ColumnHeader10, Me.ColumnHeader133, Me.ColumnHeader11, Me.ColumnHeader16, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader39, Me.ColumnHeader38, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader36, Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader42, Me.ColumnHeader4, Me.ColumnHeader106, Me.ColumnHeader107})
        Me.ListView2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(1, 8)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(926, 99)
        Me.ListView2.SmallImageList = Me.ImageList1
        Me.ListView2.TabIndex = 10
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "单号"
        Me.ColumnHeader49.Width = 105
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "台号"
        Me.ColumnHeader10.Width = 50
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "开单时间"
        Me.ColumnHeader11.Width = 110
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "开单人"
        Me.ColumnHeader16.Width = 75
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "班次"
        Me.ColumnHeader12.Width = 50
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "宾客名称"
        Me.ColumnHeader13.Width = 90
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "人数"
        Me.ColumnHeader14.Width = 40
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "折扣率"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader15.Width = 50
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "项目数量"
        Me.ColumnHeader39.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader39.Width = 65
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "消费金额"
        Me.ColumnHeader38.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader38.Width = 70
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "折后金额"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "整单抹零"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 63
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "实收金额"
        Me.ColumnHeader36.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader36.Width = 70
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "结账时间"
        Me.ColumnHeader40.Width = 110
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "结账人"
        Me.ColumnHeader41.Width = 73
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "结账说明"
        Me.ColumnHeader42.Width = 300
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "协议编号"
        Me.ColumnHeader4.Width = 70
        '
        'ColumnHeader106
        '
        Me.ColumnHeader106.Text = "会员号"
        Me.ColumnHeader106.Width = 70
        '
        'ColumnHeader107
        '
        Me.ColumnHeader107.Text = "单据备注"
        Me.ColumnHeader107.Width = 200
        '
        'SuperTabItem3
        '
        Me.SuperTabItem3.AttachedControl = Me.SuperTabControlPanel3
        Me.SuperTabItem3.GlobalItem = False
        Me.SuperTabItem3.Name = "SuperTabItem3"
        Me.SuperTabItem3.Text = "部门营业报表"
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Controls.Add(Me.GroupBox4)
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(97, 0)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(920, 399)
        Me.SuperTabControlPanel3.TabIndex = 0
        Me.SuperTabControlPanel3.TabItem = Me.SuperTabItem3
        '
        'SuperTabItem5
        '
        Me.SuperTabItem5.AttachedControl = Me.SuperTabControlPanel5
        Me.SuperTabItem5.GlobalItem = False
        Me.SuperTabItem5.Name = "SuperTabItem5"
        Me.SuperTabItem5.Text = "营业项目统计"
        '
        'SuperTabControlPanel5
        '
        Me.SuperTabControlPanel5.Controls.Add(Me.GroupBox6)
        Me.SuperTabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel5.Location = New System.Drawing.Point(97, 0)
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        Me.SuperTabControlPanel5.Size = New System.Drawing.Size(920, 399)
        Me.SuperTabControlPanel5.TabIndex = 0
        Me.SuperTabControlPanel5.TabItem = Me.SuperTabItem5
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.ListView5)
        Me.GroupBox6.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(834, 164)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        '
        'ListView5
        '
        Me.ListView5.AllowColumnReorder = True
        Me.ListView5.BackColor = System.Drawing.Color.White
        Me.ListView5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader111, Me.ColumnHeader112, Me.ColumnHeader113, Me.ColumnHeader114, Me.ColumnHeader115})
        Me.ListView5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView5.FullRowSelect = True
        Me.ListView5.GridLines = True
        Me.ListView5.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView5.HideSelection = False
        Me.ListView5.Location = New System.Drawing.Point(1, 8)
        Me.ListView5.MultiSelect = False
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(827, 99)
        Me.ListView5.SmallImageList = Me.ImageList1
        Me.ListView5.TabIndex = 11
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "营业部门"
        Me.ColumnHeader6.Width = 120
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "项目名称"
        Me.ColumnHeader7.Width = 130
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "项目类型"
        Me.ColumnHeader8.Width = 110
        '
        'ColumnHeader111
        '
        Me.ColumnHeader111.Text = "单位"
        '
        'ColumnHeader112
        '
        Me.ColumnHeader112.Text = "数量"
        Me.ColumnHeader112.Width = 70
        '
        'ColumnHeader113
        '
        Me.ColumnHeader113.Text = "金额"
        Me.ColumnHeader113.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader113.Width = 73
        '
        'ColumnHeader114
        '
        Me.ColumnHeader114.Text = "折扣金额"
        Me.ColumnHeader114.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader114.Width = 70
        '
        'ColumnHeader115
        '
        Me.ColumnHeader115.Text = "折后金额"
        Me.ColumnHeader115.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader115.Width = 70
        '
        'ComboDepart
        '
        Me.ComboDepart.DisplayMember = "Text"
        Me.ComboDepart.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboDepart.DropDownHeight = 400
        Me.ComboDepart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDepart.FormattingEnabled = True
        Me.ComboDepart.IntegralHeight = False
        Me.ComboDepart.ItemHeight = 16
        Me.ComboDepart.Location = New System.Drawing.Point(331, 18)
        Me.ComboDepart.Name = "ComboDepart"
        Me.ComboDepart.Size = New System.Drawing.Size(112, 22)
        Me.ComboDepart.TabIndex = 74
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.GroupBox3)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(97, 0)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(920, 399)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "营业结账记录"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(297, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "部门:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(157, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "至"
        '
        'DateTime1
        '
        '
        '
        '
        Me.DateTime1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTime1.ButtonDropDown.Visible = True
        Me.DateTime1.CustomFormat = "yyyy-MM-dd"
        '
        '
        '
        Me.DateTime1.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTime1.Format = DevComponents.Editors.eDateTimePickerFormat.[Long]
        Me.DateTime1.IsPopupCalendarOpen = False
        Me.DateTime1.Location = New System.Drawing.Point(43, 19)
        '
        '
        '
        '
        '
        '
        Me.DateTime1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime1.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.TodayButtonVisible = True
        Me.DateTime1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime1.Name = "DateTime1"
        Me.DateTime1.Size = New System.Drawing.Size(111, 21)
        Me.DateTime1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime1.TabIndex = 71
        Me.DateTime1.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'DateTime2
        '
        '
        '
        '
        Me.DateTime2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTime2.ButtonDropDown.Visible = True
        Me.DateTime2.CustomFormat = "yyyy-MM-dd"
        '
        '
        '
        Me.DateTime2.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTime2.Format = DevComponents.Editors.eDateTimePickerFormat.[Long]
        Me.DateTime2.IsPopupCalendarOpen = False
        Me.DateTime2.Location = New System.Drawing.Point(176, 19)
        '
        '
        '
        '
        '
        '
        Me.DateTime2.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime2.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.MonthCalendar.TodayButtonVisible = True
        Me.DateTime2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime2.Name = "DateTime2"
        Me.DateTime2.Size = New System.Drawing.Size(112, 21)
        Me.DateTime2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime2.TabIndex = 70
        Me.DateTime2.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImage = My.Resources.Resources.subtitle
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.LabelT1)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ComboDepart)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DateTime1)
        Me.GroupBox1.Controls.Add(Me.DateTime2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ButtonX3)
        Me.GroupBox1.Controls.Add(Me.ButtonX2)
        Me.GroupBox1.Controls.Add(Me.ButtonX1)
        Me.GroupBox1.Location = New System.Drawing.Point(-1, -7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1017, 55)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'LabelT1
        '
        Me.LabelT1.AutoSize = True
        Me.LabelT1.BackColor = System.Drawing.Color.Transparent
        Me.LabelT1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT1.Location = New System.Drawing.Point(891, 22)
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Size = New System.Drawing.Size(38, 12)
        Me.LabelT1.TabIndex = 77
        Me.LabelT1.Text = "结账:"
        Me.LabelT1.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DisplayMember = "Text"
        Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox1.DropDownHeight = 400
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.ItemHeight = 16
        Me.ComboBox1.Location = New System.Drawing.Point(502, 18)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(112, 22)
        Me.ComboBox1.TabIndex = 76
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(456, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 12)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "操作员:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(8, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 12)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = "日期:"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(800, 16)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.TabIndex = 32
        Me.ButtonX3.Text = "关闭 ESC"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(715, 16)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX2.TabIndex = 31
        Me.ButtonX2.Text = "打印(&P)"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(629, 16)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 30
        Me.ButtonX1.Text = "查询(&F)"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.ListView4)
        Me.GroupBox5.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(834, 164)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'ListView4
        '
        Me.ListView4.AllowColumnReorder = True
        Me.ListView4.BackColor = System.Drawing.Color.White
        Me.ListView4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30})
        Me.ListView4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView4.FullRowSelect = True
        Me.ListView4.GridLines = True
        Me.ListView4.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView4.HideSelection = False
        Me.ListView4.Location = New System.Drawing.Point(1, 8)
        Me.ListView4.MultiSelect = False
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(827, 99)
        Me.ListView4.SmallImageList = Me.ImageList1
        Me.ListView4.TabIndex = 11
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "营业部门"
        Me.ColumnHeader25.Width = 120
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "项目类型"
        Me.ColumnHeader26.Width = 130
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "数量"
        Me.ColumnHeader27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader27.Width = 70
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "金额"
        Me.ColumnHeader28.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader28.Width = 73
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "折扣金额"
        Me.ColumnHeader29.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader29.Width = 70
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "折后金额"
        Me.ColumnHeader30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader30.Width = 70
        '
        'SuperTabControl1
        '
        '
        '
        '
        Me.SuperTabControl1.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.SuperTabControl1.ControlBox.MenuBox.Name = ""
        Me.SuperTabControl1.ControlBox.Name = ""
        Me.SuperTabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabControl1.ControlBox.MenuBox, Me.SuperTabControl1.ControlBox.CloseBox})
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel10)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel9)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel8)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel7)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel6)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel5)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel4)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel3)
        Me.SuperTabControl1.FixedTabSize = New System.Drawing.Size(95, 30)
        Me.SuperTabControl1.Location = New System.Drawing.Point(-1, 47)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(1017, 399)
        Me.SuperTabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SuperTabControl1.TabIndex = 9
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2, Me.SuperTabItem3, Me.SuperTabItem4, Me.SuperTabItem5, Me.SuperTabItem6, Me.SuperTabItem7, Me.SuperTabItem8, Me.SuperTabItem9, Me.SuperTabItem10})
        Me.SuperTabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.OutlookCompact
        '
        'SuperTabControlPanel4
        '
        Me.SuperTabControlPanel4.Controls.Add(Me.GroupBox5)
        Me.SuperTabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel4.Location = New System.Drawing.Point(97, 0)
        Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
        Me.SuperTabControlPanel4.Size = New System.Drawing.Size(920, 399)
        Me.SuperTabControlPanel4.TabIndex = 0
        Me.SuperTabControlPanel4.TabItem = Me.SuperTabItem4
        '
        'SuperTabItem4
        '
        Me.SuperTabItem4.AttachedControl = Me.SuperTabControlPanel4
        Me.SuperTabItem4.GlobalItem = False
        Me.SuperTabItem4.Name = "SuperTabItem4"
        Me.SuperTabItem4.Text = "项目类型统计"
        '
        'ColumnHeader78
        '
        Me.ColumnHeader78.Text = "单号"
        Me.ColumnHeader78.Width = 105
        '
        'ColumnHeader79
        '
        Me.ColumnHeader79.Text = "桌台"
        Me.ColumnHeader79.Width = 50
        '
        'ColumnHeader80
        '
        Me.ColumnHeader80.Text = "开单时间"
        Me.ColumnHeader80.Width = 110
        '
        'ColumnHeader81
        '
        Me.ColumnHeader81.Text = "开单人"
        Me.ColumnHeader81.Width = 73
        '
        'ColumnHeader91
        '
        Me.ColumnHeader91.Text = "班次"
        Me.ColumnHeader91.Width = 50
        '
        'ColumnHeader92
        '
        Me.ColumnHeader92.Text = "宾客名称"
        Me.ColumnHeader92.Width = 90
        '
        'ColumnHeader93
        '
        Me.ColumnHeader93.Text = "人数"
        Me.ColumnHeader93.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader93.Width = 40
        '
        'ColumnHeader94
        '
        Me.ColumnHeader94.Text = "折扣率"
        Me.ColumnHeader94.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader94.Width = 50
        '
        'ColumnHeader95
        '
        Me.ColumnHeader95.Text = "项目数量"
        Me.ColumnHeader95.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader95.Width = 65
        '
        'ColumnHeader96
        '
        Me.ColumnHeader96.Text = "消费金额"
        Me.ColumnHeader96.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader96.Width = 70
        '
        'ColumnHeader97
        '
        Me.ColumnHeader97.Text = "折后金额"
        Me.ColumnHeader97.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader97.Width = 70
        '
        'ColumnHeader98
        '
        Me.ColumnHeader98.Text = "整单抹零"
        Me.ColumnHeader98.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader98.Width = 63
        '
        'ColumnHeader99
        '
        Me.ColumnHeader99.Text = "实收金额"
        Me.ColumnHeader99.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader99.Width = 70
        '
        'ColumnHeader100
        '
        Me.ColumnHeader100.Text = "结账时间"
        Me.ColumnHeader100.Width = 110
        '
        'ColumnHeader101
        '
        Me.ColumnHeader101.Text = "结账人"
        Me.ColumnHeader101.Width = 73
        '
        'ColumnHeader102
        '
        Me.ColumnHeader102.Text = "结账说明"
        Me.ColumnHeader102.Width = 300
        '
        'ColumnHeader103
        '
        Me.ColumnHeader103.Text = "协议编号"
        Me.ColumnHeader103.Width = 70
        '
        'ColumnHeader104
        '
        Me.ColumnHeader104.Text = "会员号"
        Me.ColumnHeader104.Width = 70
        '
        'ColumnHeader105
        '
        Me.ColumnHeader105.Text = "单据备注"
        Me.ColumnHeader105.Width = 200
        '
        'UcWaiterFor1
        '
        Me.UcWaiterFor1.BackgroundImage = CType(resources.GetObject("UcWaiterFor1.BackgroundImage"), System.Drawing.Image)
        Me.UcWaiterFor1.Location = New System.Drawing.Point(281, 382)
        Me.UcWaiterFor1.Name = "UcWaiterFor1"
        Me.UcWaiterFor1.Size = New System.Drawing.Size(442, 101)
        Me.UcWaiterFor1.TabIndex = 11
        Me.UcWaiterFor1.Visible = False
        '
        'ColumnHeader133
        '
        Me.ColumnHeader133.Text = "桌台名称"
        Me.ColumnHeader133.Width = 80
        '
        'frmGPDepartReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1043, 537)
        Me.Controls.Add(Me.UcWaiterFor1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.DoubleBuffered = True
        Me.Name = "frmGPDepartReport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "部门营业报表T6"
        Me.GroupBox7.ResumeLayout(False)
        Me.SuperTabControlPanel7.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.SuperTabControlPanel10.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.SuperTabControlPanel9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.SuperTabControlPanel8.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.SuperTabControlPanel6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.SuperTabControlPanel3.ResumeLayout(False)
        Me.SuperTabControlPanel5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.SuperTabControlPanel2.ResumeLayout(False)
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader35 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader37 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents SuperTabItem7 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader50 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader116 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader117 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader118 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader65 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader66 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader67 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader68 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader69 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader70 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader82 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader83 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader84 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader85 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader86 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader87 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader88 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader89 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader90 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader131 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader132 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SuperTabItem10 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader71 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader72 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader56 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader57 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader58 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader119 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader120 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader121 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader122 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader123 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader124 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader125 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader59 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader60 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader61 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader62 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader75 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader63 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader64 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader126 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader127 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader128 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader129 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader130 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader76 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader77 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader108 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader109 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader110 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader106 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader107 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader111 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader112 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader113 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader114 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader115 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SuperTabItem4 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents ColumnHeader78 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader79 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader80 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader81 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader91 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader92 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader93 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader94 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader95 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader96 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader97 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader98 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader99 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader100 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader101 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader102 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader103 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader104 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader105 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader133 As System.Windows.Forms.ColumnHeader
End Class
