Partial Class frmConfig
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        '
        'TextBoxB15
        '
        Me.TextBoxB15.TabIndex = 22
        '
        'TextBoxA8
        '
        Me.TextBoxA8.Border.Class = "TextBoxBorder"
        Me.TextBoxA8.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA8.Location = New System.Drawing.Point(689, 448)
        Me.TextBoxA8.Name = "TextBoxA8"
        Me.TextBoxA8.Size = New System.Drawing.Size(64, 21)
        Me.TextBoxA8.TabIndex = 36
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(571, 452)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(119, 12)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "房态图中余额报警线:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(29, 451)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(269, 12)
        Me.Label31.TabIndex = 21
        Me.Label31.Text = "房吧入账后          分钟,可以做房吧库存结转."
        '
        'CheckBoxS3
        '
        Me.CheckBoxS3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxS3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS3.Location = New System.Drawing.Point(232, 499)
        Me.CheckBoxS3.Name = "CheckBoxS3"
        Me.CheckBoxS3.Size = New System.Drawing.Size(138, 20)
        Me.CheckBoxS3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS3.TabIndex = 14
        Me.CheckBoxS3.Text = "启用电子早餐券打印"
        '
        'CheckBoxS2
        '
        Me.CheckBoxS2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxS2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS2.Location = New System.Drawing.Point(232, 473)
        Me.CheckBoxS2.Name = "CheckBoxS2"
        Me.CheckBoxS2.Size = New System.Drawing.Size(138, 20)
        Me.CheckBoxS2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS2.TabIndex = 13
        Me.CheckBoxS2.Text = "使用电子早餐券功能"
        '
        'ItemPanel9
        '
        '
        '
        '
        Me.ItemPanel9.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ItemPanel9.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel9.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel9.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel9.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel9.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel9.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel9.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel9.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel9.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel9.BackgroundStyle.PaddingLeft = 3
        Me.ItemPanel9.BackgroundStyle.PaddingRight = 3
        Me.ItemPanel9.BackgroundStyle.PaddingTop = 3
        Me.ItemPanel9.ContainerControlProcessDialogKey = True
        Me.ItemPanel9.DragDropSupport = True
        Me.ItemPanel9.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxA12, Me.CheckBoxA13, Me.CheckBoxA14})
        Me.ItemPanel9.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel9.Location = New System.Drawing.Point(344, 170)
        Me.ItemPanel9.Name = "ItemPanel9"
        Me.ItemPanel9.Size = New System.Drawing.Size(273, 74)
        Me.ItemPanel9.TabIndex = 12
        Me.ItemPanel9.Text = "ItemPanel9"
        '
        'CheckBoxA12
        '
        Me.CheckBoxA12.Name = "CheckBoxA12"
        Me.CheckBoxA12.Text = "退房时如果没有房费系统自动生成一天房费"
        '
        'CheckBoxA13
        '
        Me.CheckBoxA13.Name = "CheckBoxA13"
        Me.CheckBoxA13.Text = "退房自动生成房费时出现消息提示"
        '
        'CheckBoxA14
        '
        Me.CheckBoxA14.Name = "CheckBoxA14"
        Me.CheckBoxA14.Text = "退房自动生成房费时允许手动输入加收房费"
        '
        'TextBoxB13
        '
        Me.TextBoxB13.Border.Class = "TextBoxBorder"
        Me.TextBoxB13.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB13.Location = New System.Drawing.Point(689, 421)
        Me.TextBoxB13.Name = "TextBoxB13"
        Me.TextBoxB13.Size = New System.Drawing.Size(41, 21)
        Me.TextBoxB13.TabIndex = 19
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.TextBoxA7)
        Me.GroupBox1.Controls.Add(Me.DateTime8)
        Me.GroupBox1.Controls.Add(Me.DateTime7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBoxA6)
        Me.GroupBox1.Controls.Add(Me.DateTime6)
        Me.GroupBox1.Controls.Add(Me.DateTime5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBoxA5)
        Me.GroupBox1.Controls.Add(Me.DateTime4)
        Me.GroupBox1.Controls.Add(Me.DateTime3)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DateTime2)
        Me.GroupBox1.Controls.Add(Me.DateTime1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 244)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(497, 173)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(110, 70)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(287, 12)
        Me.Label29.TabIndex = 38
        Me.Label29.Text = "注:此档为0%时表示按钟点房超时加收方式计算延时费"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 151)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(215, 12)
        Me.Label20.TabIndex = 37
        Me.Label20.Text = "注:00点以后夜审前退房按1天房费加收."
        '
        'TextBoxA7
        '
        Me.TextBoxA7.Border.Class = "TextBoxBorder"
        Me.TextBoxA7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA7.Location = New System.Drawing.Point(363, 119)
        Me.TextBoxA7.Name = "TextBoxA7"
        Me.TextBoxA7.Size = New System.Drawing.Size(29, 21)
        Me.TextBoxA7.TabIndex = 36
        '
        'DateTime8
        '
        '
        '
        '
        Me.DateTime8.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime8.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTime8.ButtonDropDown.Visible = True
        Me.DateTime8.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime8.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        '
        '
        '
        Me.DateTime8.IsPopupCalendarOpen = False
        Me.DateTime8.Location = New System.Drawing.Point(199, 119)
        '
        '
        '
        Me.DateTime8.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime8.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime8.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime8.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTime8.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime8.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime8.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime8.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime8.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTime8.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime8.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime8.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime8.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime8.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime8.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime8.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime8.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime8.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime8.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime8.MonthCalendar.TodayButtonVisible = True
        Me.DateTime8.MonthCalendar.Visible = False
        Me.DateTime8.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime8.Name = "DateTime8"
        Me.DateTime8.Size = New System.Drawing.Size(64, 21)
        Me.DateTime8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime8.TabIndex = 35
        Me.DateTime8.Value = New Date(2010, 1, 1, 23, 59, 0, 0)
        '
        'DateTime7
        '
        '
        '
        '
        Me.DateTime7.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime7.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTime7.ButtonDropDown.Visible = True
        Me.DateTime7.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime7.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        '
        '
        '
        Me.DateTime7.IsPopupCalendarOpen = False
        Me.DateTime7.Location = New System.Drawing.Point(112, 119)
        '
        '
        '
        Me.DateTime7.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime7.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime7.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.DateTime7.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime7.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime7.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime7.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime7.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime7.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime7.MonthCalendar.Visible = False
        Me.DateTime7.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime7.Name = "DateTime7"
        Me.DateTime7.Size = New System.Drawing.Size(64, 21)
        Me.DateTime7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime7.TabIndex = 34
        Me.DateTime7.Value = New Date(2010, 1, 1, 23, 59, 0, 0)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(407, 12)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "退房时间介于:            至            之间,按销售价的:      % 加收"
        '
        'TextBoxA6
        '
        Me.TextBoxA6.Border.Class = "TextBoxBorder"
        Me.TextBoxA6.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA6.Location = New System.Drawing.Point(363, 91)
        Me.TextBoxA6.Name = "TextBoxA6"
        Me.TextBoxA6.Size = New System.Drawing.Size(29, 21)
        Me.TextBoxA6.TabIndex = 32
        '
        'DateTime6
        '
        '
        '
        '
        Me.DateTime6.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime6.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTime6.ButtonDropDown.Visible = True
        Me.DateTime6.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime6.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        '
        '
        '
        Me.DateTime6.IsPopupCalendarOpen = False
        Me.DateTime6.Location = New System.Drawing.Point(199, 91)
        '
        '
        '
        Me.DateTime6.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime6.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime6.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.DateTime6.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime6.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime6.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime6.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime6.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime6.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime6.MonthCalendar.Visible = False
        Me.DateTime6.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime6.Name = "DateTime6"
        Me.DateTime6.Size = New System.Drawing.Size(64, 21)
        Me.DateTime6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime6.TabIndex = 31
        Me.DateTime6.Value = New Date(2010, 1, 1, 23, 59, 0, 0)
        '
        'DateTime5
        '
        '
        '
        '
        Me.DateTime5.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime5.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTime5.ButtonDropDown.Visible = True
        Me.DateTime5.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime5.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        '
        '
        '
        Me.DateTime5.IsPopupCalendarOpen = False
        Me.DateTime5.Location = New System.Drawing.Point(112, 91)
        '
        '
        '
        Me.DateTime5.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime5.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime5.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.DateTime5.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime5.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime5.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime5.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime5.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime5.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime5.MonthCalendar.Visible = False
        Me.DateTime5.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime5.Name = "DateTime5"
        Me.DateTime5.Size = New System.Drawing.Size(64, 21)
        Me.DateTime5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime5.TabIndex = 30
        Me.DateTime5.Value = New Date(2010, 1, 1, 18, 0, 0, 0)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(407, 12)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "退房时间介于:            至            之间,按销售价的:      % 加收"
        '
        'TextBoxA5
        '
        Me.TextBoxA5.Border.Class = "TextBoxBorder"
        Me.TextBoxA5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA5.Location = New System.Drawing.Point(363, 42)
        Me.TextBoxA5.Name = "TextBoxA5"
        Me.TextBoxA5.Size = New System.Drawing.Size(29, 21)
        Me.TextBoxA5.TabIndex = 28
        '
        'DateTime4
        '
        '
        '
        '
        Me.DateTime4.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime4.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTime4.ButtonDropDown.Visible = True
        Me.DateTime4.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime4.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        '
        '
        '
        Me.DateTime4.IsPopupCalendarOpen = False
        Me.DateTime4.Location = New System.Drawing.Point(199, 42)
        '
        '
        '
        Me.DateTime4.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime4.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime4.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime4.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime4.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime4.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime4.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime4.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime4.MonthCalendar.Visible = False
        Me.DateTime4.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime4.Name = "DateTime4"
        Me.DateTime4.Size = New System.Drawing.Size(64, 21)
        Me.DateTime4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime4.TabIndex = 27
        Me.DateTime4.Value = New Date(2010, 1, 1, 18, 0, 0, 0)
        '
        'DateTime3
        '
        '
        '
        '
        Me.DateTime3.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime3.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTime3.ButtonDropDown.Visible = True
        Me.DateTime3.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime3.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        '
        '
        '
        Me.DateTime3.IsPopupCalendarOpen = False
        Me.DateTime3.Location = New System.Drawing.Point(112, 42)
        '
        '
        '
        Me.DateTime3.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime3.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime3.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime3.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime3.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime3.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime3.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime3.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime3.MonthCalendar.Visible = False
        Me.DateTime3.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime3.Name = "DateTime3"
        Me.DateTime3.Size = New System.Drawing.Size(64, 21)
        Me.DateTime3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime3.TabIndex = 26
        Me.DateTime3.Value = New Date(2010, 1, 1, 12, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(407, 12)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "退房时间介于:            至            之间,按销售价的:      % 加收"
        '
        'DateTime2
        '
        '
        '
        '
        Me.DateTime2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTime2.ButtonDropDown.Visible = True
        Me.DateTime2.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime2.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        '
        '
        '
        Me.DateTime2.IsPopupCalendarOpen = False
        Me.DateTime2.Location = New System.Drawing.Point(199, 14)
        '
        '
        '
        Me.DateTime2.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime2.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.MonthCalendar.Visible = False
        Me.DateTime2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime2.Name = "DateTime2"
        Me.DateTime2.Size = New System.Drawing.Size(64, 21)
        Me.DateTime2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime2.TabIndex = 24
        Me.DateTime2.Value = New Date(2010, 1, 1, 23, 59, 0, 0)
        '
        'DateTime1
        '
        '
        '
        '
        Me.DateTime1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTime1.ButtonDropDown.Visible = True
        Me.DateTime1.CustomFormat = "HH:mm"
        Me.DateTime1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        '
        '
        '
        Me.DateTime1.IsPopupCalendarOpen = False
        Me.DateTime1.Location = New System.Drawing.Point(112, 14)
        '
        '
        '
        Me.DateTime1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.Visible = False
        Me.DateTime1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime1.Name = "DateTime1"
        Me.DateTime1.Size = New System.Drawing.Size(64, 21)
        Me.DateTime1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime1.TabIndex = 23
        Me.DateTime1.Value = New Date(2010, 1, 1, 6, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(473, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "当日到店时间介于:            至            之间,不收半日房费（超过按当日住房）"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(571, 425)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(119, 12)
        Me.Label27.TabIndex = 18
        Me.Label27.Text = "发票多开手续费税率:"
        '
        'TextBoxX2
        '
        Me.TextBoxX2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxX2.Border.Class = "TextBoxBorder"
        Me.TextBoxX2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX2.Enabled = False
        Me.TextBoxX2.Location = New System.Drawing.Point(729, 421)
        Me.TextBoxX2.Name = "TextBoxX2"
        Me.TextBoxX2.Size = New System.Drawing.Size(24, 21)
        Me.TextBoxX2.TabIndex = 20
        Me.TextBoxX2.Text = "%"
        Me.TextBoxX2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ItemPanel4
        '
        '
        '
        '
        Me.ItemPanel4.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel4.BackgroundStyle.PaddingLeft = 3
        Me.ItemPanel4.BackgroundStyle.PaddingRight = 13
        Me.ItemPanel4.BackgroundStyle.PaddingTop = 3
        Me.ItemPanel4.ContainerControlProcessDialogKey = True
        Me.ItemPanel4.DragDropSupport = True
        Me.ItemPanel4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxA6, Me.CheckBoxA7, Me.CheckBoxA8, Me.CheckBoxA9, Me.CheckBoxA10, Me.LabelItem5, Me.CheckBoxA11})
        Me.ItemPanel4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel4.Location = New System.Drawing.Point(344, 12)
        Me.ItemPanel4.Name = "ItemPanel4"
        Me.ItemPanel4.Size = New System.Drawing.Size(411, 159)
        Me.ItemPanel4.TabIndex = 3
        '
        'CheckBoxA6
        '
        Me.CheckBoxA6.Enabled = False
        Me.CheckBoxA6.Name = "CheckBoxA6"
        Me.CheckBoxA6.Text = "系统启用自动夜审(系统根据设定的夜审时间自动启动夜审操作)"
        '
        'CheckBoxA7
        '
        Me.CheckBoxA7.Name = "CheckBoxA7"
        Me.CheckBoxA7.Text = "夜审时自动将在住的房间更改为住客脏房(夜审房)"
        '
        'CheckBoxA8
        '
        Me.CheckBoxA8.Name = "CheckBoxA8"
        Me.CheckBoxA8.Text = "夜审时自动取消预订未到的预订信息(已收押金的不处理)"
        '
        'CheckBoxA9
        '
        Me.CheckBoxA9.Name = "CheckBoxA9"
        Me.CheckBoxA9.Text = "夜审时生成房费时间与夜审操作实际时间一致"
        '
        'CheckBoxA10
        '
        Me.CheckBoxA10.BeginGroup = True
        Me.CheckBoxA10.Name = "CheckBoxA10"
        Me.CheckBoxA10.Text = "启用自动过凌晨房费功能"
        '
        'LabelItem5
        '
        Me.LabelItem5.Name = "LabelItem5"
        Me.LabelItem5.Text = "   注:住房结算时间以后到店的房间,默认退房时间为第二天中午."
        '
        'CheckBoxA11
        '
        Me.CheckBoxA11.Enabled = False
        Me.CheckBoxA11.Name = "CheckBoxA11"
        Me.CheckBoxA11.Text = "入住登记启用凌晨房模式(住房结算时间以前入住的房间自动生成房费)"
        '
        'CheckBoxS1
        '
        Me.CheckBoxS1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxS1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS1.Location = New System.Drawing.Point(10, 473)
        Me.CheckBoxS1.Name = "CheckBoxS1"
        Me.CheckBoxS1.Size = New System.Drawing.Size(187, 20)
        Me.CheckBoxS1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS1.TabIndex = 11
        Me.CheckBoxS1.Text = "库存单据允许不输入原始单号"
        '
        'ItemPanel3
        '
        '
        '
        '
        Me.ItemPanel3.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel3.BackgroundStyle.PaddingLeft = 3
        Me.ItemPanel3.BackgroundStyle.PaddingTop = 5
        Me.ItemPanel3.ContainerControlProcessDialogKey = True
        Me.ItemPanel3.DragDropSupport = True
        Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxA4, Me.CheckBoxA5})
        Me.ItemPanel3.ItemSpacing = 5
        Me.ItemPanel3.Location = New System.Drawing.Point(10, 210)
        Me.ItemPanel3.Name = "ItemPanel3"
        Me.ItemPanel3.Size = New System.Drawing.Size(328, 34)
        Me.ItemPanel3.TabIndex = 2
        Me.ItemPanel3.Text = "ItemPanel3"
        '
        'CheckBoxA4
        '
        Me.CheckBoxA4.Name = "CheckBoxA4"
        Me.CheckBoxA4.Text = "退房自动生成半日房费"
        '
        'CheckBoxA5
        '
        Me.CheckBoxA5.Name = "CheckBoxA5"
        Me.CheckBoxA5.Text = "生成半日房费时消息提示"
        '
        'ItemPanel2
        '
        '
        '
        '
        Me.ItemPanel2.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel2.BackgroundStyle.PaddingLeft = 3
        Me.ItemPanel2.BackgroundStyle.PaddingRight = 10
        Me.ItemPanel2.BackgroundStyle.PaddingTop = 3
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxA1, Me.CheckBoxA2, Me.CheckBoxA3})
        Me.ItemPanel2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel2.Location = New System.Drawing.Point(10, 12)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(219, 77)
        Me.ItemPanel2.TabIndex = 1
        Me.ItemPanel2.Text = "ItemPanel2"
        '
        'CheckBoxA1
        '
        Me.CheckBoxA1.Name = "CheckBoxA1"
        Me.CheckBoxA1.Text = "钟点房退房自动计算房费"
        '
        'CheckBoxA2
        '
        Me.CheckBoxA2.Name = "CheckBoxA2"
        Me.CheckBoxA2.Text = "自动生成钟点房费时出现消息提示"
        '
        'CheckBoxA3
        '
        Me.CheckBoxA3.Name = "CheckBoxA3"
        Me.CheckBoxA3.Text = "恢复退房后自动删除原钟点房费"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.DateTime14)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.DateTime13)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.DateTime12)
        Me.GroupBox3.Controls.Add(Me.DateTime11)
        Me.GroupBox3.Controls.Add(Me.DateTime10)
        Me.GroupBox3.Controls.Add(Me.DateTime9)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(518, 244)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(237, 170)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        '
        'DateTime14
        '
        '
        '
        '
        Me.DateTime14.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime14.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTime14.ButtonDropDown.Visible = True
        Me.DateTime14.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime14.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        '
        '
        '
        Me.DateTime14.IsPopupCalendarOpen = False
        Me.DateTime14.Location = New System.Drawing.Point(157, 142)
        '
        '
        '
        Me.DateTime14.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime14.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime14.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime14.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTime14.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime14.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime14.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime14.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime14.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTime14.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime14.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime14.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime14.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime14.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime14.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime14.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime14.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime14.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime14.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime14.MonthCalendar.TodayButtonVisible = True
        Me.DateTime14.MonthCalendar.Visible = False
        Me.DateTime14.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime14.Name = "DateTime14"
        Me.DateTime14.Size = New System.Drawing.Size(66, 21)
        Me.DateTime14.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime14.TabIndex = 40
        Me.DateTime14.Value = New Date(2010, 1, 1, 12, 0, 0, 0)
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(27, 146)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(131, 12)
        Me.Label32.TabIndex = 39
        Me.Label32.Text = "凌晨房过房费账目时间:"
        '
        'DateTime13
        '
        '
        '
        '
        Me.DateTime13.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime13.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTime13.ButtonDropDown.Visible = True
        Me.DateTime13.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime13.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        '
        '
        '
        Me.DateTime13.IsPopupCalendarOpen = False
        Me.DateTime13.Location = New System.Drawing.Point(157, 117)
        '
        '
        '
        Me.DateTime13.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime13.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime13.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime13.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTime13.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime13.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime13.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime13.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime13.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTime13.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime13.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime13.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime13.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime13.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime13.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime13.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime13.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime13.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime13.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime13.MonthCalendar.TodayButtonVisible = True
        Me.DateTime13.MonthCalendar.Visible = False
        Me.DateTime13.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime13.Name = "DateTime13"
        Me.DateTime13.Size = New System.Drawing.Size(66, 21)
        Me.DateTime13.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime13.TabIndex = 38
        Me.DateTime13.Value = New Date(2010, 1, 1, 10, 0, 0, 0)
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(15, 121)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(143, 12)
        Me.Label30.TabIndex = 37
        Me.Label30.Text = "预排房转为正式排房时间:"
        '
        'DateTime12
        '
        '
        '
        '
        Me.DateTime12.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime12.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTime12.ButtonDropDown.Visible = True
        Me.DateTime12.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime12.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        '
        '
        '
        Me.DateTime12.IsPopupCalendarOpen = False
        Me.DateTime12.Location = New System.Drawing.Point(157, 92)
        '
        '
        '
        Me.DateTime12.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime12.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime12.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime12.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTime12.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime12.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime12.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime12.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime12.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTime12.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime12.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime12.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime12.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime12.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime12.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime12.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime12.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime12.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime12.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime12.MonthCalendar.TodayButtonVisible = True
        Me.DateTime12.MonthCalendar.Visible = False
        Me.DateTime12.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime12.Name = "DateTime12"
        Me.DateTime12.Size = New System.Drawing.Size(66, 21)
        Me.DateTime12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime12.TabIndex = 34
        Me.DateTime12.Value = New Date(2010, 1, 1, 6, 0, 0, 0)
        '
        'DateTime11
        '
        '
        '
        '
        Me.DateTime11.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime11.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.DateTime11.ButtonDropDown.Visible = True
        Me.DateTime11.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime11.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        '
        '
        '
        Me.DateTime11.IsPopupCalendarOpen = False
        Me.DateTime11.Location = New System.Drawing.Point(157, 66)
        '
        '
        '
        Me.DateTime11.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
    End Sub

End Class
