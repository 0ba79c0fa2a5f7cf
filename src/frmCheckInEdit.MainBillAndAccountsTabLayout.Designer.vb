Partial Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckInEdit))
        '
        'ItemPanel3
        '
        Me.ItemPanel3.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel3.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel3.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel3.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel3.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel3.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel3.ContainerControlProcessDialogKey = True
        Me.ItemPanel3.Controls.Add(Me.Panel7)
        Me.ItemPanel3.DragDropSupport = True
        Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem5})
        Me.ItemPanel3.Location = New System.Drawing.Point(397, 145)
        Me.ItemPanel3.Name = "ItemPanel3"
        Me.ItemPanel3.Size = New System.Drawing.Size(198, 124)
        Me.ItemPanel3.TabIndex = 53
        Me.ItemPanel3.Text = "ItemPanel3"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.LabelX4)
        Me.Panel7.Controls.Add(Me.LabelX3)
        Me.Panel7.Controls.Add(Me.LabelX2)
        Me.Panel7.Controls.Add(Me.LabelX1)
        Me.Panel7.Controls.Add(Me.Label41)
        Me.Panel7.Controls.Add(Me.Label34)
        Me.Panel7.Controls.Add(Me.Label35)
        Me.Panel7.Controls.Add(Me.Label36)
        Me.Panel7.Location = New System.Drawing.Point(3, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(192, 118)
        Me.Panel7.TabIndex = 51
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(61, 94)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(59, 12)
        Me.LabelX4.TabIndex = 37
        Me.LabelX4.Text = "信誉额度:"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Location = New System.Drawing.Point(61, 66)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(59, 12)
        Me.LabelX3.TabIndex = 36
        Me.LabelX3.Text = "客户类型:"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(61, 38)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(59, 12)
        Me.LabelX2.TabIndex = 35
        Me.LabelX2.Text = "客户名称:"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(61, 10)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(59, 12)
        Me.LabelX1.TabIndex = 34
        Me.LabelX1.Text = "客户编号:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 94)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(59, 12)
        Me.Label41.TabIndex = 33
        Me.Label41.Text = "信誉额度:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 66)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(59, 12)
        Me.Label34.TabIndex = 32
        Me.Label34.Text = "客户类型:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 38)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(59, 12)
        Me.Label35.TabIndex = 31
        Me.Label35.Text = "客户名称:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 10)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(59, 12)
        Me.Label36.TabIndex = 30
        Me.Label36.Text = "客户编号:"
        '
        'ControlContainerItem5
        '
        Me.ControlContainerItem5.AllowItemResize = False
        Me.ControlContainerItem5.Control = Me.Panel7
        Me.ControlContainerItem5.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem5.Name = "ControlContainerItem5"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.GroupBox7)
        Me.GroupBox3.Controls.Add(Me.CheckBox8)
        Me.GroupBox3.Controls.Add(Me.ItemPanel13)
        Me.GroupBox3.Controls.Add(Me.ComboBoxS1)
        Me.GroupBox3.Controls.Add(Me.TextBoxMB6)
        Me.GroupBox3.Controls.Add(Me.Label48)
        Me.GroupBox3.Controls.Add(Me.DateTimeMB2)
        Me.GroupBox3.Controls.Add(Me.DateTimeMB1)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.IntInputMB2)
        Me.GroupBox3.Controls.Add(Me.IntInputMB1)
        Me.GroupBox3.Controls.Add(Me.ItemPanel12)
        Me.GroupBox3.Controls.Add(Me.TextBoxMB3)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.TextBoxMB2)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.TextBoxMB4)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.TextBoxMB1)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(382, 269)
        Me.GroupBox3.TabIndex = 87
        Me.GroupBox3.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.LabelRoomA2)
        Me.GroupBox7.Controls.Add(Me.LabelRoomA1)
        Me.GroupBox7.Controls.Add(Me.LabelA1)
        Me.GroupBox7.Location = New System.Drawing.Point(10, 197)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(361, 62)
        Me.GroupBox7.TabIndex = 123
        Me.GroupBox7.TabStop = False
        '
        'LabelRoomA2
        '
        Me.LabelRoomA2.BackColor = System.Drawing.Color.Transparent
        Me.LabelRoomA2.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelRoomA2.ForeColor = System.Drawing.Color.Blue
        Me.LabelRoomA2.Location = New System.Drawing.Point(202, 12)
        Me.LabelRoomA2.Name = "LabelRoomA2"
        Me.LabelRoomA2.Size = New System.Drawing.Size(154, 20)
        Me.LabelRoomA2.TabIndex = 123
        Me.LabelRoomA2.Text = "总计人数：5"
        Me.LabelRoomA2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRoomA1
        '
        Me.LabelRoomA1.BackColor = System.Drawing.Color.Transparent
        Me.LabelRoomA1.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelRoomA1.ForeColor = System.Drawing.Color.Blue
        Me.LabelRoomA1.Location = New System.Drawing.Point(136, 34)
        Me.LabelRoomA1.Name = "LabelRoomA1"
        Me.LabelRoomA1.Size = New System.Drawing.Size(219, 23)
        Me.LabelRoomA1.TabIndex = 122
        Me.LabelRoomA1.Text = "房数: 123   退房: 23   在住: 234"
        Me.LabelRoomA1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelA1
        '
        Me.LabelA1.BackColor = System.Drawing.Color.Transparent
        Me.LabelA1.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelA1.ForeColor = System.Drawing.Color.Blue
        Me.LabelA1.Location = New System.Drawing.Point(5, 12)
        Me.LabelA1.Name = "LabelA1"
        Me.LabelA1.Size = New System.Drawing.Size(121, 23)
        Me.LabelA1.TabIndex = 103
        Me.LabelA1.Text = "总房价"
        Me.LabelA1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox8
        '
        Me.CheckBox8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox8.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.CheckBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox8.Location = New System.Drawing.Point(216, 19)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(74, 23)
        Me.CheckBox8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.CheckBox8.TabIndex = 121
        Me.CheckBox8.Text = "房态显示"
        Me.CheckBox8.TextColor = System.Drawing.Color.Black
        '
        'ItemPanel13
        '
        Me.ItemPanel13.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel13.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel13.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel13.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel13.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel13.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel13.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel13.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel13.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel13.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel13.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel13.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel13.BackgroundStyle.PaddingLeft = 7
        Me.ItemPanel13.BackgroundStyle.PaddingTop = 4
        Me.ItemPanel13.ContainerControlProcessDialogKey = True
        Me.ItemPanel13.DragDropSupport = True
        Me.ItemPanel13.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2})
        Me.ItemPanel13.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel13.Location = New System.Drawing.Point(318, 169)
        Me.ItemPanel13.Name = "ItemPanel13"
        Me.ItemPanel13.Size = New System.Drawing.Size(32, 23)
        Me.ItemPanel13.TabIndex = 108
        Me.ItemPanel13.Text = "ItemPanel13"
        '
        'LabelItem2
        '
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "天"
        '
        'ComboBoxS1
        '
        Me.ComboBoxS1.DisplayMember = "Text"
        Me.ComboBoxS1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxS1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxS1.FormattingEnabled = True
        Me.ComboBoxS1.ItemHeight = 15
        Me.ComboBoxS1.Location = New System.Drawing.Point(283, 82)
        Me.ComboBoxS1.Name = "ComboBoxS1"
        Me.ComboBoxS1.Size = New System.Drawing.Size(88, 21)
        Me.ComboBoxS1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ComboBoxS1.TabIndex = 99
        Me.ComboBoxS1.WatermarkColor = System.Drawing.SystemColors.ControlDark
        Me.ComboBoxS1.WatermarkText = "营销员"
        '
        'TextBoxMB6
        '
        Me.TextBoxMB6.Border.Class = "TextBoxBorder"
        Me.TextBoxMB6.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB6.Enabled = False
        Me.TextBoxMB6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxMB6.Location = New System.Drawing.Point(283, 169)
        Me.TextBoxMB6.Name = "TextBoxMB6"
        Me.TextBoxMB6.Size = New System.Drawing.Size(36, 23)
        Me.TextBoxMB6.TabIndex = 107
        Me.TextBoxMB6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(221, 86)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 12)
        Me.Label48.TabIndex = 98
        Me.Label48.Text = "营销人员:"
        '
        'DateTimeMB2
        '
        '
        '
        '
        Me.DateTimeMB2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeMB2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeMB2.ButtonDropDown.Visible = True
        Me.DateTimeMB2.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeMB2.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeMB2.IsInputReadOnly = True
        Me.DateTimeMB2.IsPopupCalendarOpen = False
        Me.DateTimeMB2.Location = New System.Drawing.Point(68, 141)
        '
        '
        '
        Me.DateTimeMB2.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeMB2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeMB2.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB2.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeMB2.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTimeMB2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeMB2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeMB2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeMB2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeMB2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeMB2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB2.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeMB2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeMB2.Name = "DateTimeMB2"
        Me.DateTimeMB2.Size = New System.Drawing.Size(113, 21)
        Me.DateTimeMB2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeMB2.TabIndex = 106
        Me.DateTimeMB2.Value = New Date(2001, 1, 1, 12, 0, 0, 0)
        '
        'DateTimeMB1
        '
        '
        '
        '
        Me.DateTimeMB1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeMB1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeMB1.ButtonDropDown.Visible = True
        Me.DateTimeMB1.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeMB1.Enabled = False
        Me.DateTimeMB1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeMB1.IsPopupCalendarOpen = False
        Me.DateTimeMB1.Location = New System.Drawing.Point(68, 112)
        '
        '
        '
        Me.DateTimeMB1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeMB1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeMB1.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB1.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeMB1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTimeMB1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeMB1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeMB1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeMB1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeMB1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeMB1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB1.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeMB1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeMB1.Name = "DateTimeMB1"
        Me.DateTimeMB1.Size = New System.Drawing.Size(113, 21)
        Me.DateTimeMB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeMB1.TabIndex = 105
        Me.DateTimeMB1.Value = New Date(2001, 1, 1, 12, 0, 0, 0)
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(220, 174)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(59, 12)
        Me.Label37.TabIndex = 104
        Me.Label37.Text = "预住天数:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 145)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(59, 12)
        Me.Label38.TabIndex = 103
        Me.Label38.Text = "预离日期:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(8, 116)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(59, 12)
        Me.Label39.TabIndex = 102
        Me.Label39.Text = "抵店日期:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(220, 144)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(59, 12)
        Me.Label33.TabIndex = 99
        Me.Label33.Text = "女宾人数:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(220, 115)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 12)
        Me.Label25.TabIndex = 98
        Me.Label25.Text = "男宾人数:"
        '
        'IntInputMB2
        '
        '
        '
        '
        Me.IntInputMB2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.IntInputMB2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IntInputMB2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.IntInputMB2.Location = New System.Drawing.Point(283, 140)
        Me.IntInputMB2.Name = "IntInputMB2"
        Me.IntInputMB2.ShowUpDown = True
        Me.IntInputMB2.Size = New System.Drawing.Size(67, 21)
        Me.IntInputMB2.TabIndex = 97
        '
        'IntInputMB1
        '
        '
        '
        '
        Me.IntInputMB1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.IntInputMB1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IntInputMB1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.IntInputMB1.Location = New System.Drawing.Point(283, 111)
        Me.IntInputMB1.Name = "IntInputMB1"
        Me.IntInputMB1.ShowUpDown = True
        Me.IntInputMB1.Size = New System.Drawing.Size(67, 21)
        Me.IntInputMB1.TabIndex = 96
        '
        'ItemPanel12
        '
        Me.ItemPanel12.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ItemPanel12.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel12.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel12.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel12.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel12.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel12.ContainerControlProcessDialogKey = True
        Me.ItemPanel12.DragDropSupport = True
        Me.ItemPanel12.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ComboBoxMB1})
        Me.ItemPanel12.ItemSpacing = 6
        Me.ItemPanel12.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel12.Location = New System.Drawing.Point(212, 49)
        Me.ItemPanel12.Name = "ItemPanel12"
        Me.ItemPanel12.Size = New System.Drawing.Size(162, 24)
        Me.ItemPanel12.TabIndex = 95
        Me.ItemPanel12.Text = "ItemPanel12"
        '
        'ComboBoxMB1
        '
        Me.ComboBoxMB1.AlwaysShowCaption = True
        Me.ComboBoxMB1.Caption = "预订方式:"
        Me.ComboBoxMB1.ComboWidth = 50
        Me.ComboBoxMB1.DropDownHeight = 106
        Me.ComboBoxMB1.ItemHeight = 16
        Me.ComboBoxMB1.Name = "ComboBoxMB1"
        Me.ComboBoxMB1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBoxMB1.WatermarkText = "预订方式"
        '
        'TextBoxMB3
        '
        Me.TextBoxMB3.Border.Class = "TextBoxBorder"
        Me.TextBoxMB3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB3.FocusHighlightEnabled = True
        Me.TextBoxMB3.Location = New System.Drawing.Point(68, 82)
        Me.TextBoxMB3.Name = "TextBoxMB3"
        Me.TextBoxMB3.Size = New System.Drawing.Size(132, 21)
        Me.TextBoxMB3.TabIndex = 92
        Me.TextBoxMB3.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxMB3.WatermarkText = "预订联系电话"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(8, 86)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 12)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "联系电话:"
        '
        'TextBoxMB2
        '
        Me.TextBoxMB2.Border.Class = "TextBoxBorder"
        Me.TextBoxMB2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB2.FocusHighlightEnabled = True
        Me.TextBoxMB2.Location = New System.Drawing.Point(68, 51)
        Me.TextBoxMB2.Name = "TextBoxMB2"
        Me.TextBoxMB2.Size = New System.Drawing.Size(132, 21)
        Me.TextBoxMB2.TabIndex = 90
        Me.TextBoxMB2.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxMB2.WatermarkText = "预订联系人"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(20, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 12)
        Me.Label15.TabIndex = 89
        Me.Label15.Text = "联系人:"
        '
        'TextBoxMB4
        '
        Me.TextBoxMB4.Border.Class = "TextBoxBorder"
        Me.TextBoxMB4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB4.FocusHighlightEnabled = True
        Me.TextBoxMB4.Location = New System.Drawing.Point(68, 171)
        Me.TextBoxMB4.Name = "TextBoxMB4"
        Me.TextBoxMB4.Size = New System.Drawing.Size(132, 21)
        Me.TextBoxMB4.TabIndex = 88
        Me.TextBoxMB4.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxMB4.WatermarkText = "公司/单位名称"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(31, 175)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 12)
        Me.Label13.TabIndex = 87
        Me.Label13.Text = "单位:"
        '
        'TextBoxMB1
        '
        Me.TextBoxMB1.Border.Class = "TextBoxBorder"
        Me.TextBoxMB1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB1.FocusHighlightEnabled = True
        Me.TextBoxMB1.Location = New System.Drawing.Point(68, 20)
        Me.TextBoxMB1.Name = "TextBoxMB1"
        Me.TextBoxMB1.Size = New System.Drawing.Size(132, 21)
        Me.TextBoxMB1.TabIndex = 86
        Me.TextBoxMB1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxMB1.WatermarkText = "主单名称"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(8, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 85
        Me.Label11.Text = "主单名称:"
        '
        'ItemPanel2
        '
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
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.Controls.Add(Me.Panel6)
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem3})
        Me.ItemPanel2.Location = New System.Drawing.Point(397, 8)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(198, 124)
        Me.ItemPanel2.TabIndex = 52
        Me.ItemPanel2.Text = "ItemPanel2"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.LabelV4)
        Me.Panel6.Controls.Add(Me.LabelV3)
        Me.Panel6.Controls.Add(Me.LabelV2)
        Me.Panel6.Controls.Add(Me.LabelV1)
        Me.Panel6.Controls.Add(Me.Label32)
        Me.Panel6.Controls.Add(Me.Label31)
        Me.Panel6.Controls.Add(Me.Label30)
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(192, 118)
        Me.Panel6.TabIndex = 50
        '
        'LabelV4
        '
        Me.LabelV4.AutoSize = True
        Me.LabelV4.Location = New System.Drawing.Point(61, 94)
        Me.LabelV4.Name = "LabelV4"
        Me.LabelV4.Size = New System.Drawing.Size(59, 12)
        Me.LabelV4.TabIndex = 37
        Me.LabelV4.Text = "当前余额:"
        '
        'LabelV3
        '
        Me.LabelV3.AutoSize = True
        Me.LabelV3.Location = New System.Drawing.Point(61, 66)
        Me.LabelV3.Name = "LabelV3"
        Me.LabelV3.Size = New System.Drawing.Size(59, 12)
        Me.LabelV3.TabIndex = 36
        Me.LabelV3.Text = "会员类型:"
        '
        'LabelV2
        '
        Me.LabelV2.AutoSize = True
        Me.LabelV2.Location = New System.Drawing.Point(61, 38)
        Me.LabelV2.Name = "LabelV2"
        Me.LabelV2.Size = New System.Drawing.Size(59, 12)
        Me.LabelV2.TabIndex = 35
        Me.LabelV2.Text = "会员名称:"
        '
        'LabelV1
        '
        Me.LabelV1.AutoSize = True
        Me.LabelV1.Location = New System.Drawing.Point(61, 10)
        Me.LabelV1.Name = "LabelV1"
        Me.LabelV1.Size = New System.Drawing.Size(59, 12)
        Me.LabelV1.TabIndex = 34
        Me.LabelV1.Text = "会员编号:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 94)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 12)
        Me.Label32.TabIndex = 33
        Me.Label32.Text = "当前余额:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 66)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(59, 12)
        Me.Label31.TabIndex = 32
        Me.Label31.Text = "会员类型:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 38)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 12)
        Me.Label30.TabIndex = 31
        Me.Label30.Text = "会员名称:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(3, 10)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 12)
        Me.Label29.TabIndex = 30
        Me.Label29.Text = "会员编号:"
        '
        'ControlContainerItem3
        '
        Me.ControlContainerItem3.AllowItemResize = False
        Me.ControlContainerItem3.Control = Me.Panel6
        Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.ListView1)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 274)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(587, 406)
        Me.GroupBox4.TabIndex = 101
        Me.GroupBox4.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.编辑排房信息ToolStripMenuItem, Me.删除排房信息ToolStripMenuItem, Me.ToolStripMenuItem1, Me.设置为主账房ToolStripMenuItem, Me.ToolStripMenuItem2, Me.刷新排房信息ToolStripMenuItem, Me.ToolStripMenuItem3, Me.读身份证ToolStripMenuItem, Me.读身份证同住1ToolStripMenuItem, Me.读身份证同住2ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(160, 176)
        '
        '编辑排房信息ToolStripMenuItem
        '
        Me.编辑排房信息ToolStripMenuItem.Name = "编辑排房信息ToolStripMenuItem"
        Me.编辑排房信息ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.编辑排房信息ToolStripMenuItem.Text = "编辑排房信息"
        '
        '删除排房信息ToolStripMenuItem
        '
        Me.删除排房信息ToolStripMenuItem.Name = "删除排房信息ToolStripMenuItem"
        Me.删除排房信息ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.删除排房信息ToolStripMenuItem.Text = "删除排房信息"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(156, 6)
        '
        '设置为主账房ToolStripMenuItem
        '
        Me.设置为主账房ToolStripMenuItem.Name = "设置为主账房ToolStripMenuItem"
        Me.设置为主账房ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.设置为主账房ToolStripMenuItem.Text = "设置为主账房"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(156, 6)
        '
        '刷新排房信息ToolStripMenuItem
        '
        Me.刷新排房信息ToolStripMenuItem.Name = "刷新排房信息ToolStripMenuItem"
        Me.刷新排房信息ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.刷新排房信息ToolStripMenuItem.Text = "刷新排房信息"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(156, 6)
        '
        '读身份证ToolStripMenuItem
        '
        Me.读身份证ToolStripMenuItem.Name = "读身份证ToolStripMenuItem"
        Me.读身份证ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.读身份证ToolStripMenuItem.Text = "读身份证"
        '
        '读身份证同住1ToolStripMenuItem
        '
        Me.读身份证同住1ToolStripMenuItem.Name = "读身份证同住1ToolStripMenuItem"
        Me.读身份证同住1ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.读身份证同住1ToolStripMenuItem.Text = "读身份证 同住1"
        '
        '读身份证同住2ToolStripMenuItem
        '
        Me.读身份证同住2ToolStripMenuItem.Name = "读身份证同住2ToolStripMenuItem"
        Me.读身份证同住2ToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.读身份证同住2ToolStripMenuItem.Text = "读身份证 同住2"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "RowM.png")
        '
        'SuperTabItem5
        '
        Me.SuperTabItem5.AttachedControl = Me.SuperTabControlPanel5
        Me.SuperTabItem5.GlobalItem = False
        Me.SuperTabItem5.Name = "SuperTabItem5"
        Me.SuperTabItem5.Text = "主单信息"
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Controls.Add(Me.GroupBox5)
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(72, 0)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(602, 688)
        Me.SuperTabControlPanel3.TabIndex = 0
        Me.SuperTabControlPanel3.TabItem = Me.SuperTabItem3
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.ListView2)
        Me.GroupBox5.Location = New System.Drawing.Point(2, -4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(597, 689)
        Me.GroupBox5.TabIndex = 102
        Me.GroupBox5.TabStop = False
        '
        'SuperTabItem3
        '
        Me.SuperTabItem3.AttachedControl = Me.SuperTabControlPanel3
        Me.SuperTabItem3.GlobalItem = False
        Me.SuperTabItem3.Name = "SuperTabItem3"
        Me.SuperTabItem3.Text = "客房账目"
        '
        'ItemRoom4
        '
        Me.ItemRoom4.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemRoom4.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemRoom4.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemRoom4.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom4.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemRoom4.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemRoom4.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom4.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemRoom4.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom4.BackgroundStyle.BorderRightWidth = 1
        Me.ItemRoom4.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom4.BackgroundStyle.BorderTopWidth = 1
        Me.ItemRoom4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemRoom4.BackgroundStyle.PaddingLeft = 5
        Me.ItemRoom4.BackgroundStyle.PaddingRight = 5
        Me.ItemRoom4.BackgroundStyle.PaddingTop = 5
        Me.ItemRoom4.ContainerControlProcessDialogKey = True
        Me.ItemRoom4.DragDropSupport = True
        Me.ItemRoom4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBox5, Me.CheckBox6})
        Me.ItemRoom4.ItemSpacing = 5
        Me.ItemRoom4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemRoom4.Location = New System.Drawing.Point(819, 429)
        Me.ItemRoom4.Name = "ItemRoom4"
        Me.ItemRoom4.Size = New System.Drawing.Size(70, 62)
        Me.ItemRoom4.TabIndex = 49
        Me.ItemRoom4.Text = "ItemPanel1"
        '
        'CheckBox5
        '
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Text = "已加床"
        '
        'CheckBox6
        '
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Text = "续住房"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'ItemPanel1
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
        Me.ItemPanel1.Controls.Add(Me.Panel9)
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem7})
        Me.ItemPanel1.Location = New System.Drawing.Point(681, 500)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(208, 60)
        Me.ItemPanel1.TabIndex = 50
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.Controls.Add(Me.ButtonX7)
        Me.Panel9.Controls.Add(Me.LabelAG2)
        Me.Panel9.Controls.Add(Me.LabelAG1)
        Me.Panel9.Controls.Add(Me.Label49)
        Me.Panel9.Controls.Add(Me.Label53)
        Me.Panel9.Location = New System.Drawing.Point(3, 2)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(202, 55)
        Me.Panel9.TabIndex = 36
        '
        'ButtonX7
        '
        Me.ButtonX7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX7.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX7.Enabled = False
        Me.ButtonX7.Location = New System.Drawing.Point(121, 7)
        Me.ButtonX7.Name = "ButtonX7"
        Me.ButtonX7.Size = New System.Drawing.Size(79, 26)
        Me.ButtonX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX7.TabIndex = 46
        Me.ButtonX7.Text = "应用同行房"
        '
        'LabelAG2
        '
        Me.LabelAG2.AutoSize = True
        Me.LabelAG2.Location = New System.Drawing.Point(59, 33)
        Me.LabelAG2.Name = "LabelAG2"
        Me.LabelAG2.Size = New System.Drawing.Size(59, 12)
        Me.LabelAG2.TabIndex = 40
        Me.LabelAG2.Text = "中介名称:"
        '
        'LabelAG1
        '
        Me.LabelAG1.AutoSize = True
        Me.LabelAG1.Location = New System.Drawing.Point(59, 10)
End Sub
End Class
