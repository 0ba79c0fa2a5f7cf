Partial Class frmRoomStateView
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuPopupA = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.入住登记MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员入住MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.临时锁房MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.预订登记MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineMenuItem0 = New System.Windows.Forms.ToolStripSeparator()
        Me.单据资料MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.账务处理MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.宾客续住MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.制宾客卡MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.宾客换房MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.宾客联房MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.客房留言MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.清扫完成MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.批量清扫MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.房吧入账MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.物品出租MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.设置维修房MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineMenuItemD = New System.Windows.Forms.ToolStripSeparator()
        Me.设置为脏房MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.客史记录查询MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.操作日志查询MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.发送退房请求MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.登记会员卡ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.刷新房态MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.RoomView1 = New TRoomView.RoomView()
        Me.ItemPanel5 = New DevComponents.DotNetBar.ItemPanel()
        Me.PanelN = New System.Windows.Forms.Panel()
        Me.LabelN = New System.Windows.Forms.Label()
        Me.LabelItem3 = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonT0 = New DevComponents.DotNetBar.ButtonItem()
        Me.ComboBox1 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.TextBox1 = New DevComponents.DotNetBar.TextBoxItem()
        Me.TextBox2 = New DevComponents.DotNetBar.TextBoxItem()
        Me.ButtonT2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonT3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonT5 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonT4 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonT6 = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.Progress1 = New DevComponents.DotNetBar.CircularProgressItem()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelRoomCount = New DevComponents.DotNetBar.LabelItem()
        Me.ButtonT1 = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.PanelType = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelS4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.ComboBox2 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboBox4 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.LabelS3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelS2 = New System.Windows.Forms.Label()
        Me.PanelLine1 = New System.Windows.Forms.Panel()
        Me.LabelS1 = New System.Windows.Forms.Label()
        Me.ButtonS1 = New System.Windows.Forms.Button()
        Me.ButtonS2 = New System.Windows.Forms.Button()
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.ToolText1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolText2 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ItemTitle1 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelT1 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelT2 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelT3 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelT4 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelT5 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelT6 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelT8 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelT9 = New DevComponents.DotNetBar.LabelItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.PanelRP = New System.Windows.Forms.Panel()
        Me.ButtonRP2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonRP1 = New DevComponents.DotNetBar.ButtonX()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ListViewRP = New ListViewDoubleBuffered()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListViewT2 = New ListViewDoubleBuffered()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListViewT1 = New ListViewDoubleBuffered()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.UctLableD0 = New HotelRoomT6.uctLable()
        Me.UctLableB0 = New HotelRoomT6.uctLable()
        Me.UctLableB9 = New HotelRoomT6.uctLable()
        Me.UctLableAB = New HotelRoomT6.uctLable()
        Me.UctLableAA = New HotelRoomT6.uctLable()
        Me.UctLableC2 = New HotelRoomT6.uctLable()
        Me.UctLableC4 = New HotelRoomT6.uctLable()
        Me.UctLableC1 = New HotelRoomT6.uctLable()
        Me.UctLableC3 = New HotelRoomT6.uctLable()
        Me.UctLableB4 = New HotelRoomT6.uctLable()
        Me.UctLableB8 = New HotelRoomT6.uctLable()
        Me.UctLableB3 = New HotelRoomT6.uctLable()
        Me.UctLableB7 = New HotelRoomT6.uctLable()
        Me.UctLableB2 = New HotelRoomT6.uctLable()
        Me.UctLableB6 = New HotelRoomT6.uctLable()
        Me.UctLableB1 = New HotelRoomT6.uctLable()
        Me.UctLableB5 = New HotelRoomT6.uctLable()
        Me.UctLableA9 = New HotelRoomT6.uctLable()
        Me.UctLableA0 = New HotelRoomT6.uctLable()
        Me.UctLableA1 = New HotelRoomT6.uctLable()
        Me.UctLableA7 = New HotelRoomT6.uctLable()
        Me.UctLableA2 = New HotelRoomT6.uctLable()
        Me.UctLableA4 = New HotelRoomT6.uctLable()
        Me.UctLableA8 = New HotelRoomT6.uctLable()
        Me.UctLableA3 = New HotelRoomT6.uctLable()
        Me.UctLableA6 = New HotelRoomT6.uctLable()
        Me.UctLableA5 = New HotelRoomT6.uctLable()
        Me.MenuPopupA.SuspendLayout()
        CType(Me.ItemPanel5, System.Windows.Forms.Control).SuspendLayout()
        Me.PanelN.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.PanelType.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ToolText1, System.Windows.Forms.Control).SuspendLayout()
        CType(Me.ToolText2, System.Windows.Forms.Control).SuspendLayout()
        Me.PanelRP.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuPopupA
        '
        Me.MenuPopupA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.入住登记MenuItem, Me.会员入住MenuItem, Me.临时锁房MenuItem, Me.LineMenuItem1, Me.预订登记MenuItem, Me.LineMenuItem0, Me.单据资料MenuItem, Me.账务处理MenuItem, Me.LineMenuItem2, Me.宾客续住MenuItem, Me.制宾客卡MenuItem, Me.LineMenuItem3, Me.宾客换房MenuItem, Me.宾客联房MenuItem, Me.客房留言MenuItem, Me.LineMenuItem4, Me.清扫完成MenuItem, Me.批量清扫MenuItem, Me.房吧入账MenuItem, Me.物品出租MenuItem, Me.设置维修房MenuItem, Me.LineMenuItemD, Me.设置为脏房MenuItem, Me.LineMenuItem5, Me.客史记录查询MenuItem, Me.操作日志查询MenuItem, Me.LineMenuItem7, Me.发送退房请求MenuItem, Me.LineMenuItem6, Me.登记会员卡ToolStripMenuItem, Me.刷新房态MenuItem})
        Me.MenuPopupA.Name = "MenuPopupA"
        Me.MenuPopupA.Size = New System.Drawing.Size(149, 542)
        Me.MenuPopupA.Text = "入住登记"
        '
        '入住登记MenuItem
        '
        Me.入住登记MenuItem.Name = "入住登记MenuItem"
        Me.入住登记MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.入住登记MenuItem.Text = "入住登记"
        '
        '会员入住MenuItem
        '
        Me.会员入住MenuItem.Name = "会员入住MenuItem"
        Me.会员入住MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.会员入住MenuItem.Text = "会员入住"
        '
        '临时锁房MenuItem
        '
        Me.临时锁房MenuItem.Name = "临时锁房MenuItem"
        Me.临时锁房MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.临时锁房MenuItem.Text = "临时锁房"
        '
        'LineMenuItem1
        '
        Me.LineMenuItem1.Name = "LineMenuItem1"
        Me.LineMenuItem1.Size = New System.Drawing.Size(145, 6)
        '
        '预订登记MenuItem
        '
        Me.预订登记MenuItem.Name = "预订登记MenuItem"
        Me.预订登记MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.预订登记MenuItem.Text = "预订登记"
        '
        'LineMenuItem0
        '
        Me.LineMenuItem0.Name = "LineMenuItem0"
        Me.LineMenuItem0.Size = New System.Drawing.Size(145, 6)
        '
        '单据资料MenuItem
        '
        Me.单据资料MenuItem.Name = "单据资料MenuItem"
        Me.单据资料MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.单据资料MenuItem.Text = "单据资料"
        '
        '账务处理MenuItem
        '
        Me.账务处理MenuItem.Name = "账务处理MenuItem"
        Me.账务处理MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.账务处理MenuItem.Text = "账务处理"
        '
        'LineMenuItem2
        '
        Me.LineMenuItem2.Name = "LineMenuItem2"
        Me.LineMenuItem2.Size = New System.Drawing.Size(145, 6)
        '
        '宾客续住MenuItem
        '
        Me.宾客续住MenuItem.Name = "宾客续住MenuItem"
        Me.宾客续住MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.宾客续住MenuItem.Text = "宾客续住"
        '
        '制宾客卡MenuItem
        '
        Me.制宾客卡MenuItem.Name = "制宾客卡MenuItem"
        Me.制宾客卡MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.制宾客卡MenuItem.Text = "制宾客卡"
        '
        'LineMenuItem3
        '
        Me.LineMenuItem3.Name = "LineMenuItem3"
        Me.LineMenuItem3.Size = New System.Drawing.Size(145, 6)
        '
        '宾客换房MenuItem
        '
        Me.宾客换房MenuItem.Name = "宾客换房MenuItem"
        Me.宾客换房MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.宾客换房MenuItem.Text = "宾客换房"
        '
        '宾客联房MenuItem
        '
        Me.宾客联房MenuItem.Name = "宾客联房MenuItem"
        Me.宾客联房MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.宾客联房MenuItem.Text = "宾客联房"
        '
        '客房留言MenuItem
        '
        Me.客房留言MenuItem.Name = "客房留言MenuItem"
        Me.客房留言MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.客房留言MenuItem.Text = "客房留言"
        '
        'LineMenuItem4
        '
        Me.LineMenuItem4.Name = "LineMenuItem4"
        Me.LineMenuItem4.Size = New System.Drawing.Size(145, 6)
        '
        '清扫完成MenuItem
        '
        Me.清扫完成MenuItem.Name = "清扫完成MenuItem"
        Me.清扫完成MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.清扫完成MenuItem.Text = "清扫完成"
        '
        '批量清扫MenuItem
        '
        Me.批量清扫MenuItem.Name = "批量清扫MenuItem"
        Me.批量清扫MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.批量清扫MenuItem.Text = "批量清扫"
        '
        '房吧入账MenuItem
        '
        Me.房吧入账MenuItem.Name = "房吧入账MenuItem"
        Me.房吧入账MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.房吧入账MenuItem.Text = "房吧入账"
        '
        '物品出租MenuItem
        '
        Me.物品出租MenuItem.Name = "物品出租MenuItem"
        Me.物品出租MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.物品出租MenuItem.Text = "物品出租"
        '
        '设置维修房MenuItem
        '
        Me.设置维修房MenuItem.Name = "设置维修房MenuItem"
        Me.设置维修房MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.设置维修房MenuItem.Text = "设置维修房"
        '
        'LineMenuItemD
        '
        Me.LineMenuItemD.Name = "LineMenuItemD"
        Me.LineMenuItemD.Size = New System.Drawing.Size(145, 6)
        '
        '设置为脏房MenuItem
        '
        Me.设置为脏房MenuItem.Name = "设置为脏房MenuItem"
        Me.设置为脏房MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.设置为脏房MenuItem.Text = "设置为脏房"
        '
        'LineMenuItem5
        '
        Me.LineMenuItem5.Name = "LineMenuItem5"
        Me.LineMenuItem5.Size = New System.Drawing.Size(145, 6)
        '
        '客史记录查询MenuItem
        '
        Me.客史记录查询MenuItem.Name = "客史记录查询MenuItem"
        Me.客史记录查询MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.客史记录查询MenuItem.Text = "客史记录查询"
        '
        '操作日志查询MenuItem
        '
        Me.操作日志查询MenuItem.Name = "操作日志查询MenuItem"
        Me.操作日志查询MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.操作日志查询MenuItem.Text = "操作日志查询"
        '
        'LineMenuItem7
        '
        Me.LineMenuItem7.Name = "LineMenuItem7"
        Me.LineMenuItem7.Size = New System.Drawing.Size(145, 6)
        '
        '发送退房请求MenuItem
        '
        Me.发送退房请求MenuItem.Name = "发送退房请求MenuItem"
        Me.发送退房请求MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.发送退房请求MenuItem.Text = "发送退房请求"
        '
        'LineMenuItem6
        '
        Me.LineMenuItem6.Name = "LineMenuItem6"
        Me.LineMenuItem6.Size = New System.Drawing.Size(145, 6)
        '
        '登记会员卡ToolStripMenuItem
        '
        Me.登记会员卡ToolStripMenuItem.Name = "登记会员卡ToolStripMenuItem"
        Me.登记会员卡ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.登记会员卡ToolStripMenuItem.Text = "登记会员卡"
        '
        '刷新房态MenuItem
        '
        Me.刷新房态MenuItem.Name = "刷新房态MenuItem"
        Me.刷新房态MenuItem.Size = New System.Drawing.Size(148, 22)
        Me.刷新房态MenuItem.Text = "刷新房态  F5"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'RoomView1
        '
        Me.RoomView1.AutoScroll = True
        Me.RoomView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.RoomView1.CausesValidation = False
        Me.RoomView1.Location = New System.Drawing.Point(236, 36)
        Me.RoomView1.MyPopupMenu = Me.MenuPopupA
        Me.RoomView1.Name = "RoomView1"
        Me.RoomView1.Size = New System.Drawing.Size(582, 309)
        Me.RoomView1.TabIndex = 0
        '
        'ItemPanel5
        '
        '
        '
        '
        Me.ItemPanel5.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel5.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel5.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel5.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel5.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel5.BackgroundStyle.PaddingLeft = -4
        Me.ItemPanel5.BackgroundStyle.PaddingTop = 3
        Me.ItemPanel5.ContainerControlProcessDialogKey = True
        Me.ItemPanel5.Controls.Add(Me.PanelN)
        Me.ItemPanel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel5.DragDropSupport = True
        Me.ItemPanel5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem3, Me.ButtonT0, Me.ComboBox1, Me.TextBox1, Me.TextBox2, Me.ButtonT2, Me.ButtonT3, Me.ButtonT5, Me.ButtonT4, Me.ButtonT6, Me.LabelItem2, Me.Progress1, Me.LabelItem1, Me.LabelRoomCount, Me.ButtonT1})
        Me.ItemPanel5.ItemSpacing = 5
        Me.ItemPanel5.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel5.Name = "ItemPanel5"
        Me.ItemPanel5.Size = New System.Drawing.Size(1359, 33)
        Me.ItemPanel5.TabIndex = 6
        Me.ItemPanel5.Text = "ItemPaneTop"
        '
        'PanelN
        '
        Me.PanelN.BackColor = System.Drawing.Color.Red
        Me.PanelN.Controls.Add(Me.LabelN)
        Me.PanelN.Location = New System.Drawing.Point(1106, 3)
        Me.PanelN.Name = "PanelN"
        Me.PanelN.Size = New System.Drawing.Size(127, 27)
        Me.PanelN.TabIndex = 10001
        Me.PanelN.Visible = False
        '
        'LabelN
        '
        Me.LabelN.BackColor = System.Drawing.Color.Transparent
        Me.LabelN.Font = New System.Drawing.Font("新宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelN.ForeColor = System.Drawing.Color.White
        Me.LabelN.Location = New System.Drawing.Point(5, 4)
        Me.LabelN.Name = "LabelN"
        Me.LabelN.Size = New System.Drawing.Size(118, 19)
        Me.LabelN.TabIndex = 0
        Me.LabelN.Text = "系统未夜审"
        Me.LabelN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelItem3
        '
        Me.LabelItem3.Name = "LabelItem3"
        '
        'ButtonT0
        '
        Me.ButtonT0.BeginGroup = True
        Me.ButtonT0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonT0.FixedSize = New System.Drawing.Size(88, 25)
        Me.ButtonT0.Name = "ButtonT0"
        Me.ButtonT0.SubItemsExpandWidth = 22
        Me.ButtonT0.Text = "客房属性查询"
        '
        'ComboBox1
        '
        Me.ComboBox1.AlwaysShowCaption = True
        Me.ComboBox1.BeginGroup = True
        Me.ComboBox1.Caption = "客源"
        Me.ComboBox1.ComboWidth = 100
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboBox1.DropDownHeight = 106
        Me.ComboBox1.ItemHeight = 16
        Me.ComboBox1.Name = "ComboBox1"
        '
        'TextBox1
        '
        Me.TextBox1.AlwaysShowCaption = True
        Me.TextBox1.BeginGroup = True
        Me.TextBox1.Caption = "房号"
        Me.TextBox1.FocusHighlightEnabled = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBox1.WatermarkColor = System.Drawing.SystemColors.GrayText
        Me.TextBox1.WatermarkImageAlignment = System.Drawing.ContentAlignment.TopLeft
        '
        'TextBox2
        '
        Me.TextBox2.AlwaysShowCaption = True
        Me.TextBox2.Caption = "单号"
        Me.TextBox2.FocusHighlightEnabled = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBox2.TextBoxWidth = 110
        Me.TextBox2.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'ButtonT2
        '
        Me.ButtonT2.BeginGroup = True
        Me.ButtonT2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonT2.FixedSize = New System.Drawing.Size(81, 25)
        Me.ButtonT2.Name = "ButtonT2"
        Me.ButtonT2.SubItemsExpandWidth = 14
        Me.ButtonT2.Text = " 刷新房态F5"
        '
        'ButtonT3
        '
        Me.ButtonT3.BeginGroup = True
        Me.ButtonT3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonT3.FixedSize = New System.Drawing.Size(82, 25)
        Me.ButtonT3.Name = "ButtonT3"
        Me.ButtonT3.SubItemsExpandWidth = 14
        Me.ButtonT3.Text = " 读门锁卡F4"
        '
        'ButtonT5
        '
        Me.ButtonT5.BeginGroup = True
        Me.ButtonT5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonT5.Name = "ButtonT5"
        Me.ButtonT5.Text = " 房态统计F1"
        '
        'ButtonT4
        '
        Me.ButtonT4.BeginGroup = True
        Me.ButtonT4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonT4.FixedSize = New System.Drawing.Size(68, 25)
        Me.ButtonT4.Name = "ButtonT4"
        Me.ButtonT4.SubItemsExpandWidth = 14
        Me.ButtonT4.Text = " 显示设置"
        '
        'ButtonT6
        '
        Me.ButtonT6.BeginGroup = True
        Me.ButtonT6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonT6.ForeColor = System.Drawing.Color.Red
        Me.ButtonT6.Name = "ButtonT6"
        Me.ButtonT6.SubItemsExpandWidth = 14
        Me.ButtonT6.Text = " 更新房态"
        Me.ButtonT6.Tooltip = "房态显示错误时点此处修正房态"
        '
        'LabelItem2
        '
        Me.LabelItem2.BeginGroup = True
        Me.LabelItem2.Name = "LabelItem2"
        '
        'Progress1
        '
        Me.Progress1.Diameter = 25
        Me.Progress1.Maximum = 10
        Me.Progress1.Name = "Progress1"
        Me.Progress1.PieBorderDark = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Progress1.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Spoke
        Me.Progress1.ProgressColor = System.Drawing.Color.Red
        Me.Progress1.Value = 1
        '
        'LabelItem1
        '
        Me.LabelItem1.Name = "LabelItem1"
        '
        'LabelRoomCount
        '
        Me.LabelRoomCount.BeginGroup = True
        Me.LabelRoomCount.Name = "LabelRoomCount"
        Me.LabelRoomCount.PaddingLeft = 6
        Me.LabelRoomCount.Text = " 房数: "
        '
        'ButtonT1
        '
        Me.ButtonT1.BeginGroup = True
        Me.ButtonT1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonT1.FixedSize = New System.Drawing.Size(55, 25)
        Me.ButtonT1.Name = "ButtonT1"
        Me.ButtonT1.SubItemsExpandWidth = 14
        Me.ButtonT1.Text = "  关闭"
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.PanelType)
        Me.PanelLeft.Controls.Add(Me.Panel1)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 33)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(227, 941)
        Me.PanelLeft.TabIndex = 8
        '
        'PanelType
        '
        Me.PanelType.AutoScroll = True
        Me.PanelType.BackColor = System.Drawing.Color.White
        Me.PanelType.CausesValidation = False
        Me.PanelType.Controls.Add(Me.UctLableD0)
        Me.PanelType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelType.Location = New System.Drawing.Point(0, 554)
        Me.PanelType.Name = "PanelType"
        Me.PanelType.Size = New System.Drawing.Size(227, 387)
        Me.PanelType.TabIndex = 14
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.UctLableB0)
        Me.Panel1.Controls.Add(Me.UctLableB9)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.UctLableAB)
        Me.Panel1.Controls.Add(Me.UctLableAA)
        Me.Panel1.Controls.Add(Me.LabelS4)
        Me.Panel1.Controls.Add(Me.UctLableC2)
        Me.Panel1.Controls.Add(Me.UctLableC4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.ItemPanel1)
        Me.Panel1.Controls.Add(Me.LabelS3)
        Me.Panel1.Controls.Add(Me.UctLableC1)
        Me.Panel1.Controls.Add(Me.UctLableC3)
        Me.Panel1.Controls.Add(Me.UctLableB4)
        Me.Panel1.Controls.Add(Me.UctLableB8)
        Me.Panel1.Controls.Add(Me.UctLableB3)
        Me.Panel1.Controls.Add(Me.UctLableB7)
        Me.Panel1.Controls.Add(Me.UctLableB2)
        Me.Panel1.Controls.Add(Me.UctLableB6)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.LabelS2)
        Me.Panel1.Controls.Add(Me.UctLableB1)
        Me.Panel1.Controls.Add(Me.UctLableB5)
        Me.Panel1.Controls.Add(Me.UctLableA9)
        Me.Panel1.Controls.Add(Me.PanelLine1)
        Me.Panel1.Controls.Add(Me.LabelS1)
        Me.Panel1.Controls.Add(Me.UctLableA0)
        Me.Panel1.Controls.Add(Me.UctLableA1)
        Me.Panel1.Controls.Add(Me.UctLableA7)
        Me.Panel1.Controls.Add(Me.UctLableA2)
        Me.Panel1.Controls.Add(Me.UctLableA4)
        Me.Panel1.Controls.Add(Me.UctLableA8)
        Me.Panel1.Controls.Add(Me.UctLableA3)
        Me.Panel1.Controls.Add(Me.UctLableA6)
        Me.Panel1.Controls.Add(Me.UctLableA5)
        Me.Panel1.Controls.Add(Me.ButtonS1)
        Me.Panel1.Controls.Add(Me.ButtonS2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(227, 554)
        Me.Panel1.TabIndex = 15
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Location = New System.Drawing.Point(4, 549)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(216, 1)
        Me.Panel5.TabIndex = 45
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(131, 531)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 15)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "可售/预订/总数"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelS4
        '
        Me.LabelS4.AutoSize = True
        Me.LabelS4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelS4.Location = New System.Drawing.Point(4, 532)
        Me.LabelS4.Name = "LabelS4"
        Me.LabelS4.Size = New System.Drawing.Size(31, 12)
        Me.LabelS4.TabIndex = 40
        Me.LabelS4.Text = "房型"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Location = New System.Drawing.Point(4, 455)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(216, 1)
        Me.Panel3.TabIndex = 36
        '
        'ItemPanel1
        '
        Me.ItemPanel1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.BackgroundStyle.MarginLeft = 2
        Me.ItemPanel1.BackgroundStyle.MarginRight = 2
        Me.ItemPanel1.BackgroundStyle.MarginTop = 4
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ComboBox2, Me.ComboBox4})
        Me.ItemPanel1.ItemSpacing = 5
        Me.ItemPanel1.Location = New System.Drawing.Point(0, 2)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(227, 31)
        Me.ItemPanel1.TabIndex = 14
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'ComboBox2
        '
        Me.ComboBox2.ComboWidth = 120
        Me.ComboBox2.DropDownHeight = 106
        Me.ComboBox2.ItemHeight = 16
        Me.ComboBox2.Name = "ComboBox2"
        '
        'ComboBox4
        '
        Me.ComboBox4.ComboWidth = 90
        Me.ComboBox4.DropDownHeight = 106
        Me.ComboBox4.ItemHeight = 16
        Me.ComboBox4.Name = "ComboBox4"
        '
        'LabelS3
        '
        Me.LabelS3.AutoSize = True
        Me.LabelS3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelS3.Location = New System.Drawing.Point(4, 437)
        Me.LabelS3.Name = "LabelS3"
        Me.LabelS3.Size = New System.Drawing.Size(31, 12)
        Me.LabelS3.TabIndex = 35
        Me.LabelS3.Text = "住中"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Location = New System.Drawing.Point(4, 270)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(216, 1)
        Me.Panel2.TabIndex = 26
        '
        'LabelS2
        '
        Me.LabelS2.AutoSize = True
        Me.LabelS2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelS2.Location = New System.Drawing.Point(4, 252)
        Me.LabelS2.Name = "LabelS2"
        Me.LabelS2.Size = New System.Drawing.Size(31, 12)
        Me.LabelS2.TabIndex = 25
        Me.LabelS2.Tag = " "
        Me.LabelS2.Text = "客源"
        '
        'PanelLine1
        '
        Me.PanelLine1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelLine1.Location = New System.Drawing.Point(4, 57)
        Me.PanelLine1.Name = "PanelLine1"
        Me.PanelLine1.Size = New System.Drawing.Size(216, 1)
        Me.PanelLine1.TabIndex = 14
        '
        'LabelS1
        '
        Me.LabelS1.AutoSize = True
        Me.LabelS1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelS1.Location = New System.Drawing.Point(4, 39)
        Me.LabelS1.Name = "LabelS1"
        Me.LabelS1.Size = New System.Drawing.Size(31, 12)
        Me.LabelS1.TabIndex = 14
        Me.LabelS1.Tag = "所有房态"
        Me.LabelS1.Text = "房态"
        '
        'ButtonS1
        '
        Me.ButtonS1.BackColor = System.Drawing.Color.White
        Me.ButtonS1.CausesValidation = False
        Me.ButtonS1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonS1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ButtonS1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightGray
        Me.ButtonS1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.ButtonS1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonS1.Location = New System.Drawing.Point(167, 248)
        Me.ButtonS1.Name = "ButtonS1"
        Me.ButtonS1.Size = New System.Drawing.Size(55, 24)
        Me.ButtonS1.TabIndex = 14
        Me.ButtonS1.TabStop = False
        Me.ButtonS1.Text = "清空"
        Me.ButtonS1.UseVisualStyleBackColor = False
        '
        'ButtonS2
        '
        Me.ButtonS2.BackColor = System.Drawing.Color.White
        Me.ButtonS2.CausesValidation = False
        Me.ButtonS2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonS2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ButtonS2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightGray
        Me.ButtonS2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.ButtonS2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonS2.Location = New System.Drawing.Point(167, 433)
        Me.ButtonS2.Name = "ButtonS2"
        Me.ButtonS2.Size = New System.Drawing.Size(55, 24)
        Me.ButtonS2.TabIndex = 43
        Me.ButtonS2.TabStop = False
        Me.ButtonS2.Text = "清空"
        Me.ButtonS2.UseVisualStyleBackColor = False
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter1.ExpandableControl = Me.PanelLeft
        Me.ExpandableSplitter1.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.ExpandableSplitter1.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.ExpandableSplitter1.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.ExpandableSplitter1.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ExpandableSplitter1.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandableSplitter1.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter1.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.ExpandableSplitter1.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ExpandableSplitter1.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.Location = New System.Drawing.Point(227, 33)
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Size = New System.Drawing.Size(8, 941)
        Me.ExpandableSplitter1.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.ExpandableSplitter1.TabIndex = 9
        Me.ExpandableSplitter1.TabStop = False
        '
        'ToolText1
        '
        Me.ToolText1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ToolText1.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ToolText1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ToolText1.Controls.Add(Me.ListViewT1)
        Me.ToolText1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ToolText1.Expanded = False
        Me.ToolText1.ExpandedBounds = New System.Drawing.Rectangle(179, 494, 425, 237)
        Me.ToolText1.Location = New System.Drawing.Point(179, 703)
        Me.ToolText1.Name = "ToolText1"
        Me.ToolText1.Size = New System.Drawing.Size(425, 28)
        Me.ToolText1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolText1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolText1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolText1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ToolText1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ToolText1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ToolText1.Style.GradientAngle = 90
        Me.ToolText1.TabIndex = 10
        Me.ToolText1.TitleHeight = 28
        Me.ToolText1.TitleStyle.BackColor1.Color = System.Drawing.Color.AntiqueWhite
        Me.ToolText1.TitleStyle.BackColor2.Color = System.Drawing.Color.Cyan
        Me.ToolText1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ToolText1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ToolText1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ToolText1.TitleStyle.GradientAngle = 90
        Me.ToolText1.TitleText = " 消息提醒内容...       双击查看消息内容"
        Me.ToolText1.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 26)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolText2
        '
        Me.ToolText2.CanvasColor = System.Drawing.SystemColors.Control
        Me.ToolText2.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ToolText2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ToolText2.Controls.Add(Me.ListViewT2)
        Me.ToolText2.DisabledBackColor = System.Drawing.Color.Empty
        Me.ToolText2.Expanded = False
        Me.ToolText2.ExpandedBounds = New System.Drawing.Rectangle(610, 494, 394, 237)
        Me.ToolText2.Location = New System.Drawing.Point(610, 703)
        Me.ToolText2.Name = "ToolText2"
        Me.ToolText2.Size = New System.Drawing.Size(394, 28)
        Me.ToolText2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolText2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolText2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolText2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ToolText2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ToolText2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ToolText2.Style.GradientAngle = 90
        Me.ToolText2.TabIndex = 11
        Me.ToolText2.TitleHeight = 28
        Me.ToolText2.TitleStyle.BackColor1.Color = System.Drawing.Color.AntiqueWhite
        Me.ToolText2.TitleStyle.BackColor2.Color = System.Drawing.Color.Cyan
        Me.ToolText2.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ToolText2.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ToolText2.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ToolText2.TitleStyle.GradientAngle = 90
        Me.ToolText2.TitleText = " 退房时间提醒...       双击进入客房账务"
        Me.ToolText2.Visible = False
        '
        'ItemTitle1
        '
        '
        '
        '
        Me.ItemTitle1.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemTitle1.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemTitle1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemTitle1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemTitle1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemTitle1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemTitle1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemTitle1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemTitle1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemTitle1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemTitle1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemTitle1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemTitle1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemTitle1.BackgroundStyle.PaddingLeft = 6
        Me.ItemTitle1.BackgroundStyle.PaddingTop = 6
        Me.ItemTitle1.ContainerControlProcessDialogKey = True
        Me.ItemTitle1.DragDropSupport = True
        Me.ItemTitle1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelT1, Me.LabelT2, Me.LabelT3, Me.LabelT4, Me.LabelT5, Me.LabelT6, Me.LabelT8, Me.LabelT9})
        Me.ItemTitle1.ItemSpacing = 12
        Me.ItemTitle1.Location = New System.Drawing.Point(238, 32)
        Me.ItemTitle1.Name = "ItemTitle1"
        Me.ItemTitle1.Size = New System.Drawing.Size(897, 27)
        Me.ItemTitle1.TabIndex = 12
        '
        'LabelT1
        '
        Me.LabelT1.ForeColor = System.Drawing.Color.Blue
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Text = "空房:"
        Me.LabelT1.Width = 60
        '
        'LabelT2
        '
        Me.LabelT2.ForeColor = System.Drawing.Color.Blue
        Me.LabelT2.Name = "LabelT2"
        Me.LabelT2.Text = "预订房:"
        Me.LabelT2.Width = 70
        '
        'LabelT3
        '
        Me.LabelT3.ForeColor = System.Drawing.Color.Blue
        Me.LabelT3.Name = "LabelT3"
        Me.LabelT3.Text = "在住房:"
        Me.LabelT3.Width = 70
        '
        'LabelT4
        '
        Me.LabelT4.ForeColor = System.Drawing.Color.Blue
        Me.LabelT4.Name = "LabelT4"
        Me.LabelT4.Text = "钟点房:"
        Me.LabelT4.Width = 70
        '
        'LabelT5
        '
        Me.LabelT5.ForeColor = System.Drawing.Color.Blue
        Me.LabelT5.Name = "LabelT5"
        Me.LabelT5.Text = "退客房:"
        Me.LabelT5.Width = 70
        '
        'LabelT6
        '
        Me.LabelT6.ForeColor = System.Drawing.Color.Blue
        Me.LabelT6.Name = "LabelT6"
        Me.LabelT6.Text = "维修房:"
        Me.LabelT6.Width = 70
        '
        'LabelT8
        '
        Me.LabelT8.ForeColor = System.Drawing.Color.Blue
        Me.LabelT8.Name = "LabelT8"
        Me.LabelT8.Text = "锁房:"
        Me.LabelT8.Width = 65
        '
        'LabelT9
        '
        Me.LabelT9.ForeColor = System.Drawing.Color.Blue
        Me.LabelT9.Name = "LabelT9"
        Me.LabelT9.Text = "长包房:"
        Me.LabelT9.Width = 65
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'PanelRP
        '
        Me.PanelRP.BackColor = System.Drawing.Color.DarkGray
        Me.PanelRP.Controls.Add(Me.ButtonRP2)
        Me.PanelRP.Controls.Add(Me.ButtonRP1)
        Me.PanelRP.Controls.Add(Me.ListViewRP)
        Me.PanelRP.Location = New System.Drawing.Point(0, 32)
        Me.PanelRP.Name = "PanelRP"
        Me.PanelRP.Size = New System.Drawing.Size(32, 5)
        Me.PanelRP.TabIndex = 13
        Me.PanelRP.Visible = False
        '
        'ButtonRP2
        '
        Me.ButtonRP2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonRP2.CausesValidation = False
        Me.ButtonRP2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonRP2.FocusCuesEnabled = False
        Me.ButtonRP2.Location = New System.Drawing.Point(84, 0)
        Me.ButtonRP2.Name = "ButtonRP2"
        Me.ButtonRP2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(0, 2, 0, 2)
        Me.ButtonRP2.Size = New System.Drawing.Size(79, 26)
        Me.ButtonRP2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonRP2.TabIndex = 13
        Me.ButtonRP2.TabStop = False
        Me.ButtonRP2.Text = "确 定"
        '
        'ButtonRP1
        '
        Me.ButtonRP1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonRP1.CausesValidation = False
        Me.ButtonRP1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonRP1.FocusCuesEnabled = False
        Me.ButtonRP1.Location = New System.Drawing.Point(0, 0)
        Me.ButtonRP1.Name = "ButtonRP1"
        Me.ButtonRP1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2, 0, 2, 0)
        Me.ButtonRP1.Size = New System.Drawing.Size(85, 26)
        Me.ButtonRP1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonRP1.TabIndex = 12
        Me.ButtonRP1.TabStop = False
        Me.ButtonRP1.Text = "清空选择"
        '
        'Timer2
        '
        Me.Timer2.Interval = 30
        '
        'ListViewRP
        '
        Me.ListViewRP.AllowColumnReorder = True
        Me.ListViewRP.BackColor = System.Drawing.Color.White
        Me.ListViewRP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewRP.CheckBoxes = True
        Me.ListViewRP.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10})
        Me.ListViewRP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewRP.FullRowSelect = True
        Me.ListViewRP.GridLines = True
        Me.ListViewRP.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewRP.HideSelection = False
        Me.ListViewRP.Location = New System.Drawing.Point(1, 26)
        Me.ListViewRP.MultiSelect = False
        Me.ListViewRP.Name = "ListViewRP"
        Me.ListViewRP.Size = New System.Drawing.Size(161, 274)
        Me.ListViewRP.SmallImageList = Me.ImageList1
        Me.ListViewRP.TabIndex = 11
        Me.ListViewRP.UseCompatibleStateImageBehavior = False
        Me.ListViewRP.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "客房类型"
        Me.ColumnHeader10.Width = 134
        '
        'ListViewT2
        '
        Me.ListViewT2.AllowColumnReorder = True
        Me.ListViewT2.BackColor = System.Drawing.Color.White
        Me.ListViewT2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewT2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader9, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ListViewT2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewT2.FullRowSelect = True
        Me.ListViewT2.GridLines = True
        Me.ListViewT2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewT2.HideSelection = False
        Me.ListViewT2.Location = New System.Drawing.Point(2, 29)
        Me.ListViewT2.MultiSelect = False
        Me.ListViewT2.Name = "ListViewT2"
        Me.ListViewT2.Size = New System.Drawing.Size(390, 206)
        Me.ListViewT2.SmallImageList = Me.ImageList1
        Me.ListViewT2.TabIndex = 9
        Me.ListViewT2.UseCompatibleStateImageBehavior = False
        Me.ListViewT2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "类型"
        Me.ColumnHeader5.Width = 40
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "房号"
        Me.ColumnHeader6.Width = 45
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "宾客名称"
        Me.ColumnHeader9.Width = 90
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "预离时间"
        Me.ColumnHeader7.Width = 111
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "剩余时间"
        Me.ColumnHeader8.Width = 80
        '
        'ListViewT1
        '
        Me.ListViewT1.AllowColumnReorder = True
        Me.ListViewT1.BackColor = System.Drawing.Color.White
        Me.ListViewT1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewT1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListViewT1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewT1.FullRowSelect = True
        Me.ListViewT1.GridLines = True
        Me.ListViewT1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewT1.HideSelection = False
        Me.ListViewT1.Location = New System.Drawing.Point(2, 29)
        Me.ListViewT1.MultiSelect = False
        Me.ListViewT1.Name = "ListViewT1"
        Me.ListViewT1.Size = New System.Drawing.Size(421, 206)
        Me.ListViewT1.SmallImageList = Me.ImageList1
        Me.ListViewT1.TabIndex = 9
        Me.ListViewT1.UseCompatibleStateImageBehavior = False
        Me.ListViewT1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "类型"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "房号"
        Me.ColumnHeader2.Width = 45
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "消息时间"
        Me.ColumnHeader3.Width = 130
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "消息内容"
        Me.ColumnHeader4.Width = 183
        '
        'UctLableD0
        '
        Me.UctLableD0.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableD0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableD0.Location = New System.Drawing.Point(5, 2)
        Me.UctLableD0.Name = "UctLableD0"
        Me.UctLableD0.Size = New System.Drawing.Size(217, 26)
        Me.UctLableD0.TabIndex = 38
        '
        'UctLableB0
        '
        Me.UctLableB0.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableB0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableB0.Location = New System.Drawing.Point(108, 398)
        Me.UctLableB0.Name = "UctLableB0"
        Me.UctLableB0.Size = New System.Drawing.Size(114, 26)
        Me.UctLableB0.TabIndex = 47
        '
        'UctLableB9
        '
        Me.UctLableB9.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableB9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableB9.Location = New System.Drawing.Point(5, 398)
        Me.UctLableB9.Name = "UctLableB9"
        Me.UctLableB9.Size = New System.Drawing.Size(99, 26)
        Me.UctLableB9.TabIndex = 46
        '
        'UctLableAB
        '
        Me.UctLableAB.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableAB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableAB.Location = New System.Drawing.Point(108, 154)
        Me.UctLableAB.Name = "UctLableAB"
        Me.UctLableAB.Size = New System.Drawing.Size(114, 26)
        Me.UctLableAB.TabIndex = 42
        '
        'UctLableAA
        '
        Me.UctLableAA.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableAA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableAA.Location = New System.Drawing.Point(108, 124)
        Me.UctLableAA.Name = "UctLableAA"
        Me.UctLableAA.Size = New System.Drawing.Size(114, 26)
        Me.UctLableAA.TabIndex = 41
        '
        'UctLableC2
        '
        Me.UctLableC2.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableC2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableC2.Location = New System.Drawing.Point(5, 493)
        Me.UctLableC2.Name = "UctLableC2"
        Me.UctLableC2.Size = New System.Drawing.Size(99, 26)
        Me.UctLableC2.TabIndex = 39
        '
        'UctLableC4
        '
        Me.UctLableC4.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableC4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableC4.Location = New System.Drawing.Point(108, 493)
        Me.UctLableC4.Name = "UctLableC4"
        Me.UctLableC4.Size = New System.Drawing.Size(114, 26)
        Me.UctLableC4.TabIndex = 38
        '
        'UctLableC1
        '
        Me.UctLableC1.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableC1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableC1.Location = New System.Drawing.Point(5, 463)
        Me.UctLableC1.Name = "UctLableC1"
        Me.UctLableC1.Size = New System.Drawing.Size(99, 26)
        Me.UctLableC1.TabIndex = 37
        '
        'UctLableC3
        '
        Me.UctLableC3.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableC3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableC3.Location = New System.Drawing.Point(108, 463)
        Me.UctLableC3.Name = "UctLableC3"
        Me.UctLableC3.Size = New System.Drawing.Size(114, 26)
        Me.UctLableC3.TabIndex = 34
        '
        'UctLableB4
        '
        Me.UctLableB4.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableB4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableB4.Location = New System.Drawing.Point(5, 368)
        Me.UctLableB4.Name = "UctLableB4"
        Me.UctLableB4.Size = New System.Drawing.Size(99, 26)
        Me.UctLableB4.TabIndex = 33
        '
        'UctLableB8
        '
        Me.UctLableB8.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableB8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableB8.Location = New System.Drawing.Point(108, 368)
        Me.UctLableB8.Name = "UctLableB8"
        Me.UctLableB8.Size = New System.Drawing.Size(114, 26)
        Me.UctLableB8.TabIndex = 32
        '
        'UctLableB3
        '
        Me.UctLableB3.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableB3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableB3.Location = New System.Drawing.Point(5, 338)
        Me.UctLableB3.Name = "UctLableB3"
        Me.UctLableB3.Size = New System.Drawing.Size(99, 26)
        Me.UctLableB3.TabIndex = 31
        '
        'UctLableB7
        '
        Me.UctLableB7.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableB7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableB7.Location = New System.Drawing.Point(108, 338)
        Me.UctLableB7.Name = "UctLableB7"
        Me.UctLableB7.Size = New System.Drawing.Size(114, 26)
        Me.UctLableB7.TabIndex = 30
        '
        'UctLableB2
        '
        Me.UctLableB2.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableB2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableB2.Location = New System.Drawing.Point(5, 308)
        Me.UctLableB2.Name = "UctLableB2"
        Me.UctLableB2.Size = New System.Drawing.Size(99, 26)
        Me.UctLableB2.TabIndex = 29
        '
        'UctLableB6
        '
        Me.UctLableB6.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableB6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableB6.Location = New System.Drawing.Point(108, 308)
        Me.UctLableB6.Name = "UctLableB6"
        Me.UctLableB6.Size = New System.Drawing.Size(114, 26)
        Me.UctLableB6.TabIndex = 28
        '
        'UctLableB1
        '
        Me.UctLableB1.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableB1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableB1.Location = New System.Drawing.Point(5, 278)
        Me.UctLableB1.Name = "UctLableB1"
        Me.UctLableB1.Size = New System.Drawing.Size(99, 26)
        Me.UctLableB1.TabIndex = 27
        '
        'UctLableB5
        '
        Me.UctLableB5.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableB5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableB5.Location = New System.Drawing.Point(108, 278)
        Me.UctLableB5.Name = "UctLableB5"
        Me.UctLableB5.Size = New System.Drawing.Size(114, 26)
        Me.UctLableB5.TabIndex = 24
        '
        'UctLableA9
        '
        Me.UctLableA9.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableA9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableA9.Location = New System.Drawing.Point(108, 214)
        Me.UctLableA9.Name = "UctLableA9"
        Me.UctLableA9.Size = New System.Drawing.Size(114, 26)
        Me.UctLableA9.TabIndex = 23
        '
        'UctLableA0
        '
        Me.UctLableA0.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableA0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableA0.Location = New System.Drawing.Point(5, 64)
        Me.UctLableA0.Name = "UctLableA0"
        Me.UctLableA0.Size = New System.Drawing.Size(99, 26)
        Me.UctLableA0.TabIndex = 22
        '
        'UctLableA1
        '
        Me.UctLableA1.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableA1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableA1.Location = New System.Drawing.Point(108, 64)
        Me.UctLableA1.Name = "UctLableA1"
        Me.UctLableA1.Size = New System.Drawing.Size(114, 26)
        Me.UctLableA1.TabIndex = 14
        '
        'UctLableA7
        '
        Me.UctLableA7.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableA7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableA7.Location = New System.Drawing.Point(108, 184)
        Me.UctLableA7.Name = "UctLableA7"
        Me.UctLableA7.Size = New System.Drawing.Size(114, 26)
        Me.UctLableA7.TabIndex = 21
        '
        'UctLableA2
        '
        Me.UctLableA2.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableA2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableA2.Location = New System.Drawing.Point(5, 94)
        Me.UctLableA2.Name = "UctLableA2"
        Me.UctLableA2.Size = New System.Drawing.Size(99, 26)
        Me.UctLableA2.TabIndex = 15
        '
        'UctLableA4
        '
        Me.UctLableA4.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableA4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableA4.Location = New System.Drawing.Point(5, 124)
        Me.UctLableA4.Name = "UctLableA4"
        Me.UctLableA4.Size = New System.Drawing.Size(99, 26)
        Me.UctLableA4.TabIndex = 16
        '
        'UctLableA8
        '
        Me.UctLableA8.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableA8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableA8.Location = New System.Drawing.Point(5, 214)
        Me.UctLableA8.Name = "UctLableA8"
        Me.UctLableA8.Size = New System.Drawing.Size(99, 26)
        Me.UctLableA8.TabIndex = 20
        '
        'UctLableA3
        '
        Me.UctLableA3.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableA3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableA3.Location = New System.Drawing.Point(108, 94)
        Me.UctLableA3.Name = "UctLableA3"
        Me.UctLableA3.Size = New System.Drawing.Size(114, 26)
        Me.UctLableA3.TabIndex = 17
        '
        'UctLableA6
        '
        Me.UctLableA6.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableA6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableA6.Location = New System.Drawing.Point(5, 184)
        Me.UctLableA6.Name = "UctLableA6"
        Me.UctLableA6.Size = New System.Drawing.Size(99, 26)
        Me.UctLableA6.TabIndex = 18
        '
        'UctLableA5
        '
        Me.UctLableA5.BackColor = System.Drawing.Color.GhostWhite
        Me.UctLableA5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UctLableA5.Location = New System.Drawing.Point(5, 154)
        Me.UctLableA5.Name = "UctLableA5"
        Me.UctLableA5.Size = New System.Drawing.Size(99, 26)
        Me.UctLableA5.TabIndex = 19
        '
        'frmRoomStateView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1359, 974)
        Me.Controls.Add(Me.PanelRP)
        Me.Controls.Add(Me.ItemTitle1)
        Me.Controls.Add(Me.ToolText2)
        Me.Controls.Add(Me.ToolText1)
        Me.Controls.Add(Me.ExpandableSplitter1)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.ItemPanel5)
        Me.Controls.Add(Me.RoomView1)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frmRoomStateView"
        Me.ShowIcon = False
        Me.Text = "客房实时房态图"
        Me.MenuPopupA.ResumeLayout(False)
        CType(Me.ItemPanel5, System.Windows.Forms.Control).ResumeLayout(False)
        Me.PanelN.ResumeLayout(False)
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelType.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ToolText1, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.ToolText2, System.Windows.Forms.Control).ResumeLayout(False)
        Me.PanelRP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
