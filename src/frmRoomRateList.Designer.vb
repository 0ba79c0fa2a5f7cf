Partial Class frmRoomRateList
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRoomRateList))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.UcWaiterFor1 = New HotelRoomT6.ucWaiterFor()
        Me.ListView1 = New HotelRoomT6.ListViewDoubleBuffered()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PanelDay = New System.Windows.Forms.Panel()
        Me.PanelRate = New System.Windows.Forms.Panel()
        Me.RateItem85 = New HotelRoomT6.RateItem()
        Me.RateItem86 = New HotelRoomT6.RateItem()
        Me.RateItem87 = New HotelRoomT6.RateItem()
        Me.RateItem88 = New HotelRoomT6.RateItem()
        Me.RateItem89 = New HotelRoomT6.RateItem()
        Me.RateItem90 = New HotelRoomT6.RateItem()
        Me.RateItem91 = New HotelRoomT6.RateItem()
        Me.RateItem43 = New HotelRoomT6.RateItem()
        Me.RateItem44 = New HotelRoomT6.RateItem()
        Me.RateItem45 = New HotelRoomT6.RateItem()
        Me.RateItem46 = New HotelRoomT6.RateItem()
        Me.RateItem47 = New HotelRoomT6.RateItem()
        Me.RateItem48 = New HotelRoomT6.RateItem()
        Me.RateItem49 = New HotelRoomT6.RateItem()
        Me.RateItem50 = New HotelRoomT6.RateItem()
        Me.RateItem51 = New HotelRoomT6.RateItem()
        Me.RateItem52 = New HotelRoomT6.RateItem()
        Me.RateItem53 = New HotelRoomT6.RateItem()
        Me.RateItem54 = New HotelRoomT6.RateItem()
        Me.RateItem55 = New HotelRoomT6.RateItem()
        Me.RateItem56 = New HotelRoomT6.RateItem()
        Me.RateItem57 = New HotelRoomT6.RateItem()
        Me.RateItem58 = New HotelRoomT6.RateItem()
        Me.RateItem59 = New HotelRoomT6.RateItem()
        Me.RateItem60 = New HotelRoomT6.RateItem()
        Me.RateItem61 = New HotelRoomT6.RateItem()
        Me.RateItem62 = New HotelRoomT6.RateItem()
        Me.RateItem63 = New HotelRoomT6.RateItem()
        Me.RateItem64 = New HotelRoomT6.RateItem()
        Me.RateItem65 = New HotelRoomT6.RateItem()
        Me.RateItem66 = New HotelRoomT6.RateItem()
        Me.RateItem67 = New HotelRoomT6.RateItem()
        Me.RateItem68 = New HotelRoomT6.RateItem()
        Me.RateItem69 = New HotelRoomT6.RateItem()
        Me.RateItem70 = New HotelRoomT6.RateItem()
        Me.RateItem71 = New HotelRoomT6.RateItem()
        Me.RateItem72 = New HotelRoomT6.RateItem()
        Me.RateItem73 = New HotelRoomT6.RateItem()
        Me.RateItem74 = New HotelRoomT6.RateItem()
        Me.RateItem75 = New HotelRoomT6.RateItem()
        Me.RateItem76 = New HotelRoomT6.RateItem()
        Me.RateItem77 = New HotelRoomT6.RateItem()
        Me.RateItem78 = New HotelRoomT6.RateItem()
        Me.RateItem79 = New HotelRoomT6.RateItem()
        Me.RateItem80 = New HotelRoomT6.RateItem()
        Me.RateItem81 = New HotelRoomT6.RateItem()
        Me.RateItem82 = New HotelRoomT6.RateItem()
        Me.RateItem83 = New HotelRoomT6.RateItem()
        Me.RateItem84 = New HotelRoomT6.RateItem()
        Me.RateItem36 = New HotelRoomT6.RateItem()
        Me.RateItem37 = New HotelRoomT6.RateItem()
        Me.RateItem38 = New HotelRoomT6.RateItem()
        Me.RateItem39 = New HotelRoomT6.RateItem()
        Me.RateItem40 = New HotelRoomT6.RateItem()
        Me.RateItem41 = New HotelRoomT6.RateItem()
        Me.RateItem42 = New HotelRoomT6.RateItem()
        Me.RateItem29 = New HotelRoomT6.RateItem()
        Me.RateItem30 = New HotelRoomT6.RateItem()
        Me.RateItem31 = New HotelRoomT6.RateItem()
        Me.RateItem32 = New HotelRoomT6.RateItem()
        Me.RateItem33 = New HotelRoomT6.RateItem()
        Me.RateItem34 = New HotelRoomT6.RateItem()
        Me.RateItem35 = New HotelRoomT6.RateItem()
        Me.RateItem22 = New HotelRoomT6.RateItem()
        Me.RateItem23 = New HotelRoomT6.RateItem()
        Me.RateItem24 = New HotelRoomT6.RateItem()
        Me.RateItem25 = New HotelRoomT6.RateItem()
        Me.RateItem26 = New HotelRoomT6.RateItem()
        Me.RateItem27 = New HotelRoomT6.RateItem()
        Me.RateItem28 = New HotelRoomT6.RateItem()
        Me.RateItem15 = New HotelRoomT6.RateItem()
        Me.RateItem16 = New HotelRoomT6.RateItem()
        Me.RateItem17 = New HotelRoomT6.RateItem()
        Me.RateItem18 = New HotelRoomT6.RateItem()
        Me.RateItem19 = New HotelRoomT6.RateItem()
        Me.RateItem20 = New HotelRoomT6.RateItem()
        Me.RateItem21 = New HotelRoomT6.RateItem()
        Me.RateItem8 = New HotelRoomT6.RateItem()
        Me.RateItem9 = New HotelRoomT6.RateItem()
        Me.RateItem10 = New HotelRoomT6.RateItem()
        Me.RateItem11 = New HotelRoomT6.RateItem()
        Me.RateItem12 = New HotelRoomT6.RateItem()
        Me.RateItem13 = New HotelRoomT6.RateItem()
        Me.RateItem14 = New HotelRoomT6.RateItem()
        Me.RateItem7 = New HotelRoomT6.RateItem()
        Me.RateItem6 = New HotelRoomT6.RateItem()
        Me.RateItem5 = New HotelRoomT6.RateItem()
        Me.RateItem4 = New HotelRoomT6.RateItem()
        Me.RateItem3 = New HotelRoomT6.RateItem()
        Me.RateItem2 = New HotelRoomT6.RateItem()
        Me.RateItem1 = New HotelRoomT6.RateItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelT1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ButtonX6 = New DevComponents.DotNetBar.ButtonX()
        Me.DateTime1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ButtonX7 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.SuperTab1 = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.PanelDay.SuspendLayout()
        Me.PanelRate.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SuperTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTab1.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.SuspendLayout()
        'ImageList1
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 24)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.UcWaiterFor1)
        Me.GroupBox2.Controls.Add(Me.ListView1)
        Me.GroupBox2.Location = New System.Drawing.Point(172, 43)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(468, 466)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        'UcWaiterFor1
        Me.UcWaiterFor1.BackgroundImage = CType(resources.GetObject("UcWaiterFor1.BackgroundImage"), System.Drawing.Image)
        Me.UcWaiterFor1.Location = New System.Drawing.Point(19, 260)
        Me.UcWaiterFor1.Name = "UcWaiterFor1"
        Me.UcWaiterFor1.Size = New System.Drawing.Size(442, 101)
        Me.UcWaiterFor1.TabIndex = 13
        Me.UcWaiterFor1.Visible = False
        'ListView1
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader3})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(2, 8)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(463, 454)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.StateImageList = Me.ImageList1
        Me.ListView1.TabIndex = 8
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        'ColumnHeader1
        Me.ColumnHeader1.Text = "折扣类型代码"
        Me.ColumnHeader1.Width = 100
        'ColumnHeader2
        Me.ColumnHeader2.Text = "所属房型"
        Me.ColumnHeader2.Width = 130
        'ColumnHeader4
        Me.ColumnHeader4.Text = "折扣价格"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 70
        'ColumnHeader5
        Me.ColumnHeader5.Text = "应用客源"
        Me.ColumnHeader5.Width = 110
        'ColumnHeader6
        Me.ColumnHeader6.Text = "允许选择"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'ColumnHeader7
        Me.ColumnHeader7.Text = "日租延时"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'ColumnHeader8
        Me.ColumnHeader8.Text = "钟点延时"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'ColumnHeader3
        Me.ColumnHeader3.Text = "说明"
        Me.ColumnHeader3.Width = 150
        'Timer1
        Me.Timer1.Interval = 30
        'ItemPanel1
        Me.ItemPanel1.AutoScroll = True
        Me.ItemPanel1.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel1.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.BackgroundStyle.PaddingBottom = 3
        Me.ItemPanel1.BackgroundStyle.PaddingLeft = 5
        Me.ItemPanel1.BackgroundStyle.PaddingRight = 3
        Me.ItemPanel1.BackgroundStyle.PaddingTop = 3
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.FitButtonsToContainerWidth = True
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(169, 536)
        Me.ItemPanel1.TabIndex = 1
        Me.ItemPanel1.Text = "ItemPanel1"
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.PanelDay)
        Me.GroupBox3.Location = New System.Drawing.Point(640, 43)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(376, 630)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        'PanelDay
        Me.PanelDay.BackColor = System.Drawing.Color.SlateBlue
        Me.PanelDay.Controls.Add(Me.PanelRate)
        Me.PanelDay.Controls.Add(Me.Panel2)
        Me.PanelDay.Controls.Add(Me.Panel1)
        Me.PanelDay.Location = New System.Drawing.Point(3, 10)
        Me.PanelDay.Name = "PanelDay"
        Me.PanelDay.Padding = New System.Windows.Forms.Padding(1)
        Me.PanelDay.Size = New System.Drawing.Size(370, 642)
        Me.PanelDay.TabIndex = 0
        'PanelRate
        Me.PanelRate.BackColor = System.Drawing.Color.White
        Me.PanelRate.Controls.Add(Me.RateItem85)
        Me.PanelRate.Controls.Add(Me.RateItem86)
        Me.PanelRate.Controls.Add(Me.RateItem87)
        Me.PanelRate.Controls.Add(Me.RateItem88)
        Me.PanelRate.Controls.Add(Me.RateItem89)
        Me.PanelRate.Controls.Add(Me.RateItem90)
        Me.PanelRate.Controls.Add(Me.RateItem91)
        Me.PanelRate.Controls.Add(Me.RateItem43)
        Me.PanelRate.Controls.Add(Me.RateItem44)
        Me.PanelRate.Controls.Add(Me.RateItem45)
        Me.PanelRate.Controls.Add(Me.RateItem46)
        Me.PanelRate.Controls.Add(Me.RateItem47)
        Me.PanelRate.Controls.Add(Me.RateItem48)
        Me.PanelRate.Controls.Add(Me.RateItem49)
        Me.PanelRate.Controls.Add(Me.RateItem50)
        Me.PanelRate.Controls.Add(Me.RateItem51)
        Me.PanelRate.Controls.Add(Me.RateItem52)
        Me.PanelRate.Controls.Add(Me.RateItem53)
        Me.PanelRate.Controls.Add(Me.RateItem54)
        Me.PanelRate.Controls.Add(Me.RateItem55)
        Me.PanelRate.Controls.Add(Me.RateItem56)
        Me.PanelRate.Controls.Add(Me.RateItem57)
        Me.PanelRate.Controls.Add(Me.RateItem58)
        Me.PanelRate.Controls.Add(Me.RateItem59)
        Me.PanelRate.Controls.Add(Me.RateItem60)
        Me.PanelRate.Controls.Add(Me.RateItem61)
        Me.PanelRate.Controls.Add(Me.RateItem62)
        Me.PanelRate.Controls.Add(Me.RateItem63)
        Me.PanelRate.Controls.Add(Me.RateItem64)
        Me.PanelRate.Controls.Add(Me.RateItem65)
        Me.PanelRate.Controls.Add(Me.RateItem66)
        Me.PanelRate.Controls.Add(Me.RateItem67)
        Me.PanelRate.Controls.Add(Me.RateItem68)
        Me.PanelRate.Controls.Add(Me.RateItem69)
        Me.PanelRate.Controls.Add(Me.RateItem70)
        Me.PanelRate.Controls.Add(Me.RateItem71)
        Me.PanelRate.Controls.Add(Me.RateItem72)
        Me.PanelRate.Controls.Add(Me.RateItem73)
        Me.PanelRate.Controls.Add(Me.RateItem74)
        Me.PanelRate.Controls.Add(Me.RateItem75)
        Me.PanelRate.Controls.Add(Me.RateItem76)
        Me.PanelRate.Controls.Add(Me.RateItem77)
        Me.PanelRate.Controls.Add(Me.RateItem78)
        Me.PanelRate.Controls.Add(Me.RateItem79)
        Me.PanelRate.Controls.Add(Me.RateItem80)
        Me.PanelRate.Controls.Add(Me.RateItem81)
        Me.PanelRate.Controls.Add(Me.RateItem82)
        Me.PanelRate.Controls.Add(Me.RateItem83)
        Me.PanelRate.Controls.Add(Me.RateItem84)
        Me.PanelRate.Controls.Add(Me.RateItem36)
        Me.PanelRate.Controls.Add(Me.RateItem37)
        Me.PanelRate.Controls.Add(Me.RateItem38)
        Me.PanelRate.Controls.Add(Me.RateItem39)
        Me.PanelRate.Controls.Add(Me.RateItem40)
        Me.PanelRate.Controls.Add(Me.RateItem41)
        Me.PanelRate.Controls.Add(Me.RateItem42)
        Me.PanelRate.Controls.Add(Me.RateItem29)
        Me.PanelRate.Controls.Add(Me.RateItem30)
        Me.PanelRate.Controls.Add(Me.RateItem31)
        Me.PanelRate.Controls.Add(Me.RateItem32)
        Me.PanelRate.Controls.Add(Me.RateItem33)
        Me.PanelRate.Controls.Add(Me.RateItem34)
        Me.PanelRate.Controls.Add(Me.RateItem35)
        Me.PanelRate.Controls.Add(Me.RateItem22)
        Me.PanelRate.Controls.Add(Me.RateItem23)
        Me.PanelRate.Controls.Add(Me.RateItem24)
        Me.PanelRate.Controls.Add(Me.RateItem25)
        Me.PanelRate.Controls.Add(Me.RateItem26)
        Me.PanelRate.Controls.Add(Me.RateItem27)
        Me.PanelRate.Controls.Add(Me.RateItem28)
        Me.PanelRate.Controls.Add(Me.RateItem15)
        Me.PanelRate.Controls.Add(Me.RateItem16)
        Me.PanelRate.Controls.Add(Me.RateItem17)
        Me.PanelRate.Controls.Add(Me.RateItem18)
        Me.PanelRate.Controls.Add(Me.RateItem19)
        Me.PanelRate.Controls.Add(Me.RateItem20)
        Me.PanelRate.Controls.Add(Me.RateItem21)
        Me.PanelRate.Controls.Add(Me.RateItem8)
        Me.PanelRate.Controls.Add(Me.RateItem9)
        Me.PanelRate.Controls.Add(Me.RateItem10)
        Me.PanelRate.Controls.Add(Me.RateItem11)
        Me.PanelRate.Controls.Add(Me.RateItem12)
        Me.PanelRate.Controls.Add(Me.RateItem13)
        Me.PanelRate.Controls.Add(Me.RateItem14)
        Me.PanelRate.Controls.Add(Me.RateItem7)
        Me.PanelRate.Controls.Add(Me.RateItem6)
        Me.PanelRate.Controls.Add(Me.RateItem5)
        Me.PanelRate.Controls.Add(Me.RateItem4)
        Me.PanelRate.Controls.Add(Me.RateItem3)
        Me.PanelRate.Controls.Add(Me.RateItem2)
        Me.PanelRate.Controls.Add(Me.RateItem1)
        Me.PanelRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRate.Location = New System.Drawing.Point(1, 67)
        Me.PanelRate.Name = "PanelRate"
        Me.PanelRate.Size = New System.Drawing.Size(368, 574)
        Me.PanelRate.TabIndex = 2
        'RateItem85
        Me.RateItem85.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem85.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem85.Location = New System.Drawing.Point(315, 505)
        Me.RateItem85.Name = "RateItem85"
        Me.RateItem85.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem85.Size = New System.Drawing.Size(50, 40)
        Me.RateItem85.TabIndex = 90
        Me.RateItem85.Visible = False
        'RateItem86
        Me.RateItem86.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem86.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem86.Location = New System.Drawing.Point(263, 505)
        Me.RateItem86.Name = "RateItem86"
        Me.RateItem86.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem86.Size = New System.Drawing.Size(50, 40)
        Me.RateItem86.TabIndex = 89
        Me.RateItem86.Visible = False
        'RateItem87
        Me.RateItem87.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem87.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem87.Location = New System.Drawing.Point(211, 505)
        Me.RateItem87.Name = "RateItem87"
        Me.RateItem87.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem87.Size = New System.Drawing.Size(50, 40)
        Me.RateItem87.TabIndex = 88
        Me.RateItem87.Visible = False
        'RateItem88
        Me.RateItem88.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem88.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem88.Location = New System.Drawing.Point(159, 505)
        Me.RateItem88.Name = "RateItem88"
        Me.RateItem88.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem88.Size = New System.Drawing.Size(50, 40)
        Me.RateItem88.TabIndex = 87
        Me.RateItem88.Visible = False
        'RateItem89
        Me.RateItem89.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem89.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem89.Location = New System.Drawing.Point(107, 505)
        Me.RateItem89.Name = "RateItem89"
        Me.RateItem89.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem89.Size = New System.Drawing.Size(50, 40)
        Me.RateItem89.TabIndex = 86
        Me.RateItem89.Visible = False
        'RateItem90
        Me.RateItem90.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem90.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem90.Location = New System.Drawing.Point(55, 505)
        Me.RateItem90.Name = "RateItem90"
        Me.RateItem90.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem90.Size = New System.Drawing.Size(50, 40)
        Me.RateItem90.TabIndex = 85
        Me.RateItem90.Visible = False
        'RateItem91
        Me.RateItem91.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem91.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem91.Location = New System.Drawing.Point(3, 505)
        Me.RateItem91.Name = "RateItem91"
        Me.RateItem91.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem91.Size = New System.Drawing.Size(50, 40)
        Me.RateItem91.TabIndex = 84
        Me.RateItem91.Visible = False
        'RateItem43
        Me.RateItem43.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem43.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem43.Location = New System.Drawing.Point(315, 463)
        Me.RateItem43.Name = "RateItem43"
        Me.RateItem43.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem43.Size = New System.Drawing.Size(50, 40)
        Me.RateItem43.TabIndex = 83
        Me.RateItem43.Visible = False
        'RateItem44
        Me.RateItem44.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem44.Location = New System.Drawing.Point(263, 463)
        Me.RateItem44.Name = "RateItem44"
        Me.RateItem44.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem44.Size = New System.Drawing.Size(50, 40)
        Me.RateItem44.TabIndex = 82
        Me.RateItem44.Visible = False
        'RateItem45
        Me.RateItem45.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem45.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem45.Location = New System.Drawing.Point(211, 463)
        Me.RateItem45.Name = "RateItem45"
        Me.RateItem45.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem45.Size = New System.Drawing.Size(50, 40)
        Me.RateItem45.TabIndex = 81
        Me.RateItem45.Visible = False
        'RateItem46
        Me.RateItem46.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem46.Location = New System.Drawing.Point(159, 463)
        Me.RateItem46.Name = "RateItem46"
        Me.RateItem46.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem46.Size = New System.Drawing.Size(50, 40)
        Me.RateItem46.TabIndex = 80
        Me.RateItem46.Visible = False
        'RateItem47
        Me.RateItem47.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem47.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem47.Location = New System.Drawing.Point(107, 463)
        Me.RateItem47.Name = "RateItem47"
        Me.RateItem47.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem47.Size = New System.Drawing.Size(50, 40)
        Me.RateItem47.TabIndex = 79
        Me.RateItem47.Visible = False
        'RateItem48
        Me.RateItem48.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem48.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem48.Location = New System.Drawing.Point(55, 463)
        Me.RateItem48.Name = "RateItem48"
        Me.RateItem48.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem48.Size = New System.Drawing.Size(50, 40)
        Me.RateItem48.TabIndex = 78
        Me.RateItem48.Visible = False
        'RateItem49
        Me.RateItem49.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem49.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem49.Location = New System.Drawing.Point(3, 463)
        Me.RateItem49.Name = "RateItem49"
        Me.RateItem49.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem49.Size = New System.Drawing.Size(50, 40)
        Me.RateItem49.TabIndex = 77
        Me.RateItem49.Visible = False
        'RateItem50
        Me.RateItem50.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem50.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem50.Location = New System.Drawing.Point(315, 421)
        Me.RateItem50.Name = "RateItem50"
        Me.RateItem50.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem50.Size = New System.Drawing.Size(50, 40)
        Me.RateItem50.TabIndex = 76
        Me.RateItem50.Visible = False
        'RateItem51
        Me.RateItem51.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem51.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem51.Location = New System.Drawing.Point(263, 421)
        Me.RateItem51.Name = "RateItem51"
        Me.RateItem51.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem51.Size = New System.Drawing.Size(50, 40)
        Me.RateItem51.TabIndex = 75
        Me.RateItem51.Visible = False
        'RateItem52
        Me.RateItem52.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem52.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem52.Location = New System.Drawing.Point(211, 421)
        Me.RateItem52.Name = "RateItem52"
        Me.RateItem52.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem52.Size = New System.Drawing.Size(50, 40)
        Me.RateItem52.TabIndex = 74
        Me.RateItem52.Visible = False
        'RateItem53
        Me.RateItem53.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem53.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem53.Location = New System.Drawing.Point(159, 421)
        Me.RateItem53.Name = "RateItem53"
        Me.RateItem53.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem53.Size = New System.Drawing.Size(50, 40)
        Me.RateItem53.TabIndex = 73
        Me.RateItem53.Visible = False
        'RateItem54
        Me.RateItem54.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem54.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem54.Location = New System.Drawing.Point(107, 421)
        Me.RateItem54.Name = "RateItem54"
        Me.RateItem54.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem54.Size = New System.Drawing.Size(50, 40)
        Me.RateItem54.TabIndex = 72
        Me.RateItem54.Visible = False
        'RateItem55
        Me.RateItem55.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem55.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem55.Location = New System.Drawing.Point(55, 421)
        Me.RateItem55.Name = "RateItem55"
        Me.RateItem55.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem55.Size = New System.Drawing.Size(50, 40)
        Me.RateItem55.TabIndex = 71
        Me.RateItem55.Visible = False
        'RateItem56
        Me.RateItem56.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem56.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem56.Location = New System.Drawing.Point(3, 421)
        Me.RateItem56.Name = "RateItem56"
        Me.RateItem56.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem56.Size = New System.Drawing.Size(50, 40)
        Me.RateItem56.TabIndex = 70
        Me.RateItem56.Visible = False
        'RateItem57
        Me.RateItem57.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem57.Location = New System.Drawing.Point(315, 379)
        Me.RateItem57.Name = "RateItem57"
        Me.RateItem57.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem57.Size = New System.Drawing.Size(50, 40)
        Me.RateItem57.TabIndex = 69
        Me.RateItem57.Visible = False
        'RateItem58
        Me.RateItem58.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem58.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem58.Location = New System.Drawing.Point(263, 379)
        Me.RateItem58.Name = "RateItem58"
        Me.RateItem58.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem58.Size = New System.Drawing.Size(50, 40)
        Me.RateItem58.TabIndex = 68
        Me.RateItem58.Visible = False
        'RateItem59
        Me.RateItem59.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem59.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem59.Location = New System.Drawing.Point(211, 379)
        Me.RateItem59.Name = "RateItem59"
        Me.RateItem59.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem59.Size = New System.Drawing.Size(50, 40)
        Me.RateItem59.TabIndex = 67
        Me.RateItem59.Visible = False
        'RateItem60
        Me.RateItem60.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem60.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem60.Location = New System.Drawing.Point(159, 379)
        Me.RateItem60.Name = "RateItem60"
        Me.RateItem60.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem60.Size = New System.Drawing.Size(50, 40)
        Me.RateItem60.TabIndex = 66
        Me.RateItem60.Visible = False
        'RateItem61
        Me.RateItem61.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem61.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem61.Location = New System.Drawing.Point(107, 379)
        Me.RateItem61.Name = "RateItem61"
        Me.RateItem61.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem61.Size = New System.Drawing.Size(50, 40)
        Me.RateItem61.TabIndex = 65
        Me.RateItem61.Visible = False
        'RateItem62
        Me.RateItem62.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem62.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem62.Location = New System.Drawing.Point(55, 379)
        Me.RateItem62.Name = "RateItem62"
        Me.RateItem62.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem62.Size = New System.Drawing.Size(50, 40)
        Me.RateItem62.TabIndex = 64
        Me.RateItem62.Visible = False
        'RateItem63
        Me.RateItem63.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem63.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem63.Location = New System.Drawing.Point(3, 379)
        Me.RateItem63.Name = "RateItem63"
        Me.RateItem63.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem63.Size = New System.Drawing.Size(50, 40)
        Me.RateItem63.TabIndex = 63
        Me.RateItem63.Visible = False
        'RateItem64
        Me.RateItem64.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem64.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem64.Location = New System.Drawing.Point(315, 337)
        Me.RateItem64.Name = "RateItem64"
        Me.RateItem64.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem64.Size = New System.Drawing.Size(50, 40)
        Me.RateItem64.TabIndex = 62
        Me.RateItem64.Visible = False
        'RateItem65
        Me.RateItem65.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem65.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem65.Location = New System.Drawing.Point(263, 337)
        Me.RateItem65.Name = "RateItem65"
        Me.RateItem65.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem65.Size = New System.Drawing.Size(50, 40)
        Me.RateItem65.TabIndex = 61
        Me.RateItem65.Visible = False
        'RateItem66
        Me.RateItem66.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem66.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem66.Location = New System.Drawing.Point(211, 337)
        Me.RateItem66.Name = "RateItem66"
        Me.RateItem66.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem66.Size = New System.Drawing.Size(50, 40)
        Me.RateItem66.TabIndex = 60
        Me.RateItem66.Visible = False
        'RateItem67
        Me.RateItem67.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem67.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem67.Location = New System.Drawing.Point(159, 337)
        Me.RateItem67.Name = "RateItem67"
        Me.RateItem67.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem67.Size = New System.Drawing.Size(50, 40)
        Me.RateItem67.TabIndex = 59
        Me.RateItem67.Visible = False
        'RateItem68
        Me.RateItem68.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem68.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem68.Location = New System.Drawing.Point(107, 337)
        Me.RateItem68.Name = "RateItem68"
        Me.RateItem68.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem68.Size = New System.Drawing.Size(50, 40)
        Me.RateItem68.TabIndex = 58
        Me.RateItem68.Visible = False
        'RateItem69
        Me.RateItem69.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem69.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem69.Location = New System.Drawing.Point(55, 337)
        Me.RateItem69.Name = "RateItem69"
        Me.RateItem69.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem69.Size = New System.Drawing.Size(50, 40)
        Me.RateItem69.TabIndex = 57
        Me.RateItem69.Visible = False
        'RateItem70
        Me.RateItem70.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem70.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem70.Location = New System.Drawing.Point(3, 337)
        Me.RateItem70.Name = "RateItem70"
        Me.RateItem70.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem70.Size = New System.Drawing.Size(50, 40)
        Me.RateItem70.TabIndex = 56
        Me.RateItem70.Visible = False
        'RateItem71
        Me.RateItem71.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem71.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem71.Location = New System.Drawing.Point(315, 295)
        Me.RateItem71.Name = "RateItem71"
        Me.RateItem71.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem71.Size = New System.Drawing.Size(50, 40)
        Me.RateItem71.TabIndex = 55
        Me.RateItem71.Visible = False
        'RateItem72
        Me.RateItem72.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem72.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem72.Location = New System.Drawing.Point(263, 295)
        Me.RateItem72.Name = "RateItem72"
        Me.RateItem72.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem72.Size = New System.Drawing.Size(50, 40)
        Me.RateItem72.TabIndex = 54
        Me.RateItem72.Visible = False
        'RateItem73
        Me.RateItem73.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem73.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem73.Location = New System.Drawing.Point(211, 295)
        Me.RateItem73.Name = "RateItem73"
        Me.RateItem73.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem73.Size = New System.Drawing.Size(50, 40)
        Me.RateItem73.TabIndex = 53
        Me.RateItem73.Visible = False
        'RateItem74
        Me.RateItem74.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem74.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem74.Location = New System.Drawing.Point(159, 295)
        Me.RateItem74.Name = "RateItem74"
        Me.RateItem74.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem74.Size = New System.Drawing.Size(50, 40)
        Me.RateItem74.TabIndex = 52
        Me.RateItem74.Visible = False
        'RateItem75
        Me.RateItem75.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem75.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem75.Location = New System.Drawing.Point(107, 295)
        Me.RateItem75.Name = "RateItem75"
        Me.RateItem75.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem75.Size = New System.Drawing.Size(50, 40)
        Me.RateItem75.TabIndex = 51
        Me.RateItem75.Visible = False
        'RateItem76
        Me.RateItem76.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem76.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem76.Location = New System.Drawing.Point(55, 295)
        Me.RateItem76.Name = "RateItem76"
        Me.RateItem76.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem76.Size = New System.Drawing.Size(50, 40)
        Me.RateItem76.TabIndex = 50
        Me.RateItem76.Visible = False
        'RateItem77
        Me.RateItem77.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem77.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem77.Location = New System.Drawing.Point(3, 295)
        Me.RateItem77.Name = "RateItem77"
        Me.RateItem77.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem77.Size = New System.Drawing.Size(50, 40)
        Me.RateItem77.TabIndex = 49
        Me.RateItem77.Visible = False
        'RateItem78
        Me.RateItem78.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem78.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem78.Location = New System.Drawing.Point(315, 253)
        Me.RateItem78.Name = "RateItem78"
        Me.RateItem78.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem78.Size = New System.Drawing.Size(50, 40)
        Me.RateItem78.TabIndex = 48
        Me.RateItem78.Visible = False
        'RateItem79
        Me.RateItem79.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem79.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem79.Location = New System.Drawing.Point(263, 253)
        Me.RateItem79.Name = "RateItem79"
        Me.RateItem79.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem79.Size = New System.Drawing.Size(50, 40)
        Me.RateItem79.TabIndex = 47
        Me.RateItem79.Visible = False
        'RateItem80
        Me.RateItem80.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem80.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem80.Location = New System.Drawing.Point(211, 253)
        Me.RateItem80.Name = "RateItem80"
        Me.RateItem80.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem80.Size = New System.Drawing.Size(50, 40)
        Me.RateItem80.TabIndex = 46
        Me.RateItem80.Visible = False
        'RateItem81
        Me.RateItem81.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem81.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem81.Location = New System.Drawing.Point(159, 253)
        Me.RateItem81.Name = "RateItem81"
        Me.RateItem81.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem81.Size = New System.Drawing.Size(50, 40)
        Me.RateItem81.TabIndex = 45
        Me.RateItem81.Visible = False
        'RateItem82
        Me.RateItem82.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem82.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem82.Location = New System.Drawing.Point(107, 253)
        Me.RateItem82.Name = "RateItem82"
        Me.RateItem82.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem82.Size = New System.Drawing.Size(50, 40)
        Me.RateItem82.TabIndex = 44
        Me.RateItem82.Visible = False
        'RateItem83
        Me.RateItem83.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem83.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem83.Location = New System.Drawing.Point(55, 253)
        Me.RateItem83.Name = "RateItem83"
        Me.RateItem83.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem83.Size = New System.Drawing.Size(50, 40)
        Me.RateItem83.TabIndex = 43
        Me.RateItem83.Visible = False
        'RateItem84
        Me.RateItem84.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem84.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem84.Location = New System.Drawing.Point(3, 253)
        Me.RateItem84.Name = "RateItem84"
        Me.RateItem84.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem84.Size = New System.Drawing.Size(50, 40)
        Me.RateItem84.TabIndex = 42
        Me.RateItem84.Visible = False
        'RateItem36
        Me.RateItem36.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem36.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem36.Location = New System.Drawing.Point(315, 211)
        Me.RateItem36.Name = "RateItem36"
        Me.RateItem36.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem36.Size = New System.Drawing.Size(50, 40)
        Me.RateItem36.TabIndex = 41
        Me.RateItem36.Visible = False
        'RateItem37
        Me.RateItem37.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem37.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem37.Location = New System.Drawing.Point(263, 211)
        Me.RateItem37.Name = "RateItem37"
        Me.RateItem37.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem37.Size = New System.Drawing.Size(50, 40)
        Me.RateItem37.TabIndex = 40
        Me.RateItem37.Visible = False
        'RateItem38
        Me.RateItem38.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem38.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem38.Location = New System.Drawing.Point(211, 211)
        Me.RateItem38.Name = "RateItem38"
        Me.RateItem38.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem38.Size = New System.Drawing.Size(50, 40)
        Me.RateItem38.TabIndex = 39
        Me.RateItem38.Visible = False
        'RateItem39
        Me.RateItem39.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem39.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem39.Location = New System.Drawing.Point(159, 211)
        Me.RateItem39.Name = "RateItem39"
        Me.RateItem39.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem39.Size = New System.Drawing.Size(50, 40)
        Me.RateItem39.TabIndex = 38
        Me.RateItem39.Visible = False
        'RateItem40
        Me.RateItem40.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem40.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem40.Location = New System.Drawing.Point(107, 211)
        Me.RateItem40.Name = "RateItem40"
        Me.RateItem40.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem40.Size = New System.Drawing.Size(50, 40)
        Me.RateItem40.TabIndex = 37
        Me.RateItem40.Visible = False
        'RateItem41
        Me.RateItem41.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem41.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem41.Location = New System.Drawing.Point(55, 211)
        Me.RateItem41.Name = "RateItem41"
        Me.RateItem41.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem41.Size = New System.Drawing.Size(50, 40)
        Me.RateItem41.TabIndex = 36
        Me.RateItem41.Visible = False
        'RateItem42
        Me.RateItem42.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem42.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem42.Location = New System.Drawing.Point(3, 211)
        Me.RateItem42.Name = "RateItem42"
        Me.RateItem42.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem42.Size = New System.Drawing.Size(50, 40)
        Me.RateItem42.TabIndex = 35
        Me.RateItem42.Visible = False
        'RateItem29
        Me.RateItem29.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem29.Location = New System.Drawing.Point(315, 169)
        Me.RateItem29.Name = "RateItem29"
        Me.RateItem29.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem29.Size = New System.Drawing.Size(50, 40)
        Me.RateItem29.TabIndex = 34
        Me.RateItem29.Visible = False
        'RateItem30
        Me.RateItem30.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem30.Location = New System.Drawing.Point(263, 169)
        Me.RateItem30.Name = "RateItem30"
        Me.RateItem30.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem30.Size = New System.Drawing.Size(50, 40)
        Me.RateItem30.TabIndex = 33
        Me.RateItem30.Visible = False
        'RateItem31
        Me.RateItem31.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem31.Location = New System.Drawing.Point(211, 169)
        Me.RateItem31.Name = "RateItem31"
        Me.RateItem31.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem31.Size = New System.Drawing.Size(50, 40)
        Me.RateItem31.TabIndex = 32
        Me.RateItem31.Visible = False
        'RateItem32
        Me.RateItem32.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem32.Location = New System.Drawing.Point(159, 169)
        Me.RateItem32.Name = "RateItem32"
        Me.RateItem32.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem32.Size = New System.Drawing.Size(50, 40)
        Me.RateItem32.TabIndex = 31
        Me.RateItem32.Visible = False
        'RateItem33
        Me.RateItem33.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem33.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem33.Location = New System.Drawing.Point(107, 169)
        Me.RateItem33.Name = "RateItem33"
        Me.RateItem33.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem33.Size = New System.Drawing.Size(50, 40)
        Me.RateItem33.TabIndex = 30
        Me.RateItem33.Visible = False
        'RateItem34
        Me.RateItem34.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem34.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem34.Location = New System.Drawing.Point(55, 169)
        Me.RateItem34.Name = "RateItem34"
        Me.RateItem34.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem34.Size = New System.Drawing.Size(50, 40)
        Me.RateItem34.TabIndex = 29
        Me.RateItem34.Visible = False
        'RateItem35
        Me.RateItem35.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem35.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem35.Location = New System.Drawing.Point(3, 169)
        Me.RateItem35.Name = "RateItem35"
        Me.RateItem35.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem35.Size = New System.Drawing.Size(50, 40)
        Me.RateItem35.TabIndex = 28
        Me.RateItem35.Visible = False
        'RateItem22
        Me.RateItem22.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem22.Location = New System.Drawing.Point(315, 127)
        Me.RateItem22.Name = "RateItem22"
        Me.RateItem22.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem22.Size = New System.Drawing.Size(50, 40)
        Me.RateItem22.TabIndex = 27
        Me.RateItem22.Visible = False
        'RateItem23
        Me.RateItem23.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem23.Location = New System.Drawing.Point(263, 127)
        Me.RateItem23.Name = "RateItem23"
        Me.RateItem23.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem23.Size = New System.Drawing.Size(50, 40)
        Me.RateItem23.TabIndex = 26
        Me.RateItem23.Visible = False
        'RateItem24
        Me.RateItem24.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem24.Location = New System.Drawing.Point(211, 127)
        Me.RateItem24.Name = "RateItem24"
        Me.RateItem24.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem24.Size = New System.Drawing.Size(50, 40)
        Me.RateItem24.TabIndex = 25
        Me.RateItem24.Visible = False
        'RateItem25
        Me.RateItem25.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem25.Location = New System.Drawing.Point(159, 127)
        Me.RateItem25.Name = "RateItem25"
        Me.RateItem25.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem25.Size = New System.Drawing.Size(50, 40)
        Me.RateItem25.TabIndex = 24
        Me.RateItem25.Visible = False
        'RateItem26
        Me.RateItem26.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem26.Location = New System.Drawing.Point(107, 127)
        Me.RateItem26.Name = "RateItem26"
        Me.RateItem26.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem26.Size = New System.Drawing.Size(50, 40)
        Me.RateItem26.TabIndex = 23
        Me.RateItem26.Visible = False
        'RateItem27
        Me.RateItem27.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem27.Location = New System.Drawing.Point(55, 127)
        Me.RateItem27.Name = "RateItem27"
        Me.RateItem27.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem27.Size = New System.Drawing.Size(50, 40)
        Me.RateItem27.TabIndex = 22
        Me.RateItem27.Visible = False
        'RateItem28
        Me.RateItem28.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem28.Location = New System.Drawing.Point(3, 127)
        Me.RateItem28.Name = "RateItem28"
        Me.RateItem28.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem28.Size = New System.Drawing.Size(50, 40)
        Me.RateItem28.TabIndex = 21
        Me.RateItem28.Visible = False
        'RateItem15
        Me.RateItem15.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem15.Location = New System.Drawing.Point(315, 85)
        Me.RateItem15.Name = "RateItem15"
        Me.RateItem15.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem15.Size = New System.Drawing.Size(50, 40)
        Me.RateItem15.TabIndex = 20
        Me.RateItem15.Visible = False
        'RateItem16
        Me.RateItem16.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem16.Location = New System.Drawing.Point(263, 85)
        Me.RateItem16.Name = "RateItem16"
        Me.RateItem16.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem16.Size = New System.Drawing.Size(50, 40)
        Me.RateItem16.TabIndex = 19
        Me.RateItem16.Visible = False
        'RateItem17
        Me.RateItem17.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem17.Location = New System.Drawing.Point(211, 85)
        Me.RateItem17.Name = "RateItem17"
        Me.RateItem17.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem17.Size = New System.Drawing.Size(50, 40)
        Me.RateItem17.TabIndex = 18
        Me.RateItem17.Visible = False
        'RateItem18
        Me.RateItem18.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem18.Location = New System.Drawing.Point(159, 85)
        Me.RateItem18.Name = "RateItem18"
        Me.RateItem18.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem18.Size = New System.Drawing.Size(50, 40)
        Me.RateItem18.TabIndex = 17
        Me.RateItem18.Visible = False
        'RateItem19
        Me.RateItem19.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem19.Location = New System.Drawing.Point(107, 85)
        Me.RateItem19.Name = "RateItem19"
        Me.RateItem19.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem19.Size = New System.Drawing.Size(50, 40)
        Me.RateItem19.TabIndex = 16
        Me.RateItem19.Visible = False
        'RateItem20
        Me.RateItem20.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem20.Location = New System.Drawing.Point(55, 85)
        Me.RateItem20.Name = "RateItem20"
        Me.RateItem20.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem20.Size = New System.Drawing.Size(50, 40)
        Me.RateItem20.TabIndex = 15
        Me.RateItem20.Visible = False
        'RateItem21
        Me.RateItem21.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem21.Location = New System.Drawing.Point(3, 85)
        Me.RateItem21.Name = "RateItem21"
        Me.RateItem21.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem21.Size = New System.Drawing.Size(50, 40)
        Me.RateItem21.TabIndex = 14
        Me.RateItem21.Visible = False
        'RateItem8
        Me.RateItem8.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem8.Location = New System.Drawing.Point(315, 43)
        Me.RateItem8.Name = "RateItem8"
        Me.RateItem8.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem8.Size = New System.Drawing.Size(50, 40)
        Me.RateItem8.TabIndex = 13
        Me.RateItem8.Visible = False
        'RateItem9
        Me.RateItem9.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem9.Location = New System.Drawing.Point(263, 43)
        Me.RateItem9.Name = "RateItem9"
        Me.RateItem9.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem9.Size = New System.Drawing.Size(50, 40)
        Me.RateItem9.TabIndex = 12
        Me.RateItem9.Visible = False
        'RateItem10
        Me.RateItem10.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem10.Location = New System.Drawing.Point(211, 43)
        Me.RateItem10.Name = "RateItem10"
        Me.RateItem10.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem10.Size = New System.Drawing.Size(50, 40)
        Me.RateItem10.TabIndex = 11
        Me.RateItem10.Visible = False
        'RateItem11
        Me.RateItem11.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem11.Location = New System.Drawing.Point(159, 43)
        Me.RateItem11.Name = "RateItem11"
        Me.RateItem11.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem11.Size = New System.Drawing.Size(50, 40)
        Me.RateItem11.TabIndex = 10
        Me.RateItem11.Visible = False
        'RateItem12
        Me.RateItem12.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem12.Location = New System.Drawing.Point(107, 43)
        Me.RateItem12.Name = "RateItem12"
        Me.RateItem12.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem12.Size = New System.Drawing.Size(50, 40)
        Me.RateItem12.TabIndex = 9
        Me.RateItem12.Visible = False
        'RateItem13
        Me.RateItem13.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem13.Location = New System.Drawing.Point(55, 43)
        Me.RateItem13.Name = "RateItem13"
        Me.RateItem13.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem13.Size = New System.Drawing.Size(50, 40)
        Me.RateItem13.TabIndex = 8
        Me.RateItem13.Visible = False
        'RateItem14
        Me.RateItem14.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem14.Location = New System.Drawing.Point(3, 43)
        Me.RateItem14.Name = "RateItem14"
        Me.RateItem14.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem14.Size = New System.Drawing.Size(50, 40)
        Me.RateItem14.TabIndex = 7
        Me.RateItem14.Visible = False
        'RateItem7
        Me.RateItem7.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem7.Location = New System.Drawing.Point(315, 1)
        Me.RateItem7.Name = "RateItem7"
        Me.RateItem7.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem7.Size = New System.Drawing.Size(50, 40)
        Me.RateItem7.TabIndex = 6
        Me.RateItem7.Visible = False
        'RateItem6
        Me.RateItem6.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem6.Location = New System.Drawing.Point(263, 1)
        Me.RateItem6.Name = "RateItem6"
        Me.RateItem6.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem6.Size = New System.Drawing.Size(50, 40)
        Me.RateItem6.TabIndex = 5
        Me.RateItem6.Visible = False
        'RateItem5
        Me.RateItem5.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem5.Location = New System.Drawing.Point(211, 1)
        Me.RateItem5.Name = "RateItem5"
        Me.RateItem5.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem5.Size = New System.Drawing.Size(50, 40)
        Me.RateItem5.TabIndex = 4
        Me.RateItem5.Visible = False
        'RateItem4
        Me.RateItem4.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem4.Location = New System.Drawing.Point(159, 1)
        Me.RateItem4.Name = "RateItem4"
        Me.RateItem4.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem4.Size = New System.Drawing.Size(50, 40)
        Me.RateItem4.TabIndex = 3
        Me.RateItem4.Visible = False
        'RateItem3
        Me.RateItem3.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem3.Location = New System.Drawing.Point(107, 1)
        Me.RateItem3.Name = "RateItem3"
        Me.RateItem3.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem3.Size = New System.Drawing.Size(50, 40)
        Me.RateItem3.TabIndex = 2
        Me.RateItem3.Visible = False
        'RateItem2
        Me.RateItem2.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem2.Location = New System.Drawing.Point(55, 1)
        Me.RateItem2.Name = "RateItem2"
        Me.RateItem2.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem2.Size = New System.Drawing.Size(50, 40)
        Me.RateItem2.TabIndex = 1
        Me.RateItem2.Visible = False
        'RateItem1
        Me.RateItem1.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.RateItem1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RateItem1.Location = New System.Drawing.Point(3, 1)
        Me.RateItem1.Name = "RateItem1"
        Me.RateItem1.Padding = New System.Windows.Forms.Padding(2)
        Me.RateItem1.Size = New System.Drawing.Size(50, 40)
        Me.RateItem1.TabIndex = 0
        Me.RateItem1.Visible = False
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(1, 32)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(368, 35)
        Me.Panel2.TabIndex = 1
        'Label8
        Me.Label8.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(315, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 31)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "六"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label7
        Me.Label7.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(263, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 31)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "五"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label6
        Me.Label6.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(211, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 31)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "四"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(159, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 31)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "三"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label4
        Me.Label4.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(107, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 31)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "二"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label3
        Me.Label3.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(55, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 31)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "一"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label2
        Me.Label2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 31)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "日"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.SlateBlue
        Me.Panel1.Controls.Add(Me.LabelT1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(368, 31)
        Me.Panel1.TabIndex = 0
        'LabelT1
        Me.LabelT1.AutoSize = True
        Me.LabelT1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT1.ForeColor = System.Drawing.Color.White
        Me.LabelT1.Location = New System.Drawing.Point(7, 8)
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Size = New System.Drawing.Size(245, 14)
        Me.LabelT1.TabIndex = 0
        Me.LabelT1.Text = "折扣类型名称——标准间【房价预览】"
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.BackgroundImage = CType(resources.GetObject("GroupBox1.BackgroundImage"), System.Drawing.Image)
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.ButtonX7)
        Me.GroupBox1.Controls.Add(Me.ButtonX5)
        Me.GroupBox1.Controls.Add(Me.ButtonX4)
        Me.GroupBox1.Controls.Add(Me.ButtonX3)
        Me.GroupBox1.Controls.Add(Me.ButtonX2)
        Me.GroupBox1.Controls.Add(Me.ButtonX1)
        Me.GroupBox1.Location = New System.Drawing.Point(-1, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1014, 56)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        'Panel3
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.ButtonX6)
        Me.Panel3.Controls.Add(Me.DateTime1)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(706, 17)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(305, 36)
        Me.Panel3.TabIndex = 12
        'ButtonX6
        Me.ButtonX6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX6.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX6.Location = New System.Drawing.Point(197, 2)
        Me.ButtonX6.Name = "ButtonX6"
        Me.ButtonX6.Size = New System.Drawing.Size(80, 26)
        Me.ButtonX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX6.TabIndex = 51
        Me.ButtonX6.Text = "刷新房价"
        'DateTime1
        Me.DateTime1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTime1.ButtonDropDown.Visible = True
        Me.DateTime1.CustomFormat = "yyyy-MM-dd"
        Me.DateTime1.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTime1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTime1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTime1.IsPopupCalendarOpen = False
        Me.DateTime1.Location = New System.Drawing.Point(75, 3)
        Me.DateTime1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.DateTime1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime1.MonthCalendar.ClearButtonVisible = True
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.TodayButtonVisible = True
        Me.DateTime1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime1.Name = "DateTime1"
        Me.DateTime1.Size = New System.Drawing.Size(117, 23)
        Me.DateTime1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime1.TabIndex = 49
        Me.DateTime1.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 14)
        Me.Label9.TabIndex = 50
        Me.Label9.Text = "起始日期："
        'ButtonX7
        Me.ButtonX7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX7.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX7.Location = New System.Drawing.Point(13, 18)
        Me.ButtonX7.Name = "ButtonX7"
        Me.ButtonX7.Size = New System.Drawing.Size(142, 26)
        Me.ButtonX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX7.TabIndex = 52
        Me.ButtonX7.Text = "重新生成代码房型价格"
        'ButtonX5
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX5.Location = New System.Drawing.Point(606, 18)
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Size = New System.Drawing.Size(80, 26)
        Me.ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX5.TabIndex = 12
        Me.ButtonX5.Text = "关闭 ESC"
        'ButtonX4
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX4.Location = New System.Drawing.Point(515, 18)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(80, 26)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX4.TabIndex = 11
        Me.ButtonX4.Text = "打印(&P)"
        'ButtonX3
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX3.Location = New System.Drawing.Point(399, 18)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(104, 26)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.TabIndex = 10
        Me.ButtonX3.Text = "3.删除折扣项目"
        'ButtonX2
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX2.Location = New System.Drawing.Point(286, 18)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(104, 26)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX2.TabIndex = 9
        Me.ButtonX2.Text = "2.编辑折扣项目"
        'ButtonX1
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX1.Location = New System.Drawing.Point(173, 18)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(104, 26)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 8
        Me.ButtonX1.Text = "1.添加折扣项目"
        'SuperTab1
        Me.SuperTab1.CausesValidation = False
        Me.SuperTab1.CloseButtonOnTabsAlwaysDisplayed = False
        Me.SuperTab1.ControlBox.CloseBox.Name = ""
        Me.SuperTab1.ControlBox.MenuBox.Name = ""
        Me.SuperTab1.ControlBox.Name = ""
        Me.SuperTab1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTab1.ControlBox.MenuBox, Me.SuperTab1.ControlBox.CloseBox})
        Me.SuperTab1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTab1.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTab1.Location = New System.Drawing.Point(0, 51)
        Me.SuperTab1.Name = "SuperTab1"
        Me.SuperTab1.ReorderTabsEnabled = True
        Me.SuperTab1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTab1.SelectedTabIndex = 1
        Me.SuperTab1.Size = New System.Drawing.Size(169, 562)
        Me.SuperTab1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SuperTab1.TabIndex = 11
        Me.SuperTab1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2})
        Me.SuperTab1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        Me.SuperTab1.Text = "SuperTab1"
        'SuperTabControlPanel2
        Me.SuperTabControlPanel2.Controls.Add(Me.ItemPanel2)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(169, 536)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
        'ItemPanel2
        Me.ItemPanel2.AutoScroll = True
        Me.ItemPanel2.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel2.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel2.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel2.BackgroundStyle.PaddingBottom = 3
        Me.ItemPanel2.BackgroundStyle.PaddingLeft = 5
        Me.ItemPanel2.BackgroundStyle.PaddingRight = 3
        Me.ItemPanel2.BackgroundStyle.PaddingTop = 3
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.FitButtonsToContainerWidth = True
        Me.ItemPanel2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel2.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(169, 536)
        Me.ItemPanel2.TabIndex = 2
        Me.ItemPanel2.Text = "ItemPanel2"
        'SuperTabItem2
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "价格代码"
        'SuperTabControlPanel1
        Me.SuperTabControlPanel1.Controls.Add(Me.ItemPanel1)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(169, 536)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        'SuperTabItem1
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "客房类型"
        'frmRoomRateList
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1047, 679)
        Me.Controls.Add(Me.SuperTab1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frmRoomRateList"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "折扣类型设置"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.PanelDay.ResumeLayout(False)
        Me.PanelRate.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SuperTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTab1.ResumeLayout(False)
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
