Partial Class frmNightCheck
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl1 = New DevComponents.DotNetBar.SuperTabControl
        Me.TabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonA1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonA2 = New DevComponents.DotNetBar.ButtonX
        Me.DateTimeA1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.DateTimeA2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem
        Me.TabItem1 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.TabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.TabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxB1 = New System.Windows.Forms.GroupBox
        Me.ButtonB4 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB2 = New DevComponents.DotNetBar.ButtonX
        Me.Label2 = New System.Windows.Forms.Label
        Me.DateTimeB1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.DateTimeB2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonB1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB3 = New DevComponents.DotNetBar.ButtonX
        Me.GroupBoxB2 = New System.Windows.Forms.GroupBox
        Me.ListView1 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader49 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader40 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader36 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader37 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader41 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader45 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader46 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader48 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabItem2 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel6 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxF1 = New System.Windows.Forms.GroupBox
        Me.ButtonF3 = New DevComponents.DotNetBar.ButtonX
        Me.Label21 = New System.Windows.Forms.Label
        Me.DateTimeF2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.ButtonF1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonF2 = New DevComponents.DotNetBar.ButtonX
        Me.Label20 = New System.Windows.Forms.Label
        Me.DateTimeF1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.GroupBoxF2 = New System.Windows.Forms.GroupBox
        Me.ListView6 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.TabItem6 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxE1 = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.DateTimeE1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.DateTimeE2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Label7 = New System.Windows.Forms.Label
        Me.ButtonE1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonE2 = New DevComponents.DotNetBar.ButtonX
        Me.GroupBoxE2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBoxE3 = New System.Windows.Forms.GroupBox
        Me.ListView4 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.GroupBoxE4 = New System.Windows.Forms.GroupBox
        Me.ListView5 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.TabItem5 = New DevComponents.DotNetBar.SuperTabItem
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.ItemPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DateTimeA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeA2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel2.SuspendLayout()
        Me.GroupBoxB1.SuspendLayout()
        CType(Me.DateTimeB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeB2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxB2.SuspendLayout()
        Me.TabControlPanel6.SuspendLayout()
        Me.GroupBoxF1.SuspendLayout()
        CType(Me.DateTimeF2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeF1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxF2.SuspendLayout()
        Me.TabControlPanel5.SuspendLayout()
        Me.GroupBoxE1.SuspendLayout()
        CType(Me.DateTimeE1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeE2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxE2.SuspendLayout()
        Me.GroupBoxE3.SuspendLayout()
        Me.GroupBoxE4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.TabControl1.ControlBox.MenuBox.Name = ""
        Me.TabControl1.ControlBox.Name = ""
        Me.TabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TabControl1.ControlBox.MenuBox, Me.TabControl1.ControlBox.CloseBox})
        Me.TabControl1.Controls.Add(Me.TabControlPanel1)
        Me.TabControl1.Controls.Add(Me.TabControlPanel5)
        Me.TabControl1.Controls.Add(Me.TabControlPanel2)
        Me.TabControl1.Controls.Add(Me.TabControlPanel3)
        Me.TabControl1.Controls.Add(Me.TabControlPanel4)
        Me.TabControl1.Controls.Add(Me.TabControlPanel6)
        Me.TabControl1.FixedTabSize = New System.Drawing.Size(110, 30)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.ReorderTabsEnabled = False
        Me.TabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.SelectedTabIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1213, 487)
        Me.TabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.TabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TabItem1, Me.TabItem2, Me.TabItem5, Me.TabItem6})
        Me.TabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        Me.TabControl1.TabVerticalSpacing = 5
        Me.TabControl1.Text = "SuperTabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.ItemPanel1)
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(112, 0)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Size = New System.Drawing.Size(1101, 487)
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem1
        '
        'ItemPanel1
        '
        '
        '
        '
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
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Controls.Add(Me.Panel1)
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
        Me.ItemPanel1.Location = New System.Drawing.Point(3, 3)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(1050, 457)
        Me.ItemPanel1.TabIndex = 0
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ButtonX2)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.ButtonX1)
        Me.Panel1.Controls.Add(Me.ButtonA1)
        Me.Panel1.Controls.Add(Me.ButtonA2)
        Me.Panel1.Controls.Add(Me.DateTimeA1)
        Me.Panel1.Controls.Add(Me.DateTimeA2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(982, 452)
        Me.Panel1.TabIndex = 0
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(508, 359)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(125, 28)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX2.TabIndex = 57
        Me.ButtonX2.Text = "扫描营业日报表调整"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.Location = New System.Drawing.Point(90, 260)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(511, 14)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "4.夜审确认后,酒店日期和系统日期相同;如无特殊情况,酒店日期不大于系统日期."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.Location = New System.Drawing.Point(90, 234)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(420, 14)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "3.对于凌晨入住的房间,当日中午如果没过房费,夜审自动补过房租."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(90, 208)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(280, 14)
        Me.Label17.TabIndex = 54
        Me.Label17.Text = "2.对于钟点房,免费房,自用房夜审不过房费."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(62, 182)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(602, 14)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "注: 1.夜审主要完成住客房的房费入账,对预期退房未退的房间自动续住一天,更改酒店系统日期."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(62, 145)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(203, 14)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "4.打印夜审相关报表(此项可选)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(62, 118)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(273, 14)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "3.夜审确认(生成当日营业报表和当天房租)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(62, 91)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(420, 14)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "2.检查已结账项目,检查是否有非平衡账目,检查前台收银是否正确."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(62, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(280, 14)
        Me.Label12.TabIndex = 49
        Me.Label12.Text = "1.夜审前审核所有在住的客房价格是否正确."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(280, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(155, 16)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "夜 审 操 作 说 明"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(127, 410)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(392, 14)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "注:夜审确认提交后1个小时内不处理重复提交的夜审确认请求."
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(346, 359)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(125, 28)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX1.TabIndex = 46
        Me.ButtonX1.Text = "重新生成夜审报表"
        '
        'ButtonA1
        '
        Me.ButtonA1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonA1.Location = New System.Drawing.Point(346, 316)
        Me.ButtonA1.Name = "ButtonA1"
        Me.ButtonA1.Size = New System.Drawing.Size(89, 28)
        Me.ButtonA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonA1.TabIndex = 40
        Me.ButtonA1.Text = "夜审确认"
        '
        'ButtonA2
        '
        Me.ButtonA2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonA2.Location = New System.Drawing.Point(475, 316)
        Me.ButtonA2.Name = "ButtonA2"
        Me.ButtonA2.Size = New System.Drawing.Size(89, 28)
        Me.ButtonA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonA2.TabIndex = 39
        Me.ButtonA2.Text = "关闭 ESC"
        '
        'DateTimeA1
        '
        '
        '
        '
        Me.DateTimeA1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeA1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeA1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeA1.ButtonDropDown.Visible = True
        Me.DateTimeA1.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeA1.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTimeA1.Enabled = False
        Me.DateTimeA1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimeA1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeA1.IsPopupCalendarOpen = False
        Me.DateTimeA1.Location = New System.Drawing.Point(198, 318)
        '
        '
        '
        Me.DateTimeA1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeA1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeA1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeA1.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTimeA1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeA1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeA1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeA1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeA1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeA1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeA1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeA1.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeA1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeA1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeA1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeA1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeA1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeA1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeA1.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeA1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeA1.Name = "DateTimeA1"
        Me.DateTimeA1.Size = New System.Drawing.Size(126, 23)
        Me.DateTimeA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeA1.TabIndex = 43
        Me.DateTimeA1.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'DateTimeA2
        '
        '
        '
        '
        Me.DateTimeA2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeA2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeA2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeA2.ButtonDropDown.Visible = True
        Me.DateTimeA2.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeA2.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTimeA2.Enabled = False
        Me.DateTimeA2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimeA2.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeA2.IsPopupCalendarOpen = False
        Me.DateTimeA2.Location = New System.Drawing.Point(198, 361)
        '
        '
        '
        Me.DateTimeA2.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeA2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeA2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeA2.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTimeA2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeA2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeA2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeA2.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeA2.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeA2.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeA2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeA2.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeA2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeA2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeA2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeA2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeA2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeA2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeA2.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeA2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeA2.Name = "DateTimeA2"
        Me.DateTimeA2.Size = New System.Drawing.Size(126, 23)
        Me.DateTimeA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeA2.TabIndex = 42
        Me.DateTimeA2.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(125, 366)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 14)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "系统日期:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(126, 323)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 14)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "酒店日期:"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel1
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'TabItem1
        '
        Me.TabItem1.AttachedControl = Me.TabControlPanel1
        Me.TabItem1.GlobalItem = False
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "夜审处理"
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel3.Location = New System.Drawing.Point(112, 0)
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Size = New System.Drawing.Size(1101, 487)
        Me.TabControlPanel3.TabIndex = 0
        '
        'TabControlPanel4
        '
        Me.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel4.Location = New System.Drawing.Point(112, 0)
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Size = New System.Drawing.Size(1101, 487)
        Me.TabControlPanel4.TabIndex = 0
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.GroupBoxB1)
        Me.TabControlPanel2.Controls.Add(Me.GroupBoxB2)
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(112, 0)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Size = New System.Drawing.Size(1101, 487)
        Me.TabControlPanel2.TabIndex = 0
        Me.TabControlPanel2.TabItem = Me.TabItem2
        '
        'GroupBoxB1
        '
        Me.GroupBoxB1.BackgroundImage = My.Resources.Resources.subtitle
        Me.GroupBoxB1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBoxB1.Controls.Add(Me.ButtonB4)
        Me.GroupBoxB1.Controls.Add(Me.ButtonB2)
        Me.GroupBoxB1.Controls.Add(Me.Label2)
        Me.GroupBoxB1.Controls.Add(Me.DateTimeB1)
        Me.GroupBoxB1.Controls.Add(Me.DateTimeB2)
        Me.GroupBoxB1.Controls.Add(Me.Label1)
        Me.GroupBoxB1.Controls.Add(Me.ButtonB1)
        Me.GroupBoxB1.Controls.Add(Me.ButtonB3)
        Me.GroupBoxB1.Location = New System.Drawing.Point(3, -5)
        Me.GroupBoxB1.Name = "GroupBoxB1"
        Me.GroupBoxB1.Size = New System.Drawing.Size(863, 54)
        Me.GroupBoxB1.TabIndex = 13
        Me.GroupBoxB1.TabStop = False
        '
        'ButtonB4
        '
        Me.ButtonB4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB4.Location = New System.Drawing.Point(424, 16)
        Me.ButtonB4.Name = "ButtonB4"
        Me.ButtonB4.Size = New System.Drawing.Size(79, 28)
        Me.ButtonB4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB4.TabIndex = 40
        Me.ButtonB4.Text = "查 询"
        '
        'ButtonB2
        '
        Me.ButtonB2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB2.Location = New System.Drawing.Point(616, 16)
        Me.ButtonB2.Name = "ButtonB2"
        Me.ButtonB2.Size = New System.Drawing.Size(76, 28)
        Me.ButtonB2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB2.TabIndex = 39
        Me.ButtonB2.Text = "打 印"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(189, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "当前时间:"
        '
        'DateTimeB1
        '
        '
        '
        '
        Me.DateTimeB1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeB1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeB1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeB1.ButtonDropDown.Visible = True
        Me.DateTimeB1.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeB1.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTimeB1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeB1.IsPopupCalendarOpen = False
        Me.DateTimeB1.Location = New System.Drawing.Point(66, 20)
        '
        '
        '
        Me.DateTimeB1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeB1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeB1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeB1.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTimeB1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeB1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeB1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeB1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeB1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeB1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeB1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeB1.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeB1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeB1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeB1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeB1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeB1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeB1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeB1.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeB1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeB1.Name = "DateTimeB1"
        Me.DateTimeB1.Size = New System.Drawing.Size(111, 21)
        Me.DateTimeB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeB1.TabIndex = 37
        Me.DateTimeB1.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'DateTimeB2
        '
        '
        '
        '
        Me.DateTimeB2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeB2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeB2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeB2.ButtonDropDown.Visible = True
        Me.DateTimeB2.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTimeB2.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTimeB2.Enabled = False
        Me.DateTimeB2.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeB2.IsPopupCalendarOpen = False
        Me.DateTimeB2.Location = New System.Drawing.Point(250, 20)
        '
        '
        '
        Me.DateTimeB2.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeB2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeB2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeB2.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTimeB2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeB2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeB2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeB2.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeB2.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeB2.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeB2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeB2.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeB2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeB2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeB2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeB2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeB2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeB2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeB2.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeB2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeB2.Name = "DateTimeB2"
        Me.DateTimeB2.Size = New System.Drawing.Size(163, 21)
        Me.DateTimeB2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeB2.TabIndex = 36
        Me.DateTimeB2.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(6, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "酒店日期:"
        '
        'ButtonB1
        '
        Me.ButtonB1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB1.Location = New System.Drawing.Point(515, 16)
        Me.ButtonB1.Name = "ButtonB1"
        Me.ButtonB1.Size = New System.Drawing.Size(89, 28)
        Me.ButtonB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB1.TabIndex = 3
        Me.ButtonB1.Text = "过凌晨房费"
        '
        'ButtonB3
        '
        Me.ButtonB3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB3.Location = New System.Drawing.Point(704, 16)
        Me.ButtonB3.Name = "ButtonB3"
        Me.ButtonB3.Size = New System.Drawing.Size(80, 28)
        Me.ButtonB3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB3.TabIndex = 2
        Me.ButtonB3.Text = "关闭 ESC"
        '
        'GroupBoxB2
        '
        Me.GroupBoxB2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxB2.Controls.Add(Me.ListView1)
        Me.GroupBoxB2.Location = New System.Drawing.Point(3, 43)
        Me.GroupBoxB2.Name = "GroupBoxB2"
        Me.GroupBoxB2.Size = New System.Drawing.Size(1083, 350)
        Me.GroupBoxB2.TabIndex = 14
        Me.GroupBoxB2.TabStop = False
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader49, Me.ColumnHeader10, Me.ColumnHeader40, Me.ColumnHeader16, Me.ColumnHeader11, Me.ColumnHeader13, Me.ColumnHeader15, Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader41, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader1, Me.ColumnHeader48})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(2, 8)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1068, 319)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 11
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "单号"
        Me.ColumnHeader49.Width = 102
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "房号"
        Me.ColumnHeader10.Width = 46
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "姓名"
        Me.ColumnHeader40.Width = 65
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "房型"
        Me.ColumnHeader16.Width = 96
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "客源类型"
        Me.ColumnHeader11.Width = 75
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "方式"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader13.Width = 40
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "房价"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader15.Width = 40
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "抵店时间"
        Me.ColumnHeader36.Width = 97
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "预离时间"
        Me.ColumnHeader37.Width = 97
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "天数"
        Me.ColumnHeader41.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader41.Width = 40
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "会员号"
        Me.ColumnHeader45.Width = 50
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "协议号"
        Me.ColumnHeader46.Width = 50
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "状态"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader1.Width = 43
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "备注说明"
        Me.ColumnHeader48.Width = 200
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'TabItem2
        '
        Me.TabItem2.AttachedControl = Me.TabControlPanel2
        Me.TabItem2.GlobalItem = False
        Me.TabItem2.Name = "TabItem2"
        Me.TabItem2.Text = "凌晨入住过房费"
        '
        'TabControlPanel6
        '
        Me.TabControlPanel6.Controls.Add(Me.GroupBoxF1)
        Me.TabControlPanel6.Controls.Add(Me.GroupBoxF2)
        Me.TabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel6.Location = New System.Drawing.Point(112, 0)
        Me.TabControlPanel6.Name = "TabControlPanel6"
        Me.TabControlPanel6.Size = New System.Drawing.Size(1101, 487)
        Me.TabControlPanel6.TabIndex = 0
        Me.TabControlPanel6.TabItem = Me.TabItem6
        '
        'GroupBoxF1
        '
        Me.GroupBoxF1.BackgroundImage = My.Resources.Resources.subtitle
        Me.GroupBoxF1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBoxF1.Controls.Add(Me.ButtonF3)
        Me.GroupBoxF1.Controls.Add(Me.Label21)
        Me.GroupBoxF1.Controls.Add(Me.DateTimeF2)
        Me.GroupBoxF1.Controls.Add(Me.ButtonF1)
        Me.GroupBoxF1.Controls.Add(Me.ButtonF2)
        Me.GroupBoxF1.Controls.Add(Me.Label20)
        Me.GroupBoxF1.Controls.Add(Me.DateTimeF1)
        Me.GroupBoxF1.Location = New System.Drawing.Point(3, -5)
        Me.GroupBoxF1.Name = "GroupBoxF1"
        Me.GroupBoxF1.Size = New System.Drawing.Size(863, 54)
        Me.GroupBoxF1.TabIndex = 16
        Me.GroupBoxF1.TabStop = False
        '
        'ButtonF3
        '
        Me.ButtonF3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonF3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonF3.Location = New System.Drawing.Point(509, 16)
        Me.ButtonF3.Name = "ButtonF3"
        Me.ButtonF3.Size = New System.Drawing.Size(80, 28)
        Me.ButtonF3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonF3.TabIndex = 43
        Me.ButtonF3.Text = "关闭 ESC"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(180, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "至"
        '
        'DateTimeF2
        '
        '
        '
        '
        Me.DateTimeF2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeF2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeF2.ButtonDropDown.Visible = True
        Me.DateTimeF2.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeF2.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTimeF2.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeF2.IsPopupCalendarOpen = False
        Me.DateTimeF2.Location = New System.Drawing.Point(200, 20)
        '
        '
        '
        Me.DateTimeF2.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeF2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeF2.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTimeF2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeF2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeF2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeF2.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeF2.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeF2.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeF2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF2.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeF2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeF2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeF2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeF2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeF2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeF2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF2.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeF2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeF2.Name = "DateTimeF2"
        Me.DateTimeF2.Size = New System.Drawing.Size(110, 21)
        Me.DateTimeF2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeF2.TabIndex = 41
        Me.DateTimeF2.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'ButtonF1
        '
        Me.ButtonF1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonF1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonF1.Location = New System.Drawing.Point(325, 16)
        Me.ButtonF1.Name = "ButtonF1"
        Me.ButtonF1.Size = New System.Drawing.Size(79, 28)
        Me.ButtonF1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonF1.TabIndex = 40
        Me.ButtonF1.Text = "查 询"
        '
        'ButtonF2
        '
        Me.ButtonF2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonF2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonF2.Location = New System.Drawing.Point(418, 16)
        Me.ButtonF2.Name = "ButtonF2"
        Me.ButtonF2.Size = New System.Drawing.Size(76, 28)
        Me.ButtonF2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonF2.TabIndex = 39
        Me.ButtonF2.Text = "打 印"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(6, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 12)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "日期查询:"
        '
        'DateTimeF1
        '
        '
        '
        '
        Me.DateTimeF1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeF1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeF1.ButtonDropDown.Visible = True
        Me.DateTimeF1.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeF1.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTimeF1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeF1.IsPopupCalendarOpen = False
        Me.DateTimeF1.Location = New System.Drawing.Point(66, 20)
        '
        '
        '
        Me.DateTimeF1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeF1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeF1.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTimeF1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeF1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeF1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeF1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeF1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeF1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeF1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF1.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeF1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeF1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeF1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeF1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeF1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeF1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF1.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeF1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeF1.Name = "DateTimeF1"
        Me.DateTimeF1.Size = New System.Drawing.Size(110, 21)
        Me.DateTimeF1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeF1.TabIndex = 36
        Me.DateTimeF1.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'GroupBoxF2
        '
        Me.GroupBoxF2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxF2.Controls.Add(Me.ListView6)
        Me.GroupBoxF2.Location = New System.Drawing.Point(3, 43)
        Me.GroupBoxF2.Name = "GroupBoxF2"
        Me.GroupBoxF2.Size = New System.Drawing.Size(1083, 350)
        Me.GroupBoxF2.TabIndex = 15
        Me.GroupBoxF2.TabStop = False
        '
        'ListView6
        '
        Me.ListView6.AllowColumnReorder = True
        Me.ListView6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListView6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView6.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader14, Me.ColumnHeader17})
        Me.ListView6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView6.FullRowSelect = True
        Me.ListView6.GridLines = True
        Me.ListView6.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView6.HideSelection = False
        Me.ListView6.Location = New System.Drawing.Point(2, 8)
        Me.ListView6.MultiSelect = False
        Me.ListView6.Name = "ListView6"
        Me.ListView6.Size = New System.Drawing.Size(843, 299)
        Me.ListView6.SmallImageList = Me.ImageList1
        Me.ListView6.StateImageList = Me.ImageList1
        Me.ListView6.TabIndex = 10
        Me.ListView6.UseCompatibleStateImageBehavior = False
        Me.ListView6.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "ID"
        Me.ColumnHeader12.Width = 42
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "操作时间"
        Me.ColumnHeader14.Width = 130
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "描述"
        Me.ColumnHeader17.Width = 420
        '
        'TabItem6
        '
        Me.TabItem6.AttachedControl = Me.TabControlPanel6
        Me.TabItem6.GlobalItem = False
        Me.TabItem6.Name = "TabItem6"
        Me.TabItem6.Text = "服务运行日志"
        '
        'TabControlPanel5
        '
        Me.TabControlPanel5.Controls.Add(Me.GroupBoxE1)
        Me.TabControlPanel5.Controls.Add(Me.GroupBoxE2)
        Me.TabControlPanel5.Controls.Add(Me.GroupBoxE3)
        Me.TabControlPanel5.Controls.Add(Me.GroupBoxE4)
        Me.TabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel5.Location = New System.Drawing.Point(112, 0)
        Me.TabControlPanel5.Name = "TabControlPanel5"
        Me.TabControlPanel5.Size = New System.Drawing.Size(1101, 487)
        Me.TabControlPanel5.TabIndex = 0
        Me.TabControlPanel5.TabItem = Me.TabItem5
        '
        'GroupBoxE1
        '
        Me.GroupBoxE1.BackgroundImage = My.Resources.Resources.subtitle
        Me.GroupBoxE1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBoxE1.Controls.Add(Me.ComboBox1)
        Me.GroupBoxE1.Controls.Add(Me.Label10)
        Me.GroupBoxE1.Controls.Add(Me.Label5)
        Me.GroupBoxE1.Controls.Add(Me.DateTimeE1)
        Me.GroupBoxE1.Controls.Add(Me.DateTimeE2)
        Me.GroupBoxE1.Controls.Add(Me.Label7)
        Me.GroupBoxE1.Controls.Add(Me.ButtonE1)
        Me.GroupBoxE1.Controls.Add(Me.ButtonE2)
        Me.GroupBoxE1.Location = New System.Drawing.Point(3, -5)
        Me.GroupBoxE1.Name = "GroupBoxE1"
        Me.GroupBoxE1.Size = New System.Drawing.Size(863, 54)
        Me.GroupBoxE1.TabIndex = 15
        Me.GroupBoxE1.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DisplayMember = "Text"
        Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.ItemHeight = 17
        Me.ComboBox1.Location = New System.Drawing.Point(386, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(99, 23)
        Me.ComboBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ComboBox1.TabIndex = 41
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(327, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "操作类型:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(185, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "至"
        '
        'DateTimeE1
        '
        '
        '
        '
        Me.DateTimeE1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeE1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeE1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeE1.ButtonDropDown.Visible = True
        Me.DateTimeE1.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeE1.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTimeE1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeE1.IsPopupCalendarOpen = False
        Me.DateTimeE1.Location = New System.Drawing.Point(68, 20)
        '
        '
        '
        Me.DateTimeE1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeE1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeE1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeE1.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTimeE1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeE1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeE1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeE1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeE1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeE1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeE1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeE1.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeE1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeE1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeE1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeE1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeE1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeE1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeE1.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeE1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeE1.Name = "DateTimeE1"
        Me.DateTimeE1.Size = New System.Drawing.Size(111, 21)
        Me.DateTimeE1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeE1.TabIndex = 37
        Me.DateTimeE1.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'DateTimeE2
        '
        '
        '
        '
        Me.DateTimeE2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeE2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeE2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeE2.ButtonDropDown.Visible = True
        Me.DateTimeE2.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeE2.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTimeE2.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeE2.IsPopupCalendarOpen = False
        Me.DateTimeE2.Location = New System.Drawing.Point(206, 20)
        '
        '
        '
        Me.DateTimeE2.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeE2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeE2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeE2.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTimeE2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeE2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeE2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeE2.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeE2.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeE2.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeE2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeE2.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeE2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeE2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeE2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeE2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeE2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeE2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeE2.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeE2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeE2.Name = "DateTimeE2"
        Me.DateTimeE2.Size = New System.Drawing.Size(110, 21)
        Me.DateTimeE2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeE2.TabIndex = 36
        Me.DateTimeE2.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(6, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "操作日期:"
        '
        'ButtonE1
        '
        Me.ButtonE1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonE1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonE1.Location = New System.Drawing.Point(510, 16)
        Me.ButtonE1.Name = "ButtonE1"
        Me.ButtonE1.Size = New System.Drawing.Size(89, 28)
        Me.ButtonE1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonE1.TabIndex = 3
        Me.ButtonE1.Text = "查 询"
        '
        'ButtonE2
        '
        Me.ButtonE2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonE2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonE2.Location = New System.Drawing.Point(618, 16)
        Me.ButtonE2.Name = "ButtonE2"
        Me.ButtonE2.Size = New System.Drawing.Size(80, 28)
        Me.ButtonE2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonE2.TabIndex = 2
        Me.ButtonE2.Text = "关闭 ESC"
        '
        'GroupBoxE2
        '
        Me.GroupBoxE2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBoxE2.Controls.Add(Me.Label9)
        Me.GroupBoxE2.Controls.Add(Me.Label8)
        Me.GroupBoxE2.Location = New System.Drawing.Point(3, 43)
        Me.GroupBoxE2.Name = "GroupBoxE2"
        Me.GroupBoxE2.Size = New System.Drawing.Size(863, 36)
        Me.GroupBoxE2.TabIndex = 18
        Me.GroupBoxE2.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(394, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "房费审核入账记录"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "夜审操作记录"
        '
        'GroupBoxE3
        '
        Me.GroupBoxE3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxE3.Controls.Add(Me.ListView4)
        Me.GroupBoxE3.Location = New System.Drawing.Point(3, 71)
        Me.GroupBoxE3.Name = "GroupBoxE3"
        Me.GroupBoxE3.Size = New System.Drawing.Size(385, 397)
        Me.GroupBoxE3.TabIndex = 16
        Me.GroupBoxE3.TabStop = False
        '
        'ListView4
        '
        Me.ListView4.AllowColumnReorder = True
        Me.ListView4.BackColor = System.Drawing.Color.White
        Me.ListView4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView4.FullRowSelect = True
        Me.ListView4.GridLines = True
        Me.ListView4.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView4.HideSelection = False
        Me.ListView4.Location = New System.Drawing.Point(2, 8)
        Me.ListView4.MultiSelect = False
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(381, 319)
        Me.ListView4.SmallImageList = Me.ImageList1
        Me.ListView4.TabIndex = 11
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "酒店日期"
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "类型"
        Me.ColumnHeader3.Width = 65
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "操作员"
        Me.ColumnHeader4.Width = 80
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "操作时间"
        Me.ColumnHeader5.Width = 130
        '
        'GroupBoxE4
        '
        Me.GroupBoxE4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxE4.Controls.Add(Me.ListView5)
        Me.GroupBoxE4.Location = New System.Drawing.Point(395, 71)
        Me.GroupBoxE4.Name = "GroupBoxE4"
        Me.GroupBoxE4.Size = New System.Drawing.Size(370, 397)
        Me.GroupBoxE4.TabIndex = 17
        Me.GroupBoxE4.TabStop = False
        '
        'ListView5
        '
        Me.ListView5.AllowColumnReorder = True
        Me.ListView5.BackColor = System.Drawing.Color.White
        Me.ListView5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.ListView5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView5.FullRowSelect = True
        Me.ListView5.GridLines = True
        Me.ListView5.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView5.HideSelection = False
        Me.ListView5.Location = New System.Drawing.Point(2, 8)
        Me.ListView5.MultiSelect = False
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(366, 319)
        Me.ListView5.SmallImageList = Me.ImageList1
        Me.ListView5.TabIndex = 11
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "酒店日期"
        Me.ColumnHeader6.Width = 80
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "类型"
        Me.ColumnHeader7.Width = 65
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "操作员"
        Me.ColumnHeader8.Width = 80
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "操作时间"
        Me.ColumnHeader9.Width = 130
        '
        'TabItem5
        '
        Me.TabItem5.AttachedControl = Me.TabControlPanel5
        Me.TabItem5.GlobalItem = False
        Me.TabItem5.Name = "TabItem5"
        Me.TabItem5.Text = "夜审操作记录表"
        '
        'frmNightCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1230, 506)
        Me.Controls.Add(Me.TabControl1)
        Me.DoubleBuffered = True
        Me.Name = "frmNightCheck"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "夜审处理"
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.ItemPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DateTimeA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeA2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel2.ResumeLayout(False)
        Me.GroupBoxB1.ResumeLayout(False)
        Me.GroupBoxB1.PerformLayout()
        CType(Me.DateTimeB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeB2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxB2.ResumeLayout(False)
        Me.TabControlPanel6.ResumeLayout(False)
        Me.GroupBoxF1.ResumeLayout(False)
        Me.GroupBoxF1.PerformLayout()
        CType(Me.DateTimeF2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeF1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxF2.ResumeLayout(False)
        Me.TabControlPanel5.ResumeLayout(False)
        Me.GroupBoxE1.ResumeLayout(False)
        Me.GroupBoxE1.PerformLayout()
        CType(Me.DateTimeE1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeE2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxE2.ResumeLayout(False)
        Me.GroupBoxE2.PerformLayout()
        Me.GroupBoxE3.ResumeLayout(False)
        Me.GroupBoxE4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
