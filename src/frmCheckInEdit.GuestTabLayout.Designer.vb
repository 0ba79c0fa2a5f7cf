Partial Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        'ItemPanel5
        Me.ItemPanel5.ContainerControlProcessDialogKey = True
        Me.ItemPanel5.DragDropSupport = True
        Me.ItemPanel5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ComboBoxA1, Me.ComboBoxA3})
        Me.ItemPanel5.ItemSpacing = 3
        Me.ItemPanel5.Location = New System.Drawing.Point(162, 17)
        Me.ItemPanel5.Name = "ItemPanel5"
        Me.ItemPanel5.Size = New System.Drawing.Size(237, 24)
        Me.ItemPanel5.TabIndex = 82
        Me.ItemPanel5.Text = "ItemPanel5"
        'ComboBoxA1
        Me.ComboBoxA1.AlwaysShowCaption = True
        Me.ComboBoxA1.Caption = "性别:"
        Me.ComboBoxA1.ComboWidth = 60
        Me.ComboBoxA1.DropDownHeight = 106
        Me.ComboBoxA1.ItemHeight = 16
        Me.ComboBoxA1.Name = "ComboBoxA1"
        Me.ComboBoxA1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBoxA1.WatermarkText = "性别"
        'ComboBoxA3
        Me.ComboBoxA3.AlwaysShowCaption = True
        Me.ComboBoxA3.Caption = "民族:"
        Me.ComboBoxA3.ComboWidth = 80
        Me.ComboBoxA3.DropDownHeight = 106
        Me.ComboBoxA3.ItemHeight = 16
        Me.ComboBoxA3.Name = "ComboBoxA3"
        'Panel4
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.Location = New System.Drawing.Point(11, 112)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(566, 1)
        Me.Panel4.TabIndex = 74
        'TextBoxB4
        Me.TextBoxB4.Border.Class = "TextBoxBorder"
        Me.TextBoxB4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB4.FocusHighlightEnabled = True
        Me.TextBoxB4.Location = New System.Drawing.Point(447, 157)
        Me.TextBoxB4.Name = "TextBoxB4"
        Me.TextBoxB4.Size = New System.Drawing.Size(131, 21)
        Me.TextBoxB4.TabIndex = 17
        Me.TextBoxB4.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxB4.WatermarkText = "同住宾客2电话"
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(413, 161)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 12)
        Me.Label21.TabIndex = 72
        Me.Label21.Text = "电话:"
        'TextBoxB3
        Me.TextBoxB3.Border.Class = "TextBoxBorder"
        Me.TextBoxB3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB3.FocusHighlightEnabled = True
        Me.TextBoxB3.Location = New System.Drawing.Point(48, 187)
        Me.TextBoxB3.Name = "TextBoxB3"
        Me.TextBoxB3.Size = New System.Drawing.Size(530, 21)
        Me.TextBoxB3.TabIndex = 19
        Me.TextBoxB3.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxB3.WatermarkText = "同住宾客2详细地址"
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(9, 191)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 12)
        Me.Label22.TabIndex = 70
        Me.Label22.Text = "地址:"
        'TextBoxB2
        Me.TextBoxB2.Border.Class = "TextBoxBorder"
        Me.TextBoxB2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB2.FocusHighlightEnabled = True
        Me.TextBoxB2.Location = New System.Drawing.Point(159, 156)
        Me.TextBoxB2.Name = "TextBoxB2"
        Me.TextBoxB2.Size = New System.Drawing.Size(188, 21)
        Me.TextBoxB2.TabIndex = 18
        Me.TextBoxB2.WatermarkColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxB2.WatermarkText = "同住宾客2证件号"
        'TextBoxB1
        Me.TextBoxB1.Border.Class = "TextBoxBorder"
        Me.TextBoxB1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB1.FocusHighlightEnabled = True
        Me.TextBoxB1.Location = New System.Drawing.Point(48, 125)
        Me.TextBoxB1.Name = "TextBoxB1"
        Me.TextBoxB1.Size = New System.Drawing.Size(107, 21)
        Me.TextBoxB1.TabIndex = 16
        Me.TextBoxB1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxB1.WatermarkText = "同住宾客2姓名"
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(9, 129)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(35, 12)
        Me.Label24.TabIndex = 65
        Me.Label24.Text = "姓名:"
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(413, 127)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 12)
        Me.Label26.TabIndex = 62
        Me.Label26.Text = "生日:"
        'DateTimeB
        Me.DateTimeB.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeB.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeB.ButtonDropDown.Visible = True
        Me.DateTimeB.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeB.Format = DevComponents.Editors.eDateTimePickerFormat.[Custom]
        Me.DateTimeB.IsPopupCalendarOpen = False
        Me.DateTimeB.Location = New System.Drawing.Point(448, 123)
        Me.DateTimeB.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.DateTimeB.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeB.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeB.MonthCalendar.ClearButtonVisible = True
        Me.DateTimeB.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeB.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeB.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeB.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeB.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeB.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeB.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeB.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeB.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTimeB.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeB.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        Me.DateTimeB.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeB.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeB.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeB.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeB.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeB.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeB.Name = "DateTimeB"
        Me.DateTimeB.Size = New System.Drawing.Size(130, 21)
        Me.DateTimeB.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTimeB.TabIndex = 61
        Me.DateTimeB.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        'TextBoxA4
        Me.TextBoxA4.Border.Class = "TextBoxBorder"
        Me.TextBoxA4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA4.FocusHighlightEnabled = True
        Me.TextBoxA4.Location = New System.Drawing.Point(448, 49)
        Me.TextBoxA4.Name = "TextBoxA4"
        Me.TextBoxA4.Size = New System.Drawing.Size(130, 21)
        Me.TextBoxA4.TabIndex = 13
        Me.TextBoxA4.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxA4.WatermarkText = "同住宾客1电话"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(413, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 12)
        Me.Label20.TabIndex = 59
        Me.Label20.Text = "电话:"
        'TextBoxA3
        Me.TextBoxA3.Border.Class = "TextBoxBorder"
        Me.TextBoxA3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA3.FocusHighlightEnabled = True
        Me.TextBoxA3.Location = New System.Drawing.Point(48, 79)
        Me.TextBoxA3.Name = "TextBoxA3"
        Me.TextBoxA3.Size = New System.Drawing.Size(530, 21)
        Me.TextBoxA3.TabIndex = 15
        Me.TextBoxA3.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxA3.WatermarkText = "同住宾客1详细地址"
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 83)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 12)
        Me.Label16.TabIndex = 57
        Me.Label16.Text = "地址:"
        'TextBoxA2
        Me.TextBoxA2.Border.Class = "TextBoxBorder"
        Me.TextBoxA2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA2.FocusHighlightEnabled = True
        Me.TextBoxA2.Location = New System.Drawing.Point(160, 49)
        Me.TextBoxA2.Name = "TextBoxA2"
        Me.TextBoxA2.Size = New System.Drawing.Size(187, 21)
        Me.TextBoxA2.TabIndex = 14
        Me.TextBoxA2.WatermarkColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxA2.WatermarkText = "同住宾客1证件号"
        'TextBoxA1
        Me.TextBoxA1.Border.Class = "TextBoxBorder"
        Me.TextBoxA1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA1.FocusHighlightEnabled = True
        Me.TextBoxA1.Location = New System.Drawing.Point(48, 18)
        Me.TextBoxA1.Name = "TextBoxA1"
        Me.TextBoxA1.Size = New System.Drawing.Size(108, 21)
        Me.TextBoxA1.TabIndex = 12
        Me.TextBoxA1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxA1.WatermarkText = "同住宾客1姓名"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 12)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "姓名:"
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(412, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 12)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "生日:"
        'DateTimeA
        Me.DateTimeA.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeA.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeA.ButtonDropDown.Visible = True
        Me.DateTimeA.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeA.Format = DevComponents.Editors.eDateTimePickerFormat.[Custom]
        Me.DateTimeA.IsPopupCalendarOpen = False
        Me.DateTimeA.Location = New System.Drawing.Point(448, 18)
        Me.DateTimeA.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.DateTimeA.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeA.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeA.MonthCalendar.ClearButtonVisible = True
        Me.DateTimeA.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeA.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeA.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeA.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeA.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeA.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeA.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeA.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeA.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTimeA.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeA.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        Me.DateTimeA.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeA.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeA.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeA.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeA.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeA.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeA.Name = "DateTimeA"
        Me.DateTimeA.Size = New System.Drawing.Size(129, 21)
        Me.DateTimeA.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTimeA.TabIndex = 41
        Me.DateTimeA.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ButtonF3)
        Me.GroupBox1.Controls.Add(Me.Label50)
        Me.GroupBox1.Controls.Add(Me.TextBoxMB7)
        Me.GroupBox1.Controls.Add(Me.ButtonS1)
        Me.GroupBox1.Controls.Add(Me.ComboBox8)
        Me.GroupBox1.Controls.Add(Me.ButtonP1)
        Me.GroupBox1.Controls.Add(Me.ItemPanel23)
        Me.GroupBox1.Controls.Add(Me.ButtonX5)
        Me.GroupBox1.Controls.Add(Me.Label46)
        Me.GroupBox1.Controls.Add(Me.ButtonX3)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.TextBoxM8)
        Me.GroupBox1.Controls.Add(Me.Label45)
        Me.GroupBox1.Controls.Add(Me.TextBoxM7)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.TextBoxM9)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.ItemPanel4)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.ButtonX1)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.TextBoxM6)
        Me.GroupBox1.Controls.Add(Me.TextBoxM11)
        Me.GroupBox1.Controls.Add(Me.TextBoxM5)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.TextBoxM10)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.TextBoxM2)
        Me.GroupBox1.Controls.Add(Me.TextBoxM3)
        Me.GroupBox1.Controls.Add(Me.TextBoxM1)
        Me.GroupBox1.Controls.Add(Me.TextBoxM4)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DateTime1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(586, 346)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        'ButtonF3
        Me.ButtonF3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonF3.Location = New System.Drawing.Point(14, 295)
        Me.ButtonF3.Name = "ButtonF3"
        Me.ButtonF3.Size = New System.Drawing.Size(32, 39)
        Me.ButtonF3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonF3.TabIndex = 104
        Me.ButtonF3.Text = "保存描述"
        Me.ButtonF3.TextColor = System.Drawing.Color.Red
        Me.ButtonF3.Visible = False
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.Label50.Location = New System.Drawing.Point(337, 176)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(35, 12)
        Me.Label50.TabIndex = 103
        Me.Label50.Text = "编号:"
        'TextBoxMB7
        Me.TextBoxMB7.Border.Class = "TextBoxBorder"
        Me.TextBoxMB7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB7.FocusHighlightEnabled = True
        Me.TextBoxMB7.Location = New System.Drawing.Point(375, 172)
        Me.TextBoxMB7.Name = "TextBoxMB7"
        Me.TextBoxMB7.Size = New System.Drawing.Size(202, 21)
        Me.TextBoxMB7.TabIndex = 102
        Me.TextBoxMB7.WatermarkColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxMB7.WatermarkText = "网站订单编号"
        'ButtonS1
        Me.ButtonS1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonS1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonS1.Location = New System.Drawing.Point(518, 16)
        Me.ButtonS1.Name = "ButtonS1"
        Me.ButtonS1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonS1.Size = New System.Drawing.Size(59, 25)
        Me.ButtonS1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonS1.TabIndex = 101
        Me.ButtonS1.Text = "发送短信"
        'ComboBox8
        Me.ComboBox8.DisplayMember = "Text"
        Me.ComboBox8.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.ItemHeight = 15
        Me.ComboBox8.Location = New System.Drawing.Point(102, 77)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(65, 21)
        Me.ComboBox8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBox8.TabIndex = 100
        Me.ComboBox8.WatermarkColor = System.Drawing.SystemColors.ControlDark
        Me.ComboBox8.WatermarkText = "早餐"
        'ButtonP1
        Me.ButtonP1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonP1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonP1.Location = New System.Drawing.Point(472, 76)
        Me.ButtonP1.Name = "ButtonP1"
        Me.ButtonP1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonP1.Size = New System.Drawing.Size(43, 24)
        Me.ButtonP1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonP1.TabIndex = 86
        Me.ButtonP1.Text = "照片"
        Me.ButtonP1.Visible = False
        'ItemPanel23
        Me.ItemPanel23.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ItemPanel23.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel23.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel23.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel23.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel23.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel23.ContainerControlProcessDialogKey = True
        Me.ItemPanel23.DragDropSupport = True
        Me.ItemPanel23.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ComboBox2, Me.ComboBox7, Me.ComboBox5, Me.ComboBox3, Me.ComboBox4})
        Me.ItemPanel23.ItemSpacing = 6
        Me.ItemPanel23.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel23.Location = New System.Drawing.Point(178, 16)
        Me.ItemPanel23.Name = "ItemPanel23"
        Me.ItemPanel23.Size = New System.Drawing.Size(143, 144)
        Me.ItemPanel23.TabIndex = 31
        Me.ItemPanel23.Text = "ItemPanel23"
        'ComboBox2
        Me.ComboBox2.AlwaysShowCaption = True
        Me.ComboBox2.Caption = "客源:"
        Me.ComboBox2.ComboWidth = 50
        Me.ComboBox2.DropDownHeight = 106
        Me.ComboBox2.ItemHeight = 16
        Me.ComboBox2.LabelForeColor = System.Drawing.Color.Blue
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBox2.WatermarkText = "选择客源类型"
        'ComboBox7
        Me.ComboBox7.AlwaysShowCaption = True
        Me.ComboBox7.Caption = "渠道:"
        Me.ComboBox7.DropDownHeight = 106
        Me.ComboBox7.ItemHeight = 16
        Me.ComboBox7.Name = "ComboBox7"
        'ComboBox5
        Me.ComboBox5.AlwaysShowCaption = True
        Me.ComboBox5.Caption = "证件:"
        Me.ComboBox5.ComboWidth = 50
        Me.ComboBox5.DropDownHeight = 106
        Me.ComboBox5.ItemHeight = 16
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBox5.WatermarkText = "证件类型"
        'ComboBox3
        Me.ComboBox3.AlwaysShowCaption = True
        Me.ComboBox3.Caption = "国籍:"
        Me.ComboBox3.ComboWidth = 50
        Me.ComboBox3.DropDownHeight = 106
        Me.ComboBox3.ItemHeight = 16
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBox3.WatermarkText = "选择国籍"
        'ComboBox4
        Me.ComboBox4.AlwaysShowCaption = True
        Me.ComboBox4.Caption = "民族:"
        Me.ComboBox4.ComboWidth = 50
        Me.ComboBox4.DropDownHeight = 106
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBox4.WatermarkText = "选择民族"
        'ButtonX5
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX5.Enabled = False
        Me.ButtonX5.Location = New System.Drawing.Point(102, 45)
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX5.Size = New System.Drawing.Size(65, 24)
        Me.ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX5.TabIndex = 85
        Me.ButtonX5.Text = "客史 F6"
        'Label46
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(191, 164)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(35, 12)
        Me.Label46.TabIndex = 65
        Me.Label46.Text = "事由:"
        Me.Label46.Visible = False
        'ButtonX3
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(518, 108)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX3.Size = New System.Drawing.Size(60, 24)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.TabIndex = 84
        Me.ButtonX3.Text = "公安数据"
        'Label47
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(9, 141)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(35, 12)
        Me.Label47.TabIndex = 64
        Me.Label47.Text = "去往:"
        'TextBoxM8
        Me.TextBoxM8.Border.Class = "TextBoxBorder"
        Me.TextBoxM8.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxM8.FocusHighlightEnabled = True
        Me.TextBoxM8.Location = New System.Drawing.Point(375, 109)
        Me.TextBoxM8.Name = "TextBoxM8"
        Me.TextBoxM8.Size = New System.Drawing.Size(140, 21)
        Me.TextBoxM8.TabIndex = 5
        Me.TextBoxM8.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxM8.WatermarkText = "从何处来"
        'Label45
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(337, 143)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(35, 12)
        Me.Label45.TabIndex = 63
        Me.Label45.Text = "单位:"
        'TextBoxM7
        Me.TextBoxM7.Border.Class = "TextBoxBorder"
        Me.TextBoxM7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxM7.FocusHighlightEnabled = True
        Me.TextBoxM7.Location = New System.Drawing.Point(229, 159)
        Me.TextBoxM7.Name = "TextBoxM7"
        Me.TextBoxM7.Size = New System.Drawing.Size(102, 21)
        Me.TextBoxM7.TabIndex = 9
        Me.TextBoxM7.Visible = False
        Me.TextBoxM7.WatermarkColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxM7.WatermarkText = "事由停留"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(337, 113)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 12)
        Me.Label14.TabIndex = 82
        Me.Label14.Text = "来自:"
        'TextBoxM9
        Me.TextBoxM9.Border.Class = "TextBoxBorder"
        Me.TextBoxM9.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxM9.FocusHighlightEnabled = True
        Me.TextBoxM9.Location = New System.Drawing.Point(47, 139)
        Me.TextBoxM9.Name = "TextBoxM9"
        Me.TextBoxM9.Size = New System.Drawing.Size(120, 21)
        Me.TextBoxM9.TabIndex = 7
        Me.TextBoxM9.WatermarkColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxM9.WatermarkText = "去往何处"
        'Label44
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(9, 174)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(35, 12)
        Me.Label44.TabIndex = 62
        Me.Label44.Text = "地址:"
        'ItemPanel4
        Me.ItemPanel4.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ItemPanel4.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel4.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel4.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel4.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel4.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel4.ContainerControlProcessDialogKey = True
        Me.ItemPanel4.DragDropSupport = True
        Me.ItemPanel4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ComboBox1, Me.ComboBox6})
        Me.ItemPanel4.ItemSpacing = 6
        Me.ItemPanel4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel4.Location = New System.Drawing.Point(1, 45)
        Me.ItemPanel4.Name = "ItemPanel4"
        Me.ItemPanel4.Size = New System.Drawing.Size(99, 54)
        Me.ItemPanel4.TabIndex = 81
        Me.ItemPanel4.Text = "ItemPanel4"
        'ComboBox1
        Me.ComboBox1.AlwaysShowCaption = True
        Me.ComboBox1.Caption = "性别:"
        Me.ComboBox1.ComboWidth = 50
        Me.ComboBox1.DropDownHeight = 106
        Me.ComboBox1.ItemHeight = 16
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBox1.WatermarkText = "选择客源类型"
        'ComboBox6
        Me.ComboBox6.AlwaysShowCaption = True
        Me.ComboBox6.Caption = "人数:"
        Me.ComboBox6.ComboWidth = 50
        Me.ComboBox6.DropDownHeight = 106
        Me.ComboBox6.ItemHeight = 16
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBox6.WatermarkText = "选择国籍"
        'Label43
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(337, 51)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(35, 12)
        Me.Label43.TabIndex = 61
        Me.Label43.Text = "地区:"
        'ButtonX1
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(518, 76)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX1.Size = New System.Drawing.Size(60, 24)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 80
        Me.ButtonX1.Text = "扫描 F4"
        'Label42
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Blue
        Me.Label42.Location = New System.Drawing.Point(337, 22)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(35, 12)
        Me.Label42.TabIndex = 60
        Me.Label42.Text = "电话:"
        'TextBoxM6
        Me.TextBoxM6.Border.Class = "TextBoxBorder"
        Me.TextBoxM6.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxM6.FocusHighlightEnabled = True
        Me.TextBoxM6.Location = New System.Drawing.Point(375, 139)
        Me.TextBoxM6.Name = "TextBoxM6"
        Me.TextBoxM6.Size = New System.Drawing.Size(202, 21)
        Me.TextBoxM6.TabIndex = 8
        Me.TextBoxM6.WatermarkColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxM6.WatermarkText = "公司单位"
        'TextBoxM11
        Me.TextBoxM11.Border.Class = "TextBoxBorder"
        Me.TextBoxM11.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxM11.DisabledBackColor = System.Drawing.Color.White
        Me.TextBoxM11.FocusHighlightEnabled = True
        Me.TextBoxM11.Location = New System.Drawing.Point(47, 257)
        Me.TextBoxM11.Multiline = True
        Me.TextBoxM11.Name = "TextBoxM11"
        Me.TextBoxM11.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxM11.Size = New System.Drawing.Size(529, 78)
        Me.TextBoxM11.TabIndex = 11
        Me.TextBoxM11.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxM11.WatermarkText = "备注描述信息"
        'TextBoxM5
        Me.TextBoxM5.Border.Class = "TextBoxBorder"
        Me.TextBoxM5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxM5.FocusHighlightEnabled = True
        Me.TextBoxM5.Location = New System.Drawing.Point(47, 171)
        Me.TextBoxM5.Name = "TextBoxM5"
        Me.TextBoxM5.Size = New System.Drawing.Size(270, 21)
        Me.TextBoxM5.TabIndex = 6
        Me.TextBoxM5.WatermarkColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxM5.WatermarkText = "详细地址"
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 262)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 12)
        Me.Label28.TabIndex = 78
        Me.Label28.Text = "描述:"
        'TextBoxM10
        Me.TextBoxM10.Border.Class = "TextBoxBorder"
        Me.TextBoxM10.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxM10.FocusHighlightEnabled = True
        Me.TextBoxM10.Location = New System.Drawing.Point(47, 203)
        Me.TextBoxM10.Multiline = True
        Me.TextBoxM10.Name = "TextBoxM10"
        Me.TextBoxM10.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxM10.Size = New System.Drawing.Size(530, 46)
        Me.TextBoxM10.TabIndex = 10
        Me.TextBoxM10.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxM10.WatermarkText = "退房提醒内容"
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 207)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 12)
        Me.Label27.TabIndex = 76
        Me.Label27.Text = "提醒:"
        'TextBoxM2
        Me.TextBoxM2.Border.Class = "TextBoxBorder"
        Me.TextBoxM2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxM2.FocusHighlightEnabled = True
        Me.TextBoxM2.Location = New System.Drawing.Point(323, 78)
        Me.TextBoxM2.Name = "TextBoxM2"
        Me.TextBoxM2.Size = New System.Drawing.Size(192, 21)
        Me.TextBoxM2.TabIndex = 4
        Me.TextBoxM2.WatermarkColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxM2.WatermarkText = "输入或扫描证件号"
        'TextBoxM3
        Me.TextBoxM3.Border.Class = "TextBoxBorder"
        Me.TextBoxM3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxM3.FocusHighlightEnabled = True
        Me.TextBoxM3.Location = New System.Drawing.Point(375, 47)
        Me.TextBoxM3.Name = "TextBoxM3"
        Me.TextBoxM3.Size = New System.Drawing.Size(202, 21)
        Me.TextBoxM3.TabIndex = 3
        Me.TextBoxM3.WatermarkColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxM3.WatermarkText = "地址所属省市地区"
        'TextBoxM1
        Me.TextBoxM1.Border.Class = "TextBoxBorder"
        Me.TextBoxM1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxM1.FocusHighlightEnabled = True
        Me.TextBoxM1.Location = New System.Drawing.Point(47, 17)
        Me.TextBoxM1.Name = "TextBoxM1"
        Me.TextBoxM1.Size = New System.Drawing.Size(120, 21)
        Me.TextBoxM1.TabIndex = 1
        Me.TextBoxM1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxM1.WatermarkText = "输入宾客名称"
        'TextBoxM4
        Me.TextBoxM4.Border.Class = "TextBoxBorder"
        Me.TextBoxM4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxM4.FocusHighlightEnabled = True
        Me.TextBoxM4.Location = New System.Drawing.Point(375, 18)
        Me.TextBoxM4.Name = "TextBoxM4"
        Me.TextBoxM4.Size = New System.Drawing.Size(140, 21)
        Me.TextBoxM4.TabIndex = 2
        Me.TextBoxM4.WatermarkColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxM4.WatermarkText = "联系电话"
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(9, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 12)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "姓名:"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "生日:"
        'DateTime1
        Me.DateTime1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTime1.ButtonDropDown.Visible = True
        Me.DateTime1.CustomFormat = "yyyy-MM-dd"
        Me.DateTime1.Format = DevComponents.Editors.eDateTimePickerFormat.[Custom]
        Me.DateTime1.IsPopupCalendarOpen = False
        Me.DateTime1.Location = New System.Drawing.Point(47, 108)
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
        Me.DateTime1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.TodayButtonVisible = True
        Me.DateTime1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime1.Name = "DateTime1"
        Me.DateTime1.Size = New System.Drawing.Size(120, 21)
        Me.DateTime1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime1.TabIndex = 23
        Me.DateTime1.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        'GroupBox6
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.Label52)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.TextBoxMB5)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 616)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(587, 64)
        Me.GroupBox6.TabIndex = 30
        Me.GroupBox6.TabStop = False
        'Label52
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(9, 36)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(35, 12)
        Me.Label52.TabIndex = 95
        Me.Label52.Text = "备注:"
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(9, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 93
        Me.Label23.Text = "主单"
        'TextBoxMB5
        Me.TextBoxMB5.Border.Class = "TextBoxBorder"
        Me.TextBoxMB5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB5.FocusHighlightEnabled = True
        Me.TextBoxMB5.Location = New System.Drawing.Point(47, 17)
        Me.TextBoxMB5.Multiline = True
        Me.TextBoxMB5.Name = "TextBoxMB5"
        Me.TextBoxMB5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxMB5.Size = New System.Drawing.Size(531, 36)
        Me.TextBoxMB5.TabIndex = 94
        Me.TextBoxMB5.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxMB5.WatermarkText = "主单备注描述"
        'SuperTabItem1
        Me.SuperTabItem1.AttachedControl = Me.TabControlRoom1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "宾客资料"
        'SuperTabControlPanel5
        Me.SuperTabControlPanel5.Controls.Add(Me.ItemPanel3)
        Me.SuperTabControlPanel5.Controls.Add(Me.GroupBox3)
        Me.SuperTabControlPanel5.Controls.Add(Me.ItemPanel2)
        Me.SuperTabControlPanel5.Controls.Add(Me.GroupBox4)
        Me.SuperTabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel5.Location = New System.Drawing.Point(72, 0)
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        Me.SuperTabControlPanel5.Size = New System.Drawing.Size(602, 688)
        Me.SuperTabControlPanel5.TabIndex = 0
        Me.SuperTabControlPanel5.TabItem = Me.SuperTabItem5
        'ItemPanel3
        Me.ItemPanel3.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel3.BackgroundStyle.BackColorGradientAngle = 90
    End Sub

End Class
