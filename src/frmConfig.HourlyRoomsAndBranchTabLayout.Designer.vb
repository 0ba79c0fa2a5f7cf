Partial Class frmConfig
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        DateTime11.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        DateTime11.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        DateTime11.MonthCalendar.ClearButtonVisible = True
        DateTime11.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        DateTime11.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        DateTime11.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        DateTime11.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        DateTime11.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        DateTime11.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        DateTime11.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        DateTime11.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        DateTime11.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        DateTime11.MonthCalendar.MarkedDates = New Date(-1) {}
        DateTime11.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        ' 
        ' 
        ' 
        DateTime11.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        DateTime11.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        DateTime11.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        DateTime11.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        DateTime11.MonthCalendar.TodayButtonVisible = True
        DateTime11.MonthCalendar.Visible = False
        DateTime11.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        DateTime11.Name = "DateTime11"
        DateTime11.Size = New System.Drawing.Size(66, 21)
        DateTime11.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        DateTime11.TabIndex = 33
        DateTime11.Value = New Date(2010, 1, 1, 12, 0, 0, 0)
        ' 
        ' DateTime10
        ' 
        ' 
        ' 
        ' 
        Me.DateTime10.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime10.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTime10.ButtonDropDown.Visible = True
        Me.DateTime10.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime10.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTime10.IsPopupCalendarOpen = False
        Me.DateTime10.Location = New System.Drawing.Point(157, 40)
        ' 
        ' 
        ' 
        Me.DateTime10.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.DateTime10.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime10.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime10.MonthCalendar.ClearButtonVisible = True
        ' 
        ' 
        ' 
        Me.DateTime10.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime10.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime10.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime10.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime10.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTime10.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime10.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime10.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime10.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime10.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime10.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        ' 
        ' 
        ' 
        Me.DateTime10.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime10.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime10.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime10.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime10.MonthCalendar.TodayButtonVisible = True
        Me.DateTime10.MonthCalendar.Visible = False
        Me.DateTime10.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime10.Name = "DateTime10"
        Me.DateTime10.Size = New System.Drawing.Size(66, 21)
        Me.DateTime10.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.DateTime10.TabIndex = 32
        Me.DateTime10.Value = New Date(2010, 1, 1, 10, 0, 0, 0)
        ' 
        ' DateTime9
        ' 
        ' 
        ' 
        ' 
        Me.DateTime9.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime9.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTime9.ButtonDropDown.Visible = True
        Me.DateTime9.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime9.Enabled = False
        Me.DateTime9.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTime9.IsPopupCalendarOpen = False
        Me.DateTime9.Location = New System.Drawing.Point(157, 14)
        ' 
        ' 
        ' 
        Me.DateTime9.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.DateTime9.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime9.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime9.MonthCalendar.ClearButtonVisible = True
        ' 
        ' 
        ' 
        Me.DateTime9.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime9.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime9.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime9.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime9.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTime9.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime9.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime9.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime9.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime9.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime9.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        ' 
        ' 
        ' 
        Me.DateTime9.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime9.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime9.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime9.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime9.MonthCalendar.TodayButtonVisible = True
        Me.DateTime9.MonthCalendar.Visible = False
        Me.DateTime9.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime9.Name = "DateTime9"
        Me.DateTime9.Size = New System.Drawing.Size(66, 21)
        Me.DateTime9.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.DateTime9.TabIndex = 31
        Me.DateTime9.Value = New Date(2010, 1, 1, 0, 0, 0, 0)
        ' 
        ' Label13
        ' 
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(75, 96)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(83, 12)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "住房结算时间:"
        ' 
        ' Label12
        ' 
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(75, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 12)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "默认退房时间:"
        ' 
        ' Label11
        ' 
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(27, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(131, 12)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "当日预离标识显示时间:"
        ' 
        ' Label10
        ' 
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(143, 12)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "夜审执行时间(报表时间):"
        ' 
        ' GroupBox2
        ' 
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.TextBoxA4)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TextBoxA3)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.TextBoxA2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TextBoxA1)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 81)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(328, 123)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        ' 
        ' TextBoxA4
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxA4.Border.Class = "TextBoxBorder"
        Me.TextBoxA4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA4.Location = New System.Drawing.Point(157, 91)
        Me.TextBoxA4.Name = "TextBoxA4"
        Me.TextBoxA4.Size = New System.Drawing.Size(30, 21)
        Me.TextBoxA4.TabIndex = 35
        ' 
        ' Label9
        ' 
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(39, 95)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(209, 12)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "钟点房占用出租系数:      天(0.1-1)"
        ' 
        ' TextBoxA3
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxA3.Border.Class = "TextBoxBorder"
        Me.TextBoxA3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA3.Location = New System.Drawing.Point(157, 65)
        Me.TextBoxA3.Name = "TextBoxA3"
        Me.TextBoxA3.Size = New System.Drawing.Size(30, 21)
        Me.TextBoxA3.TabIndex = 33
        ' 
        ' Label8
        ' 
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(33, 69)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(263, 12)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "钟点房超时计算,超过:      分钟,按一小时计算"
        ' 
        ' TextBoxA2
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxA2.Border.Class = "TextBoxBorder"
        Me.TextBoxA2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA2.Location = New System.Drawing.Point(157, 39)
        Me.TextBoxA2.Name = "TextBoxA2"
        Me.TextBoxA2.Size = New System.Drawing.Size(30, 21)
        Me.TextBoxA2.TabIndex = 31
        ' 
        ' Label7
        ' 
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(197, 12)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "钟点房超时费,每小时加收:      元"
        ' 
        ' TextBoxA1
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxA1.Border.Class = "TextBoxBorder"
        Me.TextBoxA1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA1.Location = New System.Drawing.Point(157, 13)
        Me.TextBoxA1.Name = "TextBoxA1"
        Me.TextBoxA1.Size = New System.Drawing.Size(30, 21)
        Me.TextBoxA1.TabIndex = 29
        ' 
        ' Label6
        ' 
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(51, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(167, 12)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "钟点房起租时间为:      小时"
        ' 
        ' SuperTabItem3
        ' 
        Me.SuperTabItem3.AttachedControl = Me.SuperTabControlPanel3
        Me.SuperTabItem3.GlobalItem = False
        Me.SuperTabItem3.Name = "SuperTabItem3"
        Me.SuperTabItem3.Text = "营业参数设置"
        ' 
        ' SuperTabControlPanel1
        ' 
        Me.SuperTabControlPanel1.ColorSchemeStyle = CType(5, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.SuperTabControlPanel1.Controls.Add(Me.ButtonX9)
        Me.SuperTabControlPanel1.Controls.Add(Me.TextBoxB16)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxB40)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxB35)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxB33)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxB32)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxB31)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxB30)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxB29)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxB28)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxB27)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox12)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox11)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox9)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox6)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox5)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox4)
        Me.SuperTabControlPanel1.Controls.Add(Me.ItemPanel8)
        Me.SuperTabControlPanel1.Controls.Add(Me.ItemPanel7)
        Me.SuperTabControlPanel1.Controls.Add(Me.ItemPanel6)
        Me.SuperTabControlPanel1.Controls.Add(Me.ItemPanel5)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBox1)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox14)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox8)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox13)
        Me.SuperTabControlPanel1.Controls.Add(Me.Label33)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxB37)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(767, 555)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        ' 
        ' ButtonX9
        ' 
        Me.ButtonX9.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX9.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonX9.Location = New System.Drawing.Point(391, 521)
        Me.ButtonX9.Name = "ButtonX9"
        Me.ButtonX9.Size = New System.Drawing.Size(84, 22)
        Me.ButtonX9.Style = CType(5, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX9.TabIndex = 31
        Me.ButtonX9.Text = "选择价格代码"
        ' 
        ' TextBoxB16
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxB16.Border.Class = "TextBoxBorder"
        Me.TextBoxB16.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB16.Enabled = False
        Me.TextBoxB16.Location = New System.Drawing.Point(303, 521)
        Me.TextBoxB16.Name = "TextBoxB16"
        Me.TextBoxB16.Size = New System.Drawing.Size(86, 21)
        Me.TextBoxB16.TabIndex = 30
        ' 
        ' CheckBoxB40
        ' 
        Me.CheckBoxB40.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB40.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB40.Location = New System.Drawing.Point(495, 498)
        Me.CheckBoxB40.Name = "CheckBoxB40"
        Me.CheckBoxB40.Size = New System.Drawing.Size(253, 21)
        Me.CheckBoxB40.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB40.TabIndex = 28
        Me.CheckBoxB40.Text = "入住登记时自动提醒相同证件号住房信息"
        ' 
        ' CheckBoxB35
        ' 
        Me.CheckBoxB35.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB35.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB35.Location = New System.Drawing.Point(495, 474)
        Me.CheckBoxB35.Name = "CheckBoxB35"
        Me.CheckBoxB35.Size = New System.Drawing.Size(212, 21)
        Me.CheckBoxB35.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB35.TabIndex = 26
        Me.CheckBoxB35.Text = "入住登记时判断姓名是否有预订单"
        ' 
        ' CheckBoxB33
        ' 
        Me.CheckBoxB33.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB33.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB33.Location = New System.Drawing.Point(303, 468)
        Me.CheckBoxB33.Name = "CheckBoxB33"
        Me.CheckBoxB33.Size = New System.Drawing.Size(192, 23)
        Me.CheckBoxB33.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB33.TabIndex = 25
        Me.CheckBoxB33.Text = "预付款入账允许入账金额为零"
        ' 
        ' CheckBoxB32
        ' 
        Me.CheckBoxB32.AutoSize = True
        Me.CheckBoxB32.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB32.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB32.Location = New System.Drawing.Point(303, 495)
        Me.CheckBoxB32.Name = "CheckBoxB32"
        Me.CheckBoxB32.Size = New System.Drawing.Size(187, 18)
        Me.CheckBoxB32.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB32.TabIndex = 24
        Me.CheckBoxB32.Text = "启用节假日自动应用价格方案"
        ' 
        ' CheckBoxB31
        ' 
        Me.CheckBoxB31.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB31.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB31.Location = New System.Drawing.Point(495, 451)
        Me.CheckBoxB31.Name = "CheckBoxB31"
        Me.CheckBoxB31.Size = New System.Drawing.Size(203, 20)
        Me.CheckBoxB31.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB31.TabIndex = 23
        Me.CheckBoxB31.Text = "结账时是否允许信用卡套现操作"
        ' 
        ' CheckBoxB30
        ' 
        Me.CheckBoxB30.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB30.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB30.Location = New System.Drawing.Point(13, 517)
        Me.CheckBoxB30.Name = "CheckBoxB30"
        Me.CheckBoxB30.Size = New System.Drawing.Size(188, 23)
        Me.CheckBoxB30.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB30.TabIndex = 22
        Me.CheckBoxB30.Text = "联房时整个账单所有房间联房"
        ' 
        ' CheckBoxB29
        ' 
        Me.CheckBoxB29.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB29.Location = New System.Drawing.Point(13, 493)
        Me.CheckBoxB29.Name = "CheckBoxB29"
        Me.CheckBoxB29.Size = New System.Drawing.Size(275, 23)
        Me.CheckBoxB29.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB29.TabIndex = 21
        Me.CheckBoxB29.Text = "联房单据进入账务处理默认显示所有房间账目"
        ' 
        ' CheckBoxB28
        ' 
        Me.CheckBoxB28.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB28.Location = New System.Drawing.Point(303, 444)
        Me.CheckBoxB28.Name = "CheckBoxB28"
        Me.CheckBoxB28.Size = New System.Drawing.Size(192, 23)
        Me.CheckBoxB28.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB28.TabIndex = 17
        Me.CheckBoxB28.Text = "费用入账时允许入账金额为零"
        ' 
        ' CheckBoxB27
        ' 
        Me.CheckBoxB27.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB27.Location = New System.Drawing.Point(495, 522)
        Me.CheckBoxB27.Name = "CheckBoxB27"
        Me.CheckBoxB27.Size = New System.Drawing.Size(253, 21)
        Me.CheckBoxB27.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB27.TabIndex = 10
        Me.CheckBoxB27.Text = "信用卡预授权参与客账余额计算[房态图]"
        ' 
        ' GroupBox12
        ' 
        Me.GroupBox12.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox12.Controls.Add(Me.OptionBA4)
        Me.GroupBox12.Controls.Add(Me.OptionBA3)
        Me.GroupBox12.Controls.Add(Me.OptionBA2)
        Me.GroupBox12.Controls.Add(Me.OptionBA1)
        Me.GroupBox12.Location = New System.Drawing.Point(639, 323)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(118, 113)
        Me.GroupBox12.TabIndex = 14
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "总台交款模式选择"
        ' 
        ' OptionBA4
        ' 
        Me.OptionBA4.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.OptionBA4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionBA4.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptionBA4.Location = New System.Drawing.Point(6, 88)
        Me.OptionBA4.Name = "OptionBA4"
        Me.OptionBA4.Size = New System.Drawing.Size(113, 20)
        Me.OptionBA4.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.OptionBA4.TabIndex = 9
        Me.OptionBA4.Text = "结账方式[班次]"
        ' 
        ' OptionBA3
        ' 
        Me.OptionBA3.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.OptionBA3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionBA3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptionBA3.Location = New System.Drawing.Point(6, 65)
        Me.OptionBA3.Name = "OptionBA3"
        Me.OptionBA3.Size = New System.Drawing.Size(113, 20)
        Me.OptionBA3.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.OptionBA3.TabIndex = 8
        Me.OptionBA3.Text = "结账方式[全天]"
        ' 
        ' OptionBA2
        ' 
        Me.OptionBA2.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.OptionBA2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionBA2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptionBA2.Location = New System.Drawing.Point(6, 42)
        Me.OptionBA2.Name = "OptionBA2"
        Me.OptionBA2.Size = New System.Drawing.Size(114, 20)
        Me.OptionBA2.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.OptionBA2.TabIndex = 7
        Me.OptionBA2.Text = "营业发生[全天]"
        ' 
        ' OptionBA1
        ' 
        Me.OptionBA1.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.OptionBA1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionBA1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptionBA1.Location = New System.Drawing.Point(6, 19)
        Me.OptionBA1.Name = "OptionBA1"
        Me.OptionBA1.Size = New System.Drawing.Size(102, 20)
        Me.OptionBA1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.OptionBA1.TabIndex = 6
        Me.OptionBA1.Text = "营业收款方式"
        ' 
        ' GroupBox11
        ' 
        Me.GroupBox11.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox11.Controls.Add(Me.TextBoxB14)
        Me.GroupBox11.Controls.Add(Me.Label28)
        Me.GroupBox11.Controls.Add(Me.TextBoxB12)
        Me.GroupBox11.Controls.Add(Me.Label26)
        Me.GroupBox11.Controls.Add(Me.TextBoxB11)
        Me.GroupBox11.Controls.Add(Me.Label25)
        Me.GroupBox11.Controls.Add(Me.TextBoxB10)
        Me.GroupBox11.Controls.Add(Me.TextBoxB9)
        Me.GroupBox11.Controls.Add(Me.Label22)
        Me.GroupBox11.Controls.Add(Me.Label23)
        Me.GroupBox11.Controls.Add(Me.TextBoxB8)
        Me.GroupBox11.Controls.Add(Me.Label24)
        Me.GroupBox11.Location = New System.Drawing.Point(13, 325)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(274, 162)
        Me.GroupBox11.TabIndex = 13
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "异常情况统计表设置"
        ' 
        ' TextBoxB14
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxB14.Border.Class = "TextBoxBorder"
        Me.TextBoxB14.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB14.Location = New System.Drawing.Point(37, 133)
        Me.TextBoxB14.Name = "TextBoxB14"
        Me.TextBoxB14.Size = New System.Drawing.Size(41, 21)
        Me.TextBoxB14.TabIndex = 11
        ' 
        ' Label28
        ' 
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(7, 137)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(257, 12)
        Me.Label28.TabIndex = 10
        Me.Label28.Text = "超时        分钟后延时退房(1分钟至720分钟)"
        ' 
        ' TextBoxB12
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxB12.Border.Class = "TextBoxBorder"
        Me.TextBoxB12.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB12.Location = New System.Drawing.Point(37, 110)
        Me.TextBoxB12.Name = "TextBoxB12"
        Me.TextBoxB12.Size = New System.Drawing.Size(41, 21)
        Me.TextBoxB12.TabIndex = 9
        ' 
        ' Label26
        ' 
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(7, 114)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(257, 12)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "入住        分钟后变更登记(1分钟至999分钟)"
        ' 
        ' TextBoxB11
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxB11.Border.Class = "TextBoxBorder"
        Me.TextBoxB11.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB11.Location = New System.Drawing.Point(37, 87)
        Me.TextBoxB11.Name = "TextBoxB11"
        Me.TextBoxB11.Size = New System.Drawing.Size(41, 21)
        Me.TextBoxB11.TabIndex = 7
        ' 
        ' Label25
        ' 
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 91)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(257, 12)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "入住        分钟后宾客换房(1分钟至999分钟)"
        ' 
        ' TextBoxB10
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxB10.Border.Class = "TextBoxBorder"
        Me.TextBoxB10.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB10.Location = New System.Drawing.Point(37, 64)
        Me.TextBoxB10.Name = "TextBoxB10"
        Me.TextBoxB10.Size = New System.Drawing.Size(41, 21)
        Me.TextBoxB10.TabIndex = 5
        ' 
        ' TextBoxB9
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxB9.Border.Class = "TextBoxBorder"
        Me.TextBoxB9.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB9.Location = New System.Drawing.Point(37, 41)
        Me.TextBoxB9.Name = "TextBoxB9"
        Me.TextBoxB9.Size = New System.Drawing.Size(41, 21)
        Me.TextBoxB9.TabIndex = 4
        ' 
        ' Label22
        ' 
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(7, 68)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(257, 12)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "入住        分钟后更改房价(1分钟至999分钟)"
        ' 
        ' Label23
        ' 
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(7, 45)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(257, 12)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "结账        分钟后修改账单(1分钟至999分钟)"
        ' 
        ' TextBoxB8
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxB8.Border.Class = "TextBoxBorder"
        Me.TextBoxB8.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB8.Location = New System.Drawing.Point(37, 18)
        Me.TextBoxB8.Name = "TextBoxB8"
        Me.TextBoxB8.Size = New System.Drawing.Size(41, 21)
        Me.TextBoxB8.TabIndex = 1
        ' 
        ' Label24
        ' 
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(7, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(257, 12)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "超过        分钟结账无费用(1分钟至999分钟)"
        ' 
        ' GroupBox9
        ' 
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.OptionB3)
        Me.GroupBox9.Controls.Add(Me.OptionB2)
        Me.GroupBox9.Controls.Add(Me.OptionB1)
        Me.GroupBox9.Location = New System.Drawing.Point(496, 324)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(136, 95)
        Me.GroupBox9.TabIndex = 10
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "信用卡预授权方式"
        ' 
        ' OptionB3
        ' 
        Me.OptionB3.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.OptionB3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionB3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptionB3.Location = New System.Drawing.Point(6, 66)
        Me.OptionB3.Name = "OptionB3"
        Me.OptionB3.Size = New System.Drawing.Size(107, 20)
        Me.OptionB3.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.OptionB3.TabIndex = 8
        Me.OptionB3.Text = "消费和预授权"
        ' 
        ' OptionB2
        ' 
        Me.OptionB2.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.OptionB2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionB2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptionB2.Location = New System.Drawing.Point(6, 43)
        Me.OptionB2.Name = "OptionB2"
        Me.OptionB2.Size = New System.Drawing.Size(87, 20)
        Me.OptionB2.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.OptionB2.TabIndex = 7
        Me.OptionB2.Text = "预授权方式"
        ' 
        ' OptionB1
        ' 
        Me.OptionB1.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.OptionB1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionB1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptionB1.Location = New System.Drawing.Point(6, 20)
        Me.OptionB1.Name = "OptionB1"
        Me.OptionB1.Size = New System.Drawing.Size(87, 20)
        Me.OptionB1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.OptionB1.TabIndex = 6
        Me.OptionB1.Text = "消费方式"
        ' 
        ' GroupBox6
        ' 
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.CheckBoxB34)
        Me.GroupBox6.Controls.Add(Me.CheckBoxB18)
        Me.GroupBox6.Controls.Add(Me.CheckBoxB17)
        Me.GroupBox6.Controls.Add(Me.CheckBoxB16)
        Me.GroupBox6.Location = New System.Drawing.Point(554, 90)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(201, 92)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        ' 
        ' CheckBoxB34
        ' 
        Me.CheckBoxB34.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB34.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB34.Location = New System.Drawing.Point(6, 67)
        Me.CheckBoxB34.Name = "CheckBoxB34"
        Me.CheckBoxB34.Size = New System.Drawing.Size(190, 23)
        Me.CheckBoxB34.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB34.TabIndex = 6
        Me.CheckBoxB34.Text = "已关联会员号扣款免密码验证"
        ' 
        ' CheckBoxB18
        ' 
        Me.CheckBoxB18.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB18.Location = New System.Drawing.Point(6, 47)
        Me.CheckBoxB18.Name = "CheckBoxB18"
        Me.CheckBoxB18.Size = New System.Drawing.Size(190, 23)
        Me.CheckBoxB18.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB18.TabIndex = 5
        Me.CheckBoxB18.Text = "自动以会员类型应用客源类型"
        ' 
        ' CheckBoxB17
        ' 
        Me.CheckBoxB17.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB17.Location = New System.Drawing.Point(6, 27)
        Me.CheckBoxB17.Name = "CheckBoxB17"
        Me.CheckBoxB17.Size = New System.Drawing.Size(165, 23)
        Me.CheckBoxB17.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB17.TabIndex = 4
        Me.CheckBoxB17.Text = "会员允许无卡入住登记"
        ' 
        ' CheckBoxB16
        ' 
        Me.CheckBoxB16.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB16.Location = New System.Drawing.Point(6, 7)
        Me.CheckBoxB16.Name = "CheckBoxB16"
        Me.CheckBoxB16.Size = New System.Drawing.Size(190, 23)
        Me.CheckBoxB16.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB16.TabIndex = 3
        Me.CheckBoxB16.Text = "会员允许入住登记不验证密码"
        ' 
        ' GroupBox5
        ' 
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.TextBoxB7)
        Me.GroupBox5.Controls.Add(Me.CheckBoxB23)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.ButtonX3)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.TextBoxB6)
        Me.GroupBox5.Controls.Add(Me.CheckBoxB15)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Location = New System.Drawing.Point(419, 1)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(336, 88)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        ' 
        ' TextBoxB7
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxB7.Border.Class = "TextBoxBorder"
        Me.TextBoxB7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB7.Location = New System.Drawing.Point(228, 36)
        Me.TextBoxB7.Name = "TextBoxB7"
        Me.TextBoxB7.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxB7.TabIndex = 8
        ' 
        ' CheckBoxB23
        ' 
        Me.CheckBoxB23.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB23.Location = New System.Drawing.Point(6, 34)
        Me.CheckBoxB23.Name = "CheckBoxB23"
        Me.CheckBoxB23.Size = New System.Drawing.Size(162, 23)
        Me.CheckBoxB23.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB23.TabIndex = 7
        Me.CheckBoxB23.Text = "启用结账单流水自动编号"
        ' 
        ' Label21
        ' 
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(169, 40)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(59, 12)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "当前单号:"
        ' 
        ' ButtonX3
        ' 
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonX3.Location = New System.Drawing.Point(228, 61)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(100, 22)
        Me.ButtonX3.Style = CType(5, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX3.TabIndex = 5
        Me.ButtonX3.Text = "保存单号"
        ' 
        ' Label19
        ' 
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(7, 65)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(161, 12)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "注:自动编号单号只能是数字."
        ' 
        ' TextBoxB6
        ' 
        ' 
        ' 
        ' 
        Me.TextBoxB6.Border.Class = "TextBoxBorder"
        Me.TextBoxB6.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB6.Location = New System.Drawing.Point(228, 11)
        Me.TextBoxB6.Name = "TextBoxB6"
        Me.TextBoxB6.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxB6.TabIndex = 3
        ' 
        ' CheckBoxB15
        ' 
        Me.CheckBoxB15.BackColor = System.Drawing.Color.Transparent
        ' 
        ' 
        ' 
        Me.CheckBoxB15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB15.Location = New System.Drawing.Point(6, 9)
        Me.CheckBoxB15.Name = "CheckBoxB15"
        Me.CheckBoxB15.Size = New System.Drawing.Size(162, 23)
        Me.CheckBoxB15.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBoxB15.TabIndex = 2
        Me.CheckBoxB15.Text = "启用预付款单号自动编号"
        ' 
        ' Label18
        ' 
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(169, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 12)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "当前单号:"
        ' 
        ' GroupBox4
        ' 
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.TextBoxB17)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.TextBoxB5)
        Me.GroupBox4.Controls.Add(Me.TextBoxB4)
        Me.GroupBox4.Controls.Add(Me.Label17)
    End Sub
End Class
