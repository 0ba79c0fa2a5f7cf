Partial Class frmReportHotelDayReport
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportHotelDayReport))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTime2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.DateTime1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button4 = New DevComponents.DotNetBar.ButtonX()
        Me.Button2 = New DevComponents.DotNetBar.ButtonX()
        Me.Button1 = New DevComponents.DotNetBar.ButtonX()
        Me.Button3 = New DevComponents.DotNetBar.ButtonX()
        Me.CheckBoxX13 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX12 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX11 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX10 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX9 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX8 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX7 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX6 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBoxX24 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX23 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX22 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.CheckBoxX21 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.CheckBoxX20 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX19 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX18 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX17 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX16 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.CheckBoxX14 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxX15 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.TimerRF = New System.Windows.Forms.Timer(Me.components)
        Me.CheckBoxX25 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.UcWaiterFor1 = New HotelRoomT6.ucWaiterFor()
        Me.ListView1 = New HotelRoomT6.ListViewDoubleBuffered()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ListView1)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 66)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(923, 220)
        Me.GroupBox2.TabIndex = 46
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.BackgroundImage = My.Resources.Resources.subtitle
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.ButtonX5)
        Me.GroupBox1.Controls.Add(Me.ButtonX2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DateTime2)
        Me.GroupBox1.Controls.Add(Me.DateTime1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox1.Location = New System.Drawing.Point(1, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1035, 78)
        Me.GroupBox1.TabIndex = 45
        Me.GroupBox1.TabStop = False
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(426, 18)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(94, 26)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX2.TabIndex = 60
        Me.ButtonX2.Text = "统计项目设置"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Crimson
        Me.Label2.Location = New System.Drawing.Point(39, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(191, 12)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "注:平均房价不包含免费房和钟点房"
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
        Me.DateTime2.CustomFormat = "HH:mm"
        Me.DateTime2.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTime2.Enabled = False
        Me.DateTime2.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTime2.IsPopupCalendarOpen = False
        Me.DateTime2.Location = New System.Drawing.Point(147, 20)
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
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime2.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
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
        Me.DateTime2.Size = New System.Drawing.Size(63, 21)
        Me.DateTime2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.DateTime2.TabIndex = 49
        Me.DateTime2.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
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
        Me.DateTime1.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTime1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTime1.IsPopupCalendarOpen = False
        Me.DateTime1.Location = New System.Drawing.Point(41, 20)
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
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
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
        Me.DateTime1.Size = New System.Drawing.Size(107, 21)
        Me.DateTime1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.DateTime1.TabIndex = 48
        Me.DateTime1.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(6, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "日期:"
        '
        'Button4
        '
        Me.Button4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button4.Location = New System.Drawing.Point(303, 18)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(112, 26)
        Me.Button4.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.Button4.TabIndex = 42
        Me.Button4.Text = "住房统计明细表"
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button2.Location = New System.Drawing.Point(621, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 26)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "打 印"
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button1.Location = New System.Drawing.Point(220, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 26)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "查 询"
        '
        'Button3
        '
        Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button3.Location = New System.Drawing.Point(704, 18)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(76, 26)
        Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "关闭 ESC"
        '
        'CheckBoxX13
        '
        Me.CheckBoxX13.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX13.Checked = True
        Me.CheckBoxX13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX13.CheckValue = "Y"
        Me.CheckBoxX13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX13.Location = New System.Drawing.Point(267, 74)
        Me.CheckBoxX13.Name = "CheckBoxX13"
        Me.CheckBoxX13.Size = New System.Drawing.Size(124, 23)
        Me.CheckBoxX13.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX13.TabIndex = 62
        Me.CheckBoxX13.Text = "结账收款项目统计"
        '
        'CheckBoxX12
        '
        Me.CheckBoxX12.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX12.Checked = True
        Me.CheckBoxX12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX12.CheckValue = "Y"
        Me.CheckBoxX12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX12.Location = New System.Drawing.Point(25, 278)
        Me.CheckBoxX12.Name = "CheckBoxX12"
        Me.CheckBoxX12.Size = New System.Drawing.Size(117, 23)
        Me.CheckBoxX12.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX12.TabIndex = 61
        Me.CheckBoxX12.Text = "收款项目统计Σ"
        '
        'CheckBoxX11
        '
        Me.CheckBoxX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX11.Checked = True
        Me.CheckBoxX11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX11.CheckValue = "Y"
        Me.CheckBoxX11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX11.Location = New System.Drawing.Point(267, 45)
        Me.CheckBoxX11.Name = "CheckBoxX11"
        Me.CheckBoxX11.Size = New System.Drawing.Size(124, 23)
        Me.CheckBoxX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX11.TabIndex = 60
        Me.CheckBoxX11.Text = "结账项目明细统计"
        '
        'CheckBoxX10
        '
        Me.CheckBoxX10.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX10.Checked = True
        Me.CheckBoxX10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX10.CheckValue = "Y"
        Me.CheckBoxX10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX10.Location = New System.Drawing.Point(267, 16)
        Me.CheckBoxX10.Name = "CheckBoxX10"
        Me.CheckBoxX10.Size = New System.Drawing.Size(124, 23)
        Me.CheckBoxX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX10.TabIndex = 59
        Me.CheckBoxX10.Text = "结账项目类型统计"
        '
        'CheckBoxX9
        '
        Me.CheckBoxX9.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX9.Checked = True
        Me.CheckBoxX9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX9.CheckValue = "Y"
        Me.CheckBoxX9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX9.Location = New System.Drawing.Point(25, 249)
        Me.CheckBoxX9.Name = "CheckBoxX9"
        Me.CheckBoxX9.Size = New System.Drawing.Size(150, 23)
        Me.CheckBoxX9.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX9.TabIndex = 58
        Me.CheckBoxX9.Text = "营业收入项目明细统计"
        '
        'CheckBoxX8
        '
        Me.CheckBoxX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX8.Checked = True
        Me.CheckBoxX8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX8.CheckValue = "Y"
        Me.CheckBoxX8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX8.Location = New System.Drawing.Point(25, 219)
        Me.CheckBoxX8.Name = "CheckBoxX8"
        Me.CheckBoxX8.Size = New System.Drawing.Size(150, 23)
        Me.CheckBoxX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX8.TabIndex = 57
        Me.CheckBoxX8.Text = "营业收入项目类型统计"
        '
        'CheckBoxX7
        '
        Me.CheckBoxX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX7.Checked = True
        Me.CheckBoxX7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX7.CheckValue = "Y"
        Me.CheckBoxX7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX7.Location = New System.Drawing.Point(25, 190)
        Me.CheckBoxX7.Name = "CheckBoxX7"
        Me.CheckBoxX7.Size = New System.Drawing.Size(102, 23)
        Me.CheckBoxX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX7.TabIndex = 56
        Me.CheckBoxX7.Text = "住房项目统计"
        '
        'CheckBoxX6
        '
        Me.CheckBoxX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX6.Checked = True
        Me.CheckBoxX6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX6.CheckValue = "Y"
        Me.CheckBoxX6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX6.Location = New System.Drawing.Point(25, 161)
        Me.CheckBoxX6.Name = "CheckBoxX6"
        Me.CheckBoxX6.Size = New System.Drawing.Size(77, 23)
        Me.CheckBoxX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX6.TabIndex = 55
        Me.CheckBoxX6.Text = "住店人数"
        '
        'CheckBoxX5
        '
        Me.CheckBoxX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX5.Checked = True
        Me.CheckBoxX5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX5.CheckValue = "Y"
        Me.CheckBoxX5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX5.Location = New System.Drawing.Point(25, 132)
        Me.CheckBoxX5.Name = "CheckBoxX5"
        Me.CheckBoxX5.Size = New System.Drawing.Size(156, 23)
        Me.CheckBoxX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX5.TabIndex = 54
        Me.CheckBoxX5.Text = "平均房租(房租/出租数)"
        '
        'CheckBoxX4
        '
        Me.CheckBoxX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX4.Checked = True
        Me.CheckBoxX4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX4.CheckValue = "Y"
        Me.CheckBoxX4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX4.Location = New System.Drawing.Point(25, 103)
        Me.CheckBoxX4.Name = "CheckBoxX4"
        Me.CheckBoxX4.Size = New System.Drawing.Size(76, 23)
        Me.CheckBoxX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX4.TabIndex = 53
        Me.CheckBoxX4.Text = "房租收入"
        '
        'CheckBoxX3
        '
        Me.CheckBoxX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX3.Checked = True
        Me.CheckBoxX3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX3.CheckValue = "Y"
        Me.CheckBoxX3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX3.Location = New System.Drawing.Point(25, 74)
        Me.CheckBoxX3.Name = "CheckBoxX3"
        Me.CheckBoxX3.Size = New System.Drawing.Size(76, 23)
        Me.CheckBoxX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX3.TabIndex = 52
        Me.CheckBoxX3.Text = "平均房价"
        '
        'CheckBoxX2
        '
        Me.CheckBoxX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX2.Checked = True
        Me.CheckBoxX2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX2.CheckValue = "Y"
        Me.CheckBoxX2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX2.Location = New System.Drawing.Point(25, 45)
        Me.CheckBoxX2.Name = "CheckBoxX2"
        Me.CheckBoxX2.Size = New System.Drawing.Size(94, 23)
        Me.CheckBoxX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX2.TabIndex = 51
        Me.CheckBoxX2.Text = "客房出租率"
        '
        'CheckBoxX1
        '
        Me.CheckBoxX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX1.Checked = True
        Me.CheckBoxX1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX1.CheckValue = "Y"
        Me.CheckBoxX1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX1.Location = New System.Drawing.Point(25, 16)
        Me.CheckBoxX1.Name = "CheckBoxX1"
        Me.CheckBoxX1.Size = New System.Drawing.Size(115, 23)
        Me.CheckBoxX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX1.TabIndex = 50
        Me.CheckBoxX1.Text = "客房出租数总数"
        '
        'ItemPanel1
        '
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ItemPanel1.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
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
        Me.ItemPanel1.Location = New System.Drawing.Point(427, 43)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(428, 512)
        Me.ItemPanel1.TabIndex = 48
        Me.ItemPanel1.Text = "ItemPanel1"
        Me.ItemPanel1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.CheckBoxX25)
        Me.Panel1.Controls.Add(Me.CheckBoxX24)
        Me.Panel1.Controls.Add(Me.CheckBoxX23)
        Me.Panel1.Controls.Add(Me.CheckBoxX22)
        Me.Panel1.Controls.Add(Me.ButtonX4)
        Me.Panel1.Controls.Add(Me.CheckBoxX21)
        Me.Panel1.Controls.Add(Me.ButtonX3)
        Me.Panel1.Controls.Add(Me.CheckBoxX20)
        Me.Panel1.Controls.Add(Me.CheckBoxX19)
        Me.Panel1.Controls.Add(Me.CheckBoxX18)
        Me.Panel1.Controls.Add(Me.CheckBoxX17)
        Me.Panel1.Controls.Add(Me.CheckBoxX16)
        Me.Panel1.Controls.Add(Me.ButtonX1)
        Me.Panel1.Controls.Add(Me.CheckBoxX14)
        Me.Panel1.Controls.Add(Me.CheckBoxX15)
        Me.Panel1.Controls.Add(Me.CheckBoxX13)
        Me.Panel1.Controls.Add(Me.CheckBoxX11)
        Me.Panel1.Controls.Add(Me.CheckBoxX1)
        Me.Panel1.Controls.Add(Me.CheckBoxX10)
        Me.Panel1.Controls.Add(Me.CheckBoxX12)
        Me.Panel1.Controls.Add(Me.CheckBoxX2)
        Me.Panel1.Controls.Add(Me.CheckBoxX3)
        Me.Panel1.Controls.Add(Me.CheckBoxX4)
        Me.Panel1.Controls.Add(Me.CheckBoxX5)
        Me.Panel1.Controls.Add(Me.CheckBoxX9)
        Me.Panel1.Controls.Add(Me.CheckBoxX6)
        Me.Panel1.Controls.Add(Me.CheckBoxX8)
        Me.Panel1.Controls.Add(Me.CheckBoxX7)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(415, 500)
        Me.Panel1.TabIndex = 0
        '
        'CheckBoxX24
        '
        Me.CheckBoxX24.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX24.Checked = True
        Me.CheckBoxX24.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX24.CheckValue = "Y"
        Me.CheckBoxX24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX24.Location = New System.Drawing.Point(25, 393)
        Me.CheckBoxX24.Name = "CheckBoxX24"
        Me.CheckBoxX24.Size = New System.Drawing.Size(349, 23)
        Me.CheckBoxX24.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX24.TabIndex = 76
        Me.CheckBoxX24.Text = """酒店综合营业汇总""合计金额 不包含部门抛单项目金额"
        '
        'CheckBoxX23
        '
        Me.CheckBoxX23.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX23.Checked = True
        Me.CheckBoxX23.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX23.CheckValue = "Y"
        Me.CheckBoxX23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX23.Location = New System.Drawing.Point(25, 366)
        Me.CheckBoxX23.Name = "CheckBoxX23"
        Me.CheckBoxX23.Size = New System.Drawing.Size(349, 23)
        Me.CheckBoxX23.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX23.TabIndex = 75
        Me.CheckBoxX23.Text = """客房出租率/平均房价/平均房租(房租/出租数)""不含明细"
        '
        'CheckBoxX22
        '
        Me.CheckBoxX22.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX22.Checked = True
        Me.CheckBoxX22.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX22.CheckValue = "Y"
        Me.CheckBoxX22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX22.Location = New System.Drawing.Point(267, 335)
        Me.CheckBoxX22.Name = "CheckBoxX22"
        Me.CheckBoxX22.Size = New System.Drawing.Size(130, 23)
        Me.CheckBoxX22.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX22.TabIndex = 74
        Me.CheckBoxX22.Text = "部门数据综合版V56"
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX4.Location = New System.Drawing.Point(25, 462)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(81, 26)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.ButtonX4.TabIndex = 73
        Me.ButtonX4.Text = "反 选"
        '
        'CheckBoxX21
        '
        Me.CheckBoxX21.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX21.Checked = True
        Me.CheckBoxX21.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX21.CheckValue = "Y"
        Me.CheckBoxX21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX21.Location = New System.Drawing.Point(267, 307)
        Me.CheckBoxX21.Name = "CheckBoxX21"
        Me.CheckBoxX21.Size = New System.Drawing.Size(124, 23)
        Me.CheckBoxX21.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX21.TabIndex = 72
        Me.CheckBoxX21.Text = "酒店综合营业汇总"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(278, 462)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(76, 26)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX3.TabIndex = 71
        Me.ButtonX3.Text = "取 消"
        '
        'CheckBoxX20
        '
        Me.CheckBoxX20.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX20.Checked = True
        Me.CheckBoxX20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX20.CheckValue = "Y"
        Me.CheckBoxX20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX20.Location = New System.Drawing.Point(267, 278)
        Me.CheckBoxX20.Name = "CheckBoxX20"
        Me.CheckBoxX20.Size = New System.Drawing.Size(127, 23)
        Me.CheckBoxX20.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX20.TabIndex = 70
        Me.CheckBoxX20.Text = "协议应收账款统计"
        '
        'CheckBoxX19
        '
        Me.CheckBoxX19.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX19.Checked = True
        Me.CheckBoxX19.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX19.CheckValue = "Y"
        Me.CheckBoxX19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX19.Location = New System.Drawing.Point(267, 249)
        Me.CheckBoxX19.Name = "CheckBoxX19"
        Me.CheckBoxX19.Size = New System.Drawing.Size(127, 23)
        Me.CheckBoxX19.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX19.TabIndex = 69
        Me.CheckBoxX19.Text = "会员综合项目统计"
        '
        'CheckBoxX18
        '
        Me.CheckBoxX18.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX18.Checked = True
        Me.CheckBoxX18.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX18.CheckValue = "Y"
        Me.CheckBoxX18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX18.Location = New System.Drawing.Point(267, 219)
        Me.CheckBoxX18.Name = "CheckBoxX18"
        Me.CheckBoxX18.Size = New System.Drawing.Size(127, 23)
        Me.CheckBoxX18.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX18.TabIndex = 68
        Me.CheckBoxX18.Text = "会员充值方式统计"
        '
        'CheckBoxX17
        '
        Me.CheckBoxX17.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX17.Checked = True
        Me.CheckBoxX17.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX17.CheckValue = "Y"
        Me.CheckBoxX17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX17.Location = New System.Drawing.Point(267, 190)
        Me.CheckBoxX17.Name = "CheckBoxX17"
        Me.CheckBoxX17.Size = New System.Drawing.Size(127, 23)
        Me.CheckBoxX17.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX17.TabIndex = 67
        Me.CheckBoxX17.Text = "会员类型充值统计"
        '
        'CheckBoxX16
        '
        Me.CheckBoxX16.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX16.Checked = True
        Me.CheckBoxX16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX16.CheckValue = "Y"
        Me.CheckBoxX16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX16.Location = New System.Drawing.Point(267, 161)
        Me.CheckBoxX16.Name = "CheckBoxX16"
        Me.CheckBoxX16.Size = New System.Drawing.Size(127, 23)
        Me.CheckBoxX16.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX16.TabIndex = 66
        Me.CheckBoxX16.Text = "会员办卡数量统计"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(166, 462)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(81, 26)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.ButtonX1.TabIndex = 65
        Me.ButtonX1.Text = "应用设置"
        '
        'CheckBoxX14
        '
        Me.CheckBoxX14.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX14.Checked = True
        Me.CheckBoxX14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX14.CheckValue = "Y"
        Me.CheckBoxX14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX14.Location = New System.Drawing.Point(267, 103)
        Me.CheckBoxX14.Name = "CheckBoxX14"
        Me.CheckBoxX14.Size = New System.Drawing.Size(120, 23)
        Me.CheckBoxX14.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX14.TabIndex = 63
        Me.CheckBoxX14.Text = "客房出租率-房型"
        '
        'CheckBoxX15
        '
        Me.CheckBoxX15.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX15.Checked = True
        Me.CheckBoxX15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX15.CheckValue = "Y"
        Me.CheckBoxX15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX15.Location = New System.Drawing.Point(267, 132)
        Me.CheckBoxX15.Name = "CheckBoxX15"
        Me.CheckBoxX15.Size = New System.Drawing.Size(127, 23)
        Me.CheckBoxX15.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX15.TabIndex = 64
        Me.CheckBoxX15.Text = "平均房价-房型"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel1
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'TimerRF
        '
        Me.TimerRF.Interval = 10
        '
        'CheckBoxX25
        '
        Me.CheckBoxX25.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX25.Checked = True
        Me.CheckBoxX25.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxX25.CheckValue = "Y"
        Me.CheckBoxX25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxX25.Location = New System.Drawing.Point(25, 422)
        Me.CheckBoxX25.Name = "CheckBoxX25"
        Me.CheckBoxX25.Size = New System.Drawing.Size(137, 23)
        Me.CheckBoxX25.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.CheckBoxX25.TabIndex = 77
        Me.CheckBoxX25.Text = "显示工作计划项目"
        '
        'UcWaiterFor1
        '
        Me.UcWaiterFor1.BackgroundImage = CType(resources.GetObject("UcWaiterFor1.BackgroundImage"), System.Drawing.Image)
        Me.UcWaiterFor1.Location = New System.Drawing.Point(253, 381)
        Me.UcWaiterFor1.Name = "UcWaiterFor1"
        Me.UcWaiterFor1.Size = New System.Drawing.Size(442, 101)
        Me.UcWaiterFor1.TabIndex = 47
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(2, 7)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(900, 207)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 12
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "项目"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "本日"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 70
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "本月累计"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 75
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "上月同期"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 75
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "同比增长"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 62
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "本年累计"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 85
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "上年同月"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 75
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "月增长%"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "上年累计"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 85
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "年增长%"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonX5
        '
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX5.Location = New System.Drawing.Point(531, 18)
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Size = New System.Drawing.Size(79, 26)
        Me.ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX5.TabIndex = 61
        Me.ButtonX5.Text = "工作计划"
        Me.ButtonX5.Visible = False
        '
        'frmReportHotelDayReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1044, 591)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Controls.Add(Me.UcWaiterFor1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.DoubleBuffered = True
        Me.Name = "frmReportHotelDayReport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "酒店营业日报表"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
