Partial Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents TextBox1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents DateTime4 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents DateTime3 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents DateTime2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButTime1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemRoom3 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents CheckBox1 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBox2 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemPanel15 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents ButtonX10 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button12 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button11 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button10 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonR3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonR2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonR1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents TabControlRoom1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelBN As System.Windows.Forms.Label
    Friend WithEvents LabelT5 As System.Windows.Forms.Label
    Friend WithEvents LabelT0 As System.Windows.Forms.Label
    Friend WithEvents LabelWX As System.Windows.Forms.Label
    Friend WithEvents ButtonP3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonP2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonB1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonA1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemPanel9 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ComboBoxA2 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ItemPanel8 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ComboBoxB2 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ItemPanel6 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ComboBoxB1 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ComboBoxB3 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ItemPanel5 As DevComponents.DotNetBar.ItemPanel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'TextBox1
        '
        Me.TextBox1.TabIndex = 34
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DateTime4
        '
        '
        '
        '
        Me.DateTime4.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.DateTime4.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTime4.ButtonDropDown.Visible = True
        Me.DateTime4.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime4.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTime4.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTime4.IsPopupCalendarOpen = False
        Me.DateTime4.Location = New System.Drawing.Point(38, 67)
        '
        '
        '
        Me.DateTime4.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime4.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime4.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime4.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime4.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime4.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime4.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime4.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime4.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime4.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime4.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime4.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime4.MonthCalendar.TodayButtonVisible = True
        Me.DateTime4.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime4.Name = "DateTime4"
        Me.DateTime4.Size = New System.Drawing.Size(160, 21)
        Me.DateTime4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime4.TabIndex = 33
        Me.DateTime4.Value = New Date(2001, 1, 1, 12, 0, 0, 0)
        '
        'DateTime3
        '
        '
        '
        '
        Me.DateTime3.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.DateTime3.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTime3.ButtonDropDown.Visible = True
        Me.DateTime3.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime3.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTime3.Enabled = False
        Me.DateTime3.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTime3.IsPopupCalendarOpen = False
        Me.DateTime3.Location = New System.Drawing.Point(38, 36)
        '
        '
        '
        Me.DateTime3.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime3.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime3.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime3.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime3.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime3.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime3.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime3.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime3.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime3.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime3.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime3.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime3.MonthCalendar.TodayButtonVisible = True
        Me.DateTime3.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime3.Name = "DateTime3"
        Me.DateTime3.Size = New System.Drawing.Size(160, 21)
        Me.DateTime3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime3.TabIndex = 32
        Me.DateTime3.Value = New Date(2001, 1, 1, 12, 0, 0, 0)
        '
        'DateTime2
        '
        '
        '
        '
        Me.DateTime2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.DateTime2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTime2.ButtonDropDown.Visible = True
        Me.DateTime2.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTime2.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTime2.Enabled = False
        Me.DateTime2.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTime2.IsPopupCalendarOpen = False
        Me.DateTime2.Location = New System.Drawing.Point(38, 5)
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
        Me.DateTime2.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.MonthCalendar.TodayButtonVisible = True
        Me.DateTime2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime2.Name = "DateTime2"
        Me.DateTime2.Size = New System.Drawing.Size(160, 21)
        Me.DateTime2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime2.TabIndex = 31
        Me.DateTime2.Value = New Date(2001, 1, 1, 12, 0, 0, 0)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 12)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "预住:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "接待:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "预离:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "预到:"
        '
        'ButTime1
        '
        Me.ButTime1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButTime1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButTime1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButTime1.Location = New System.Drawing.Point(113, 97)
        Me.ButTime1.Name = "ButTime1"
        Me.ButTime1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButTime1.Size = New System.Drawing.Size(43, 23)
        Me.ButTime1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButTime1.TabIndex = 35
        Me.ButTime1.Text = "+"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = False
        Me.ControlContainerItem2.Control = Me.Panel1
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        '
        'ItemRoom3
        '
        '
        '
        '
        Me.ItemRoom3.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ItemRoom3.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemRoom3.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ItemRoom3.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom3.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemRoom3.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ItemRoom3.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom3.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemRoom3.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom3.BackgroundStyle.BorderRightWidth = 1
        Me.ItemRoom3.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom3.BackgroundStyle.BorderTopWidth = 1
        Me.ItemRoom3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemRoom3.BackgroundStyle.PaddingLeft = 5
        Me.ItemRoom3.BackgroundStyle.PaddingRight = 5
        Me.ItemRoom3.BackgroundStyle.PaddingTop = 5
        Me.ItemRoom3.ContainerControlProcessDialogKey = True
        Me.ItemRoom3.DragDropSupport = True
        Me.ItemRoom3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBox1, Me.CheckBox2})
        Me.ItemRoom3.ItemSpacing = 5
        Me.ItemRoom3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemRoom3.Location = New System.Drawing.Point(681, 429)
        Me.ItemRoom3.Name = "ItemRoom3"
        Me.ItemRoom3.Size = New System.Drawing.Size(70, 62)
        Me.ItemRoom3.TabIndex = 45
        Me.ItemRoom3.Text = "ItemPanel16"
        '
        'CheckBox1
        '
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "免费房"
        '
        'CheckBox2
        '
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "钟点房"
        '
        'ItemPanel15
        '
        '
        '
        '
        Me.ItemPanel15.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ItemPanel15.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel15.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ItemPanel15.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel15.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel15.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ItemPanel15.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel15.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel15.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel15.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel15.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel15.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel15.BackgroundStyle.PaddingLeft = 3
        Me.ItemPanel15.BackgroundStyle.PaddingTop = 3
        Me.ItemPanel15.ContainerControlProcessDialogKey = True
        Me.ItemPanel15.Controls.Add(Me.Panel8)
        Me.ItemPanel15.DragDropSupport = True
        Me.ItemPanel15.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
        Me.ItemPanel15.ItemSpacing = 15
        Me.ItemPanel15.Location = New System.Drawing.Point(894, 3)
        Me.ItemPanel15.Name = "ItemPanel15"
        Me.ItemPanel15.Size = New System.Drawing.Size(120, 689)
        Me.ItemPanel15.TabIndex = 44
        Me.ItemPanel15.Text = "ItemPanel15"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me.ButtonX10)
        Me.Panel8.Controls.Add(Me.Button12)
        Me.Panel8.Controls.Add(Me.ButtonX8)
        Me.Panel8.Controls.Add(Me.Button11)
        Me.Panel8.Controls.Add(Me.Button10)
        Me.Panel8.Controls.Add(Me.Button9)
        Me.Panel8.Controls.Add(Me.Button8)
        Me.Panel8.Controls.Add(Me.ButtonR3)
        Me.Panel8.Controls.Add(Me.ButtonR2)
        Me.Panel8.Controls.Add(Me.ButtonR1)
        Me.Panel8.Controls.Add(Me.Button7)
        Me.Panel8.Controls.Add(Me.Button6)
        Me.Panel8.Controls.Add(Me.Button5)
        Me.Panel8.Controls.Add(Me.Button4)
        Me.Panel8.Controls.Add(Me.Button3)
        Me.Panel8.Controls.Add(Me.Button1)
        Me.Panel8.Controls.Add(Me.Button2)
        Me.Panel8.Location = New System.Drawing.Point(6, 5)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(109, 677)
        Me.Panel8.TabIndex = 3
        '
        'ButtonX10
        '
        Me.ButtonX10.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX10.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX10.Enabled = False
        Me.ButtonX10.Location = New System.Drawing.Point(15, 479)
        Me.ButtonX10.Name = "ButtonX10"
        Me.ButtonX10.Size = New System.Drawing.Size(79, 26)
        Me.ButtonX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX10.TabIndex = 52
        Me.ButtonX10.Text = "停车券"
        Me.ButtonX10.Visible = False
        '
        'Button12
        '
        Me.Button12.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button12.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button12.Enabled = False
        Me.Button12.Location = New System.Drawing.Point(15, 297)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(79, 25)
        Me.Button12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button12.TabIndex = 10
        Me.Button12.Text = "9.选择中介"
        '
        'ButtonX8
        '
        Me.ButtonX8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX8.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX8.Enabled = False
        Me.ButtonX8.Location = New System.Drawing.Point(15, 444)
        Me.ButtonX8.Name = "ButtonX8"
        Me.ButtonX8.Size = New System.Drawing.Size(79, 27)
        Me.ButtonX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX8.TabIndex = 51
        Me.ButtonX8.Text = "电子早餐"
        Me.ButtonX8.Visible = False
        '
        'Button11
        '
        Me.Button11.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button11.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button11.Enabled = False
        Me.Button11.Location = New System.Drawing.Point(15, 518)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(79, 25)
        Me.Button11.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button11.TabIndex = 14
        Me.Button11.Text = "入住登记单"
        '
        'Button10
        '
        Me.Button10.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button10.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button10.Enabled = False
        Me.Button10.Location = New System.Drawing.Point(15, 154)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(79, 25)
        Me.Button10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button10.TabIndex = 6
        Me.Button10.Text = "5.宾客续住"
        '
        'Button9
        '
        Me.Button9.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button9.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button9.Enabled = False
        Me.Button9.Location = New System.Drawing.Point(15, 555)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(79, 25)
        Me.Button9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button9.TabIndex = 15
        Me.Button9.Text = "账务处理"
        '
        'Button8
        '
        Me.Button8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button8.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button8.Enabled = False
        Me.Button8.Location = New System.Drawing.Point(15, 263)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(79, 25)
        Me.Button8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button8.TabIndex = 9
        Me.Button8.Text = "8.选择协议"
        '
        'ButtonR3
        '
        Me.ButtonR3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonR3.Enabled = False
        Me.ButtonR3.Location = New System.Drawing.Point(15, 404)
        Me.ButtonR3.Name = "ButtonR3"
        Me.ButtonR3.Size = New System.Drawing.Size(79, 25)
        Me.ButtonR3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonR3.TabIndex = 13
        Me.ButtonR3.Text = "删除排房"
        Me.ButtonR3.Visible = False
        '
        'ButtonR2
        '
        Me.ButtonR2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonR2.Enabled = False
        Me.ButtonR2.Location = New System.Drawing.Point(15, 370)
        Me.ButtonR2.Name = "ButtonR2"
        Me.ButtonR2.Size = New System.Drawing.Size(79, 25)
        Me.ButtonR2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonR2.TabIndex = 12
        Me.ButtonR2.Text = "编辑排房"
        Me.ButtonR2.Visible = False
        '
        'ButtonR1
        '
        Me.ButtonR1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonR1.Enabled = False
        Me.ButtonR1.Location = New System.Drawing.Point(15, 336)
        Me.ButtonR1.Name = "ButtonR1"
        Me.ButtonR1.Size = New System.Drawing.Size(79, 25)
        Me.ButtonR1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonR1.TabIndex = 11
        Me.ButtonR1.Text = "排房入住"
        Me.ButtonR1.Visible = False
        '
        'Button7
        '
        Me.Button7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button7.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button7.Enabled = False
        Me.Button7.Location = New System.Drawing.Point(15, 229)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(79, 25)
        Me.Button7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button7.TabIndex = 8
        Me.Button7.Text = "7.会员扣款"
        '
        'Button6
        '
        Me.Button6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(15, 195)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(79, 25)
        Me.Button6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "6.读会员卡"
        '
        'Button5
        '
        Me.Button5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(15, 118)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(79, 25)
        Me.Button5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "4.制房卡 F3"
        '
        'Button4
        '
        Me.Button4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(15, 81)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(79, 25)
        Me.Button4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "3.预付款 F2"
        '
        'Button3
        '
        Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(15, 592)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(79, 25)
        Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button3.TabIndex = 16
        Me.Button3.Text = "取消单据"
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(15, 45)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 25)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "2.保存   F1"
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button2.Location = New System.Drawing.Point(15, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(79, 25)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "1.关闭  ESC"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel8
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'SuperTabControl1
        '
        '
        '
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
        Me.SuperTabControl1.Controls.Add(Me.TabControlRoom1)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel5)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel3)
        Me.SuperTabControl1.FixedTabSize = New System.Drawing.Size(70, 30)
        Me.SuperTabControl1.Location = New System.Drawing.Point(3, 3)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(674, 688)
        Me.SuperTabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SuperTabControl1.TabIndex = 43
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem3, Me.SuperTabItem5})
        Me.SuperTabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        '
        'TabControlRoom1
        '
        Me.TabControlRoom1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.TabControlRoom1.Controls.Add(Me.GroupBox2)
        Me.TabControlRoom1.Controls.Add(Me.GroupBox1)
        Me.TabControlRoom1.Controls.Add(Me.GroupBox6)
        Me.TabControlRoom1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlRoom1.Location = New System.Drawing.Point(72, 0)
        Me.TabControlRoom1.Name = "TabControlRoom1"
        Me.TabControlRoom1.Size = New System.Drawing.Size(602, 688)
        Me.TabControlRoom1.TabIndex = 1
        Me.TabControlRoom1.TabItem = Me.SuperTabItem1
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.LabelBN)
        Me.GroupBox2.Controls.Add(Me.LabelT5)
        Me.GroupBox2.Controls.Add(Me.LabelT0)
        Me.GroupBox2.Controls.Add(Me.LabelWX)
        Me.GroupBox2.Controls.Add(Me.ButtonP3)
        Me.GroupBox2.Controls.Add(Me.ButtonP2)
        Me.GroupBox2.Controls.Add(Me.ButtonB1)
        Me.GroupBox2.Controls.Add(Me.ButtonA1)
        Me.GroupBox2.Controls.Add(Me.ItemPanel9)
        Me.GroupBox2.Controls.Add(Me.ItemPanel8)
        Me.GroupBox2.Controls.Add(Me.ItemPanel6)
        Me.GroupBox2.Controls.Add(Me.ItemPanel5)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Controls.Add(Me.TextBoxB4)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.TextBoxB3)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.TextBoxB2)
        Me.GroupBox2.Controls.Add(Me.TextBoxB1)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.DateTimeB)
        Me.GroupBox2.Controls.Add(Me.TextBoxA4)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.TextBoxA3)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.TextBoxA2)
        Me.GroupBox2.Controls.Add(Me.TextBoxA1)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.DateTimeA)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 348)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(587, 268)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        '
        'LabelBN
        '
        Me.LabelBN.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelBN.ForeColor = System.Drawing.Color.Black
        Me.LabelBN.Location = New System.Drawing.Point(455, 246)
        Me.LabelBN.Name = "LabelBN"
        Me.LabelBN.Size = New System.Drawing.Size(123, 14)
        Me.LabelBN.TabIndex = 107
        Me.LabelBN.Text = "No."
        Me.LabelBN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelT5
        '
        Me.LabelT5.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT5.ForeColor = System.Drawing.Color.Blue
        Me.LabelT5.Location = New System.Drawing.Point(397, 216)
        Me.LabelT5.Name = "LabelT5"
        Me.LabelT5.Size = New System.Drawing.Size(181, 20)
        Me.LabelT5.TabIndex = 106
        Me.LabelT5.Text = "已付款金额："
        Me.LabelT5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelT0
        '
        Me.LabelT0.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT0.ForeColor = System.Drawing.Color.Blue
        Me.LabelT0.Location = New System.Drawing.Point(13, 216)
        Me.LabelT0.Name = "LabelT0"
        Me.LabelT0.Size = New System.Drawing.Size(359, 20)
        Me.LabelT0.TabIndex = 105
        Me.LabelT0.Text = "房数：1   在住：1    已退：0"
        Me.LabelT0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelWX
        '
        Me.LabelWX.AutoSize = True
        Me.LabelWX.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelWX.ForeColor = System.Drawing.Color.Red
        Me.LabelWX.Location = New System.Drawing.Point(10, 243)
        Me.LabelWX.Name = "LabelWX"
        Me.LabelWX.Size = New System.Drawing.Size(112, 14)
        Me.LabelWX.TabIndex = 87
        Me.LabelWX.Text = "微信绑定验证码:"
        '
        'ButtonP3
        '
        Me.ButtonP3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonP3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonP3.Location = New System.Drawing.Point(303, 155)
        Me.ButtonP3.Name = "ButtonP3"
        Me.ButtonP3.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonP3.Size = New System.Drawing.Size(44, 24)
        Me.ButtonP3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonP3.TabIndex = 89
        Me.ButtonP3.Text = "照片"
        Me.ButtonP3.Visible = False
        '
        'ButtonP2
        '
        Me.ButtonP2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonP2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonP2.Location = New System.Drawing.Point(304, 48)
        Me.ButtonP2.Name = "ButtonP2"
        Me.ButtonP2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonP2.Size = New System.Drawing.Size(43, 24)
        Me.ButtonP2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonP2.TabIndex = 88
        Me.ButtonP2.Text = "照片"
        Me.ButtonP2.Visible = False
        '
        'ButtonB1
        '
        Me.ButtonB1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB1.Location = New System.Drawing.Point(350, 155)
        Me.ButtonB1.Name = "ButtonB1"
        Me.ButtonB1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonB1.Size = New System.Drawing.Size(47, 24)
        Me.ButtonB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonB1.TabIndex = 87
        Me.ButtonB1.Text = "扫描"
        '
        'ButtonA1
        '
        Me.ButtonA1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonA1.Location = New System.Drawing.Point(350, 48)
        Me.ButtonA1.Name = "ButtonA1"
        Me.ButtonA1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonA1.Size = New System.Drawing.Size(47, 24)
        Me.ButtonA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonA1.TabIndex = 86
        Me.ButtonA1.Text = "扫描"
        '
        'ItemPanel9
        '
        '
        '
        '
        Me.ItemPanel9.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ItemPanel9.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel9.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ItemPanel9.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel9.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel9.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel9.ContainerControlProcessDialogKey = True
        Me.ItemPanel9.DragDropSupport = True
        Me.ItemPanel9.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ComboBoxA2})
        Me.ItemPanel9.ItemSpacing = 6
        Me.ItemPanel9.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel9.Location = New System.Drawing.Point(2, 47)
        Me.ItemPanel9.Name = "ItemPanel9"
        Me.ItemPanel9.Size = New System.Drawing.Size(157, 24)
        Me.ItemPanel9.TabIndex = 85
        Me.ItemPanel9.Text = "ItemPanel9"
        '
        'ComboBoxA2
        '
        Me.ComboBoxA2.AlwaysShowCaption = True
        Me.ComboBoxA2.Caption = "证件:"
        Me.ComboBoxA2.ComboWidth = 50
        Me.ComboBoxA2.DropDownHeight = 106
        Me.ComboBoxA2.ItemHeight = 16
        Me.ComboBoxA2.Name = "ComboBoxA2"
        Me.ComboBoxA2.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBoxA2.WatermarkText = "证件类型"
        '
        'ItemPanel8
        '
        '
        '
        '
        Me.ItemPanel8.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ItemPanel8.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel8.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ItemPanel8.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel8.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel8.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel8.ContainerControlProcessDialogKey = True
        Me.ItemPanel8.DragDropSupport = True
        Me.ItemPanel8.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ComboBoxB2})
        Me.ItemPanel8.ItemSpacing = 6
        Me.ItemPanel8.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel8.Location = New System.Drawing.Point(1, 154)
        Me.ItemPanel8.Name = "ItemPanel8"
        Me.ItemPanel8.Size = New System.Drawing.Size(157, 24)
        Me.ItemPanel8.TabIndex = 84
        Me.ItemPanel8.Text = "ItemPanel8"
        '
        'ComboBoxB2
        '
        Me.ComboBoxB2.AlwaysShowCaption = True
        Me.ComboBoxB2.Caption = "证件:"
        Me.ComboBoxB2.ComboWidth = 50
        Me.ComboBoxB2.DropDownHeight = 106
        Me.ComboBoxB2.ItemHeight = 16
        Me.ComboBoxB2.Name = "ComboBoxB2"
        Me.ComboBoxB2.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBoxB2.WatermarkText = "证件类型"
        '
        'ItemPanel6
        '
        '
        '
        '
        Me.ItemPanel6.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ItemPanel6.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel6.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ItemPanel6.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel6.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel6.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel6.ContainerControlProcessDialogKey = True
        Me.ItemPanel6.DragDropSupport = True
        Me.ItemPanel6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ComboBoxB1, Me.ComboBoxB3})
        Me.ItemPanel6.ItemSpacing = 3
        Me.ItemPanel6.Location = New System.Drawing.Point(162, 122)
        Me.ItemPanel6.Name = "ItemPanel6"
        Me.ItemPanel6.Size = New System.Drawing.Size(237, 24)
        Me.ItemPanel6.TabIndex = 83
        Me.ItemPanel6.Text = "ItemPanel6"
        '
        'ComboBoxB1
        '
        Me.ComboBoxB1.AlwaysShowCaption = True
        Me.ComboBoxB1.Caption = "性别:"
        Me.ComboBoxB1.ComboWidth = 60
        Me.ComboBoxB1.DropDownHeight = 106
        Me.ComboBoxB1.ItemHeight = 16
        Me.ComboBoxB1.Name = "ComboBoxB1"
        Me.ComboBoxB1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBoxB1.WatermarkText = "性别"
        '
        'ComboBoxB3
        '
        Me.ComboBoxB3.AlwaysShowCaption = True
        Me.ComboBoxB3.Caption = "民族:"
        Me.ComboBoxB3.ComboWidth = 80
        Me.ComboBoxB3.DropDownHeight = 106
        Me.ComboBoxB3.ItemHeight = 16
        Me.ComboBoxB3.Name = "ComboBoxB3"
        '
        'ItemPanel5
        '
        '
        '
        '
        Me.ItemPanel5.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ItemPanel5.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ItemPanel5.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    End Sub

End Class
