Partial Class frmCustomInformEdit
  Inherits DevComponents.DotNetBar.OfficeForm

  'NOTE: 以下过程是 Windows 窗体设计器所必需的
  'You can modify it using the windows form designer.   
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomInformEdit))
    Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.DateTime3 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
    Me.DateTime2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
    Me.DateTime1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
    Me.ComboBoxA3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.ComboBoxA2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.ComboBoxA1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.TextBoxA5 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.TextBoxA4 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.TextBoxA3 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.TextBoxA2 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.TextBoxA1 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
    Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.LabelT4 = New System.Windows.Forms.Label()
    Me.LabelT5 = New System.Windows.Forms.Label()
    Me.LabelT2 = New System.Windows.Forms.Label()
    Me.LabelT1 = New System.Windows.Forms.Label()
    Me.LabelT3 = New System.Windows.Forms.Label()
    Me.Label32 = New System.Windows.Forms.Label()
    Me.Label33 = New System.Windows.Forms.Label()
    Me.Label31 = New System.Windows.Forms.Label()
    Me.Label30 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
    Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel()
    Me.Panel3 = New System.Windows.Forms.Panel()
    Me.DateTime4 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
    Me.ComboBoxB4 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.ComboBoxB2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.ComboBoxB3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.ComboBoxB1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.TextBoxB5 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.TextBoxB4 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.TextBoxB3 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.TextBoxB2 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.TextBoxB1 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.Label27 = New System.Windows.Forms.Label()
    Me.Label28 = New System.Windows.Forms.Label()
    Me.Label29 = New System.Windows.Forms.Label()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.Label21 = New System.Windows.Forms.Label()
    Me.Label22 = New System.Windows.Forms.Label()
    Me.Label23 = New System.Windows.Forms.Label()
    Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem()
    Me.CheckBox1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label24 = New System.Windows.Forms.Label()
    Me.Label25 = New System.Windows.Forms.Label()
    Me.Label26 = New System.Windows.Forms.Label()
    Me.TextBoxD1 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.TextBoxD2 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.TextBoxC1 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.TextBoxC2 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.TextBoxC3 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.ItemPanel4 = New DevComponents.DotNetBar.ItemPanel()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem()
    Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.ItemPanel5 = New DevComponents.DotNetBar.ItemPanel()
    Me.Panel5 = New System.Windows.Forms.Panel()
    Me.ButtonT2 = New DevComponents.DotNetBar.ButtonX()
    Me.TextBoxP1 = New DevComponents.DotNetBar.Controls.TextBoxX()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.ControlContainerItem5 = New DevComponents.DotNetBar.ControlContainerItem()
    Me.ItemPanel6 = New DevComponents.DotNetBar.ItemPanel()
    Me.Panel6 = New System.Windows.Forms.Panel()
    Me.Button6 = New DevComponents.DotNetBar.ButtonX()
    Me.ButtonA1 = New DevComponents.DotNetBar.ButtonX()
    Me.Button5 = New DevComponents.DotNetBar.ButtonX()
    Me.Button4 = New DevComponents.DotNetBar.ButtonX()
    Me.Button1 = New DevComponents.DotNetBar.ButtonX()
    Me.Button2 = New DevComponents.DotNetBar.ButtonX()
    Me.Button3 = New DevComponents.DotNetBar.ButtonX()
    Me.ControlContainerItem6 = New DevComponents.DotNetBar.ControlContainerItem()
    Me.ListView1 = New ListViewDoubleBuffered()
    Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.ItemPanel1.SuspendLayout()
    Me.Panel1.SuspendLayout()
    CType(Me.DateTime3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ItemPanel2.SuspendLayout()
    Me.Panel2.SuspendLayout()
    Me.ItemPanel3.SuspendLayout()
    Me.Panel3.SuspendLayout()
    CType(Me.DateTime4, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ItemPanel4.SuspendLayout()
    Me.Panel4.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    Me.ItemPanel5.SuspendLayout()
    Me.Panel5.SuspendLayout()
    Me.ItemPanel6.SuspendLayout()
    Me.Panel6.SuspendLayout()
    Me.SuspendLayout()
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
    Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
    Me.ItemPanel1.Location = New System.Drawing.Point(9, 7)
    Me.ItemPanel1.Name = "ItemPanel1"
    Me.ItemPanel1.Size = New System.Drawing.Size(413, 224)
    Me.ItemPanel1.TabIndex = 0
    Me.ItemPanel1.Text = "ItemPanel1"
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.Color.Transparent
    Me.Panel1.Controls.Add(Me.DateTime3)
    Me.Panel1.Controls.Add(Me.DateTime2)
    Me.Panel1.Controls.Add(Me.DateTime1)
    Me.Panel1.Controls.Add(Me.ComboBoxA3)
    Me.Panel1.Controls.Add(Me.ComboBoxA2)
    Me.Panel1.Controls.Add(Me.ComboBoxA1)
    Me.Panel1.Controls.Add(Me.TextBoxA5)
    Me.Panel1.Controls.Add(Me.TextBoxA4)
    Me.Panel1.Controls.Add(Me.TextBoxA3)
    Me.Panel1.Controls.Add(Me.TextBoxA2)
    Me.Panel1.Controls.Add(Me.TextBoxA1)
    Me.Panel1.Controls.Add(Me.Label16)
    Me.Panel1.Controls.Add(Me.Label15)
    Me.Panel1.Controls.Add(Me.Label14)
    Me.Panel1.Controls.Add(Me.Label13)
    Me.Panel1.Controls.Add(Me.Label12)
    Me.Panel1.Controls.Add(Me.Label11)
    Me.Panel1.Controls.Add(Me.Label10)
    Me.Panel1.Controls.Add(Me.Label4)
    Me.Panel1.Controls.Add(Me.Label3)
    Me.Panel1.Controls.Add(Me.Label2)
    Me.Panel1.Controls.Add(Me.Label1)
    Me.Panel1.Location = New System.Drawing.Point(3, 2)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(402, 215)
    Me.Panel1.TabIndex = 3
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
    Me.DateTime3.CustomFormat = "yyyy-MM-dd"
    Me.DateTime3.Format = DevComponents.Editors.eDateTimePickerFormat.[Long]
    Me.DateTime3.IsPopupCalendarOpen = False
    Me.DateTime3.Location = New System.Drawing.Point(283, 181)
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
    Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
    Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
    Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
    Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
    Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
    Me.DateTime3.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.DateTime3.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
    Me.DateTime3.MonthCalendar.MarkedDates = New Date(-1) {}
    Me.DateTime3.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
    '
    '
    '
    Me.DateTime3.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.DateTime3.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
    Me.DateTime3.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.DateTime3.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.DateTime3.MonthCalendar.TodayButtonVisible = True
    Me.DateTime3.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
    Me.DateTime3.Name = "DateTime3"
    Me.DateTime3.Size = New System.Drawing.Size(104, 21)
    Me.DateTime3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.DateTime3.TabIndex = 11
    Me.DateTime3.Value = New Date(2001, 1, 1, 0, 0, 0, 0)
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
    Me.DateTime2.CustomFormat = "yyyy-MM-dd"
    Me.DateTime2.Format = DevComponents.Editors.eDateTimePickerFormat.[Long]
    Me.DateTime2.IsPopupCalendarOpen = False
    Me.DateTime2.Location = New System.Drawing.Point(283, 148)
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
    Me.DateTime2.MonthCalendar.MarkedDates = New Date(-1) {}
    Me.DateTime2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
    '
    '
    '
    Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
    Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.DateTime2.MonthCalendar.TodayButtonVisible = True
    Me.DateTime2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
    Me.DateTime2.Name = "DateTime2"
    Me.DateTime2.Size = New System.Drawing.Size(104, 21)
    Me.DateTime2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.DateTime2.TabIndex = 9
    Me.DateTime2.Value = New Date(2001, 1, 1, 0, 0, 0, 0)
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
    Me.DateTime1.CustomFormat = "yyyy-MM-dd"
    Me.DateTime1.Format = DevComponents.Editors.eDateTimePickerFormat.[Long]
    Me.DateTime1.IsPopupCalendarOpen = False
    Me.DateTime1.Location = New System.Drawing.Point(283, 115)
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
    Me.DateTime1.MonthCalendar.MarkedDates = New Date(-1) {}
    Me.DateTime1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
    '
    '
    '
    Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
    Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.DateTime1.MonthCalendar.TodayButtonVisible = True
    Me.DateTime1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
    Me.DateTime1.Name = "DateTime1"
    Me.DateTime1.Size = New System.Drawing.Size(104, 21)
    Me.DateTime1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.DateTime1.TabIndex = 7
    Me.DateTime1.Value = New Date(2001, 1, 1, 0, 0, 0, 0)
    '
    'ComboBoxA3
    '
    Me.ComboBoxA3.DisplayMember = "Text"
    Me.ComboBoxA3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBoxA3.FormattingEnabled = True
    Me.ComboBoxA3.ItemHeight = 15
    Me.ComboBoxA3.Location = New System.Drawing.Point(79, 148)
    Me.ComboBoxA3.Name = "ComboBoxA3"
    Me.ComboBoxA3.Size = New System.Drawing.Size(109, 21)
    Me.ComboBoxA3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.ComboBoxA3.TabIndex = 8
    Me.ComboBoxA3.WatermarkText = "营销员"
    '
    'ComboBoxA2
    '
    Me.ComboBoxA2.DisplayMember = "Text"
    Me.ComboBoxA2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBoxA2.FormattingEnabled = True
    Me.ComboBoxA2.ItemHeight = 15
    Me.ComboBoxA2.Location = New System.Drawing.Point(79, 114)
    Me.ComboBoxA2.Name = "ComboBoxA2"
    Me.ComboBoxA2.Size = New System.Drawing.Size(109, 21)
    Me.ComboBoxA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.ComboBoxA2.TabIndex = 6
    Me.ComboBoxA2.WatermarkText = "所属行业类型"
    '
    'ComboBoxA1
    '
    Me.ComboBoxA1.DisplayMember = "Text"
    Me.ComboBoxA1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBoxA1.FormattingEnabled = True
    Me.ComboBoxA1.ItemHeight = 15
    Me.ComboBoxA1.Location = New System.Drawing.Point(283, 15)
    Me.ComboBoxA1.Name = "ComboBoxA1"
    Me.ComboBoxA1.Size = New System.Drawing.Size(104, 21)
    Me.ComboBoxA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.ComboBoxA1.TabIndex = 2
    Me.ComboBoxA1.WatermarkText = "协议客户类型"
    '
    'TextBoxA5
    '
    '
    '
    '
    Me.TextBoxA5.Border.Class = "TextBoxBorder"
    Me.TextBoxA5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxA5.FocusHighlightEnabled = True
    Me.TextBoxA5.Location = New System.Drawing.Point(79, 181)
    Me.TextBoxA5.Name = "TextBoxA5"
    Me.TextBoxA5.Size = New System.Drawing.Size(109, 21)
    Me.TextBoxA5.TabIndex = 10
    Me.TextBoxA5.WatermarkText = "结算方式说明"
    '
    'TextBoxA4
    '
    '
    '
    '
    Me.TextBoxA4.Border.Class = "TextBoxBorder"
    Me.TextBoxA4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxA4.FocusHighlightEnabled = True
    Me.TextBoxA4.Location = New System.Drawing.Point(283, 81)
    Me.TextBoxA4.Name = "TextBoxA4"
    Me.TextBoxA4.Size = New System.Drawing.Size(104, 21)
    Me.TextBoxA4.TabIndex = 5
    Me.TextBoxA4.WatermarkText = "合同编号"
    '
    'TextBoxA3
    '
    '
    '
    '
    Me.TextBoxA3.Border.Class = "TextBoxBorder"
    Me.TextBoxA3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxA3.FocusHighlightEnabled = True
    Me.TextBoxA3.Location = New System.Drawing.Point(79, 81)
    Me.TextBoxA3.Name = "TextBoxA3"
    Me.TextBoxA3.Size = New System.Drawing.Size(109, 21)
    Me.TextBoxA3.TabIndex = 4
    Me.TextBoxA3.WatermarkText = "拼音简码"
    '
    'TextBoxA2
    '
    '
    '
    '
    Me.TextBoxA2.Border.Class = "TextBoxBorder"
    Me.TextBoxA2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxA2.FocusHighlightEnabled = True
    Me.TextBoxA2.Location = New System.Drawing.Point(79, 48)
    Me.TextBoxA2.Name = "TextBoxA2"
    Me.TextBoxA2.Size = New System.Drawing.Size(308, 21)
    Me.TextBoxA2.TabIndex = 3
    Me.TextBoxA2.WatermarkText = "协议单位名称"
    '
    'TextBoxA1
    '
    '
    '
    '
    Me.TextBoxA1.Border.Class = "TextBoxBorder"
    Me.TextBoxA1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxA1.FocusHighlightEnabled = True
    Me.TextBoxA1.Location = New System.Drawing.Point(79, 15)
    Me.TextBoxA1.Name = "TextBoxA1"
    Me.TextBoxA1.Size = New System.Drawing.Size(109, 21)
    Me.TextBoxA1.TabIndex = 1
    Me.TextBoxA1.WatermarkText = "协议编号唯一"
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.Location = New System.Drawing.Point(19, 185)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(59, 12)
    Me.Label16.TabIndex = 16
    Me.Label16.Text = "结算方式:"
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.Location = New System.Drawing.Point(222, 185)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(59, 12)
    Me.Label15.TabIndex = 15
    Me.Label15.Text = "结束日期:"
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Location = New System.Drawing.Point(222, 152)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(59, 12)
    Me.Label14.TabIndex = 14
    Me.Label14.Text = "开始日期:"
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Location = New System.Drawing.Point(18, 153)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(59, 12)
    Me.Label13.TabIndex = 13
    Me.Label13.Text = "销 售 员:"
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Location = New System.Drawing.Point(222, 119)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(59, 12)
    Me.Label12.TabIndex = 12
    Me.Label12.Text = "合约日期:"
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Location = New System.Drawing.Point(18, 118)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(59, 12)
    Me.Label11.TabIndex = 11
    Me.Label11.Text = "行业类型:"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Location = New System.Drawing.Point(222, 85)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(59, 12)
    Me.Label10.TabIndex = 10
    Me.Label10.Text = "合约编号:"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(223, 19)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(59, 12)
    Me.Label4.TabIndex = 3
    Me.Label4.Text = "协议类型:"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(18, 86)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(59, 12)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "名称简码:"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(18, 52)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(59, 12)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "协议名称:"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(18, 20)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(59, 12)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "协议编号:"
    '
    'ControlContainerItem1
    '
    Me.ControlContainerItem1.AllowItemResize = False
    Me.ControlContainerItem1.Control = Me.Panel1
    Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
    Me.ControlContainerItem1.Name = "ControlContainerItem1"
    '
    'ItemPanel2
    '
    '
    '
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
    Me.ItemPanel2.Controls.Add(Me.Panel2)
    Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
    Me.ItemPanel2.Location = New System.Drawing.Point(428, 7)
    Me.ItemPanel2.Name = "ItemPanel2"
    Me.ItemPanel2.Size = New System.Drawing.Size(256, 121)
    Me.ItemPanel2.TabIndex = 4
    Me.ItemPanel2.Text = "ItemPanel2"
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.Transparent
    Me.Panel2.Controls.Add(Me.LabelT4)
    Me.Panel2.Controls.Add(Me.LabelT5)
    Me.Panel2.Controls.Add(Me.LabelT2)
    Me.Panel2.Controls.Add(Me.LabelT1)
    Me.Panel2.Controls.Add(Me.LabelT3)
    Me.Panel2.Controls.Add(Me.Label32)
    Me.Panel2.Controls.Add(Me.Label33)
    Me.Panel2.Controls.Add(Me.Label31)
    Me.Panel2.Controls.Add(Me.Label30)
    Me.Panel2.Controls.Add(Me.Label5)
    Me.Panel2.Location = New System.Drawing.Point(3, 2)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(246, 115)
    Me.Panel2.TabIndex = 4
    '
    'LabelT4
    '
    Me.LabelT4.AutoSize = True
    Me.LabelT4.Location = New System.Drawing.Point(76, 75)
    Me.LabelT4.Name = "LabelT4"
    Me.LabelT4.Size = New System.Drawing.Size(59, 12)
    Me.LabelT4.TabIndex = 15
    Me.LabelT4.Text = "挂账金额:"
    '
    'LabelT5
    '
    Me.LabelT5.AutoSize = True
    Me.LabelT5.Location = New System.Drawing.Point(76, 96)
    Me.LabelT5.Name = "LabelT5"
    Me.LabelT5.Size = New System.Drawing.Size(59, 12)
    Me.LabelT5.TabIndex = 16
    Me.LabelT5.Text = "累计消费:"
    '
    'LabelT2
    '
    Me.LabelT2.AutoSize = True
    Me.LabelT2.Location = New System.Drawing.Point(76, 33)
    Me.LabelT2.Name = "LabelT2"
    Me.LabelT2.Size = New System.Drawing.Size(59, 12)
    Me.LabelT2.TabIndex = 14
    Me.LabelT2.Text = "登 记 人:"
    '
    'LabelT1
    '
    Me.LabelT1.AutoSize = True
    Me.LabelT1.Location = New System.Drawing.Point(76, 12)
    Me.LabelT1.Name = "LabelT1"
    Me.LabelT1.Size = New System.Drawing.Size(59, 12)
    Me.LabelT1.TabIndex = 13
    Me.LabelT1.Text = "登记时间:"
    '
    'LabelT3
    '
    Me.LabelT3.AutoSize = True
    Me.LabelT3.Location = New System.Drawing.Point(76, 54)
    Me.LabelT3.Name = "LabelT3"
    Me.LabelT3.Size = New System.Drawing.Size(59, 12)
    Me.LabelT3.TabIndex = 12
    Me.LabelT3.Text = "当前状态:"
    '
    'Label32
    '
    Me.Label32.AutoSize = True
    Me.Label32.Location = New System.Drawing.Point(15, 75)
    Me.Label32.Name = "Label32"
    Me.Label32.Size = New System.Drawing.Size(59, 12)
    Me.Label32.TabIndex = 10
    Me.Label32.Text = "挂账金额:"
    '
    'Label33
    '
    Me.Label33.AutoSize = True
    Me.Label33.Location = New System.Drawing.Point(15, 96)
    Me.Label33.Name = "Label33"
    Me.Label33.Size = New System.Drawing.Size(59, 12)
    Me.Label33.TabIndex = 11
    Me.Label33.Text = "累计消费:"
    '
    'Label31
    '
    Me.Label31.AutoSize = True
    Me.Label31.Location = New System.Drawing.Point(15, 33)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(59, 12)
    Me.Label31.TabIndex = 7
    Me.Label31.Text = "登 记 人:"
    '
    'Label30
    '
    Me.Label30.AutoSize = True
    Me.Label30.Location = New System.Drawing.Point(15, 12)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(59, 12)
    Me.Label30.TabIndex = 6
    Me.Label30.Text = "登记时间:"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(15, 54)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(59, 12)
    Me.Label5.TabIndex = 4
    Me.Label5.Text = "当前状态:"
    '
    'ControlContainerItem2
    '
    Me.ControlContainerItem2.AllowItemResize = False
    Me.ControlContainerItem2.Control = Me.Panel2
    Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
    Me.ControlContainerItem2.Name = "ControlContainerItem2"
    '
    'ItemPanel3
    '
    '
    '
    '
    Me.ItemPanel3.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.ItemPanel3.BackgroundStyle.BackColorGradientAngle = 90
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
    Me.ItemPanel3.Controls.Add(Me.Panel3)
    Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem3})
    Me.ItemPanel3.Location = New System.Drawing.Point(9, 237)
    Me.ItemPanel3.Name = "ItemPanel3"
    Me.ItemPanel3.Size = New System.Drawing.Size(413, 229)
    Me.ItemPanel3.TabIndex = 2
    Me.ItemPanel3.Text = "ItemPanel3"
    '
    'Panel3
    '
    Me.Panel3.BackColor = System.Drawing.Color.Transparent
    Me.Panel3.Controls.Add(Me.DateTime4)
    Me.Panel3.Controls.Add(Me.ComboBoxB4)
    Me.Panel3.Controls.Add(Me.ComboBoxB2)
    Me.Panel3.Controls.Add(Me.ComboBoxB3)
    Me.Panel3.Controls.Add(Me.ComboBoxB1)
    Me.Panel3.Controls.Add(Me.TextBoxB5)
    Me.Panel3.Controls.Add(Me.TextBoxB4)
    Me.Panel3.Controls.Add(Me.TextBoxB3)
    Me.Panel3.Controls.Add(Me.TextBoxB2)
    Me.Panel3.Controls.Add(Me.TextBoxB1)
    Me.Panel3.Controls.Add(Me.Label27)
    Me.Panel3.Controls.Add(Me.Label28)
    Me.Panel3.Controls.Add(Me.Label29)
    Me.Panel3.Controls.Add(Me.Label17)
    Me.Panel3.Controls.Add(Me.Label18)
    Me.Panel3.Controls.Add(Me.Label19)
    Me.Panel3.Controls.Add(Me.Label20)
    Me.Panel3.Controls.Add(Me.Label21)
    Me.Panel3.Controls.Add(Me.Label22)
    Me.Panel3.Controls.Add(Me.Label23)
    Me.Panel3.Location = New System.Drawing.Point(3, 2)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(402, 221)
    Me.Panel3.TabIndex = 5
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
    Me.DateTime4.CustomFormat = "yyyy-MM-dd"
    Me.DateTime4.Format = DevComponents.Editors.eDateTimePickerFormat.[Long]
    Me.DateTime4.IsPopupCalendarOpen = False
    Me.DateTime4.Location = New System.Drawing.Point(283, 48)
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
    Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
    Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
    Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
    Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
    Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
    Me.DateTime4.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.DateTime4.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
    Me.DateTime4.MonthCalendar.MarkedDates = New Date(-1) {}
    Me.DateTime4.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
    '
    '
    '
    Me.DateTime4.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.DateTime4.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
    Me.DateTime4.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.DateTime4.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.DateTime4.MonthCalendar.TodayButtonVisible = True
    Me.DateTime4.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
    Me.DateTime4.Name = "DateTime4"
    Me.DateTime4.Size = New System.Drawing.Size(104, 21)
    Me.DateTime4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.DateTime4.TabIndex = 15
    Me.DateTime4.Value = New Date(2001, 1, 1, 0, 0, 0, 0)
    '
    'ComboBoxB4
    '
    Me.ComboBoxB4.DisplayMember = "Text"
    Me.ComboBoxB4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBoxB4.FormattingEnabled = True
    Me.ComboBoxB4.ItemHeight = 15
    Me.ComboBoxB4.Location = New System.Drawing.Point(283, 114)
    Me.ComboBoxB4.Name = "ComboBoxB4"
    Me.ComboBoxB4.Size = New System.Drawing.Size(104, 21)
    Me.ComboBoxB4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.ComboBoxB4.TabIndex = 19
    Me.ComboBoxB4.WatermarkText = "所属职务"
    '
    'ComboBoxB2
    '
    Me.ComboBoxB2.DisplayMember = "Text"
    Me.ComboBoxB2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBoxB2.FormattingEnabled = True
    Me.ComboBoxB2.ItemHeight = 15
    Me.ComboBoxB2.Location = New System.Drawing.Point(283, 81)
    Me.ComboBoxB2.Name = "ComboBoxB2"
    Me.ComboBoxB2.Size = New System.Drawing.Size(104, 21)
    Me.ComboBoxB2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.ComboBoxB2.TabIndex = 17
    Me.ComboBoxB2.WatermarkText = "所属部门"
    '
    'ComboBoxB3
    '
    Me.ComboBoxB3.DisplayMember = "Text"
    Me.ComboBoxB3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBoxB3.FormattingEnabled = True
    Me.ComboBoxB3.ItemHeight = 15
    Me.ComboBoxB3.Location = New System.Drawing.Point(79, 114)
    Me.ComboBoxB3.Name = "ComboBoxB3"
    Me.ComboBoxB3.Size = New System.Drawing.Size(109, 21)
    Me.ComboBoxB3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.ComboBoxB3.TabIndex = 18
    Me.ComboBoxB3.WatermarkText = "证件类型"
    '
    'ComboBoxB1
    '
    Me.ComboBoxB1.DisplayMember = "Text"
    Me.ComboBoxB1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBoxB1.FormattingEnabled = True
    Me.ComboBoxB1.ItemHeight = 15
    Me.ComboBoxB1.Location = New System.Drawing.Point(283, 15)
    Me.ComboBoxB1.Name = "ComboBoxB1"
    Me.ComboBoxB1.Size = New System.Drawing.Size(62, 21)
    Me.ComboBoxB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.ComboBoxB1.TabIndex = 13
    '
    'TextBoxB5
    '
    '
    '
    '
    Me.TextBoxB5.Border.Class = "TextBoxBorder"
    Me.TextBoxB5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB5.FocusHighlightEnabled = True
    Me.TextBoxB5.Location = New System.Drawing.Point(79, 180)
    Me.TextBoxB5.Name = "TextBoxB5"
    Me.TextBoxB5.Size = New System.Drawing.Size(308, 21)
    Me.TextBoxB5.TabIndex = 21
    Me.TextBoxB5.WatermarkText = "联系人详细地址"
    '
    'TextBoxB4
    '
    '
    '
    '
    Me.TextBoxB4.Border.Class = "TextBoxBorder"
    Me.TextBoxB4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB4.FocusHighlightEnabled = True
    Me.TextBoxB4.Location = New System.Drawing.Point(79, 147)
    Me.TextBoxB4.Name = "TextBoxB4"
    Me.TextBoxB4.Size = New System.Drawing.Size(308, 21)
    Me.TextBoxB4.TabIndex = 20
    Me.TextBoxB4.WatermarkText = "证件号码"
    '
    'TextBoxB3
    '
    '
    '
    '
    Me.TextBoxB3.Border.Class = "TextBoxBorder"
    Me.TextBoxB3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB3.FocusHighlightEnabled = True
    Me.TextBoxB3.Location = New System.Drawing.Point(79, 81)
    Me.TextBoxB3.Name = "TextBoxB3"
    Me.TextBoxB3.Size = New System.Drawing.Size(109, 21)
    Me.TextBoxB3.TabIndex = 16
    Me.TextBoxB3.WatermarkText = "公司固定电话"
    '
    'TextBoxB2
    '
    '
    '
    '
    Me.TextBoxB2.Border.Class = "TextBoxBorder"
    Me.TextBoxB2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB2.FocusHighlightEnabled = True
    Me.TextBoxB2.Location = New System.Drawing.Point(79, 48)
    Me.TextBoxB2.Name = "TextBoxB2"
    Me.TextBoxB2.Size = New System.Drawing.Size(109, 21)
    Me.TextBoxB2.TabIndex = 14
    Me.TextBoxB2.WatermarkText = "联系电话"
    '
    'TextBoxB1
    '
    '
    '
    '
    Me.TextBoxB1.Border.Class = "TextBoxBorder"
    Me.TextBoxB1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB1.FocusHighlightEnabled = True
    Me.TextBoxB1.Location = New System.Drawing.Point(79, 15)
    Me.TextBoxB1.Name = "TextBoxB1"
    Me.TextBoxB1.Size = New System.Drawing.Size(109, 21)
    Me.TextBoxB1.TabIndex = 12
    Me.TextBoxB1.WatermarkText = "负责联系人"
    '
    'Label27
    '
    Me.Label27.AutoSize = True
    Me.Label27.Location = New System.Drawing.Point(247, 119)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(35, 12)
    Me.Label27.TabIndex = 26
    Me.Label27.Text = "职务:"
    '
    'Label28
    '
    Me.Label28.AutoSize = True
    Me.Label28.Location = New System.Drawing.Point(247, 85)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(35, 12)
    Me.Label28.TabIndex = 25
    Me.Label28.Text = "部门:"
    '
    'Label29
    '
    Me.Label29.AutoSize = True
    Me.Label29.Location = New System.Drawing.Point(18, 184)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(59, 12)
    Me.Label29.TabIndex = 24
    Me.Label29.Text = "详细地址:"
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.Location = New System.Drawing.Point(247, 53)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(35, 12)
    Me.Label17.TabIndex = 23
    Me.Label17.Text = "生日:"
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.Location = New System.Drawing.Point(18, 151)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(59, 12)
    Me.Label18.TabIndex = 22
    Me.Label18.Text = "证件号码:"
    '
    'Label19
    '
    Me.Label19.AutoSize = True
    Me.Label19.Location = New System.Drawing.Point(17, 118)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(59, 12)
    Me.Label19.TabIndex = 21
    Me.Label19.Text = "证件类型:"
    '
    'Label20
    '
    Me.Label20.AutoSize = True
    Me.Label20.Location = New System.Drawing.Point(18, 85)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(59, 12)
    Me.Label20.TabIndex = 20
    Me.Label20.Text = "公司电话:"
    '
    'Label21
    '
    Me.Label21.AutoSize = True
    Me.Label21.Location = New System.Drawing.Point(18, 52)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(59, 12)
    Me.Label21.TabIndex = 19
    Me.Label21.Text = "联系电话:"
    '
    'Label22
    '
    Me.Label22.AutoSize = True
    Me.Label22.Location = New System.Drawing.Point(247, 20)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(35, 12)
    Me.Label22.TabIndex = 18
    Me.Label22.Text = "性别:"
    '
    'Label23
    '
    Me.Label23.AutoSize = True
    Me.Label23.Location = New System.Drawing.Point(18, 19)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(59, 12)
    Me.Label23.TabIndex = 17
    Me.Label23.Text = "联 系 人:"
    '
    'ControlContainerItem3
    '
    Me.ControlContainerItem3.AllowItemResize = False
    Me.ControlContainerItem3.Control = Me.Panel3
    Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
    Me.ControlContainerItem3.Name = "ControlContainerItem3"
    '
    'CheckBox1
    '
    '
    '
    '
    Me.CheckBox1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.CheckBox1.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
    Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
    Me.CheckBox1.Location = New System.Drawing.Point(162, 7)
    Me.CheckBox1.Name = "CheckBox1"
    Me.CheckBox1.Size = New System.Drawing.Size(79, 23)
    Me.CheckBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.CheckBox1.TabIndex = 27
    Me.CheckBox1.Text = "允许挂账"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(12, 41)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(59, 12)
    Me.Label6.TabIndex = 6
    Me.Label6.Text = "挂账上限:"
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(12, 13)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(59, 12)
    Me.Label7.TabIndex = 7
    Me.Label7.Text = "挂账密码:"
    '
    'Label24
    '
    Me.Label24.AutoSize = True
    Me.Label24.Location = New System.Drawing.Point(18, 80)
    Me.Label24.Name = "Label24"
    Me.Label24.Size = New System.Drawing.Size(59, 12)
    Me.Label24.TabIndex = 29
    Me.Label24.Text = "备注说明:"
    '
    'Label25
    '
    Me.Label25.AutoSize = True
    Me.Label25.Location = New System.Drawing.Point(42, 49)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(35, 12)
    Me.Label25.TabIndex = 28
    Me.Label25.Text = "忌讳:"
    '
    'Label26
    '
    Me.Label26.AutoSize = True
    Me.Label26.Location = New System.Drawing.Point(42, 18)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(35, 12)
    Me.Label26.TabIndex = 27
    Me.Label26.Text = "喜好:"
    '
    'TextBoxD1
    '
    '
    '
    '
    Me.TextBoxD1.Border.Class = "TextBoxBorder"
    Me.TextBoxD1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxD1.FocusHighlightEnabled = True
    Me.TextBoxD1.Location = New System.Drawing.Point(72, 9)
    Me.TextBoxD1.Name = "TextBoxD1"
    Me.TextBoxD1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.TextBoxD1.Size = New System.Drawing.Size(84, 21)
    Me.TextBoxD1.TabIndex = 25
    Me.TextBoxD1.WatermarkText = "挂账密码"
    '
    'TextBoxD2
    '
    '
    '
    '
    Me.TextBoxD2.Border.Class = "TextBoxBorder"
    Me.TextBoxD2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxD2.FocusHighlightEnabled = True
    Me.TextBoxD2.Location = New System.Drawing.Point(72, 37)
    Me.TextBoxD2.Name = "TextBoxD2"
    Me.TextBoxD2.Size = New System.Drawing.Size(84, 21)
    Me.TextBoxD2.TabIndex = 26
    Me.TextBoxD2.WatermarkText = "挂账上限"
    '
    'TextBoxC1
    '
    '
    '
    '
    Me.TextBoxC1.Border.Class = "TextBoxBorder"
    Me.TextBoxC1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxC1.FocusHighlightEnabled = True
    Me.TextBoxC1.Location = New System.Drawing.Point(79, 13)
    Me.TextBoxC1.Name = "TextBoxC1"
    Me.TextBoxC1.Size = New System.Drawing.Size(581, 21)
    Me.TextBoxC1.TabIndex = 22
    Me.TextBoxC1.WatermarkText = "喜好信息"
    '
    'TextBoxC2
    '
    '
    '
    '
    Me.TextBoxC2.Border.Class = "TextBoxBorder"
    Me.TextBoxC2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxC2.FocusHighlightEnabled = True
    Me.TextBoxC2.Location = New System.Drawing.Point(79, 44)
    Me.TextBoxC2.Name = "TextBoxC2"
    Me.TextBoxC2.Size = New System.Drawing.Size(581, 21)
    Me.TextBoxC2.TabIndex = 23
    Me.TextBoxC2.WatermarkText = "忌讳信息"
    '
    'TextBoxC3
    '
    '
    '
    '
    Me.TextBoxC3.Border.Class = "TextBoxBorder"
    Me.TextBoxC3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxC3.FocusHighlightEnabled = True
    Me.TextBoxC3.Location = New System.Drawing.Point(79, 75)
    Me.TextBoxC3.Multiline = True
    Me.TextBoxC3.Name = "TextBoxC3"
    Me.TextBoxC3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.TextBoxC3.Size = New System.Drawing.Size(581, 57)
    Me.TextBoxC3.TabIndex = 24
    Me.TextBoxC3.WatermarkText = "备注描述信息"
    '
    'ItemPanel4
    '
    '
    '
    '
    Me.ItemPanel4.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.ItemPanel4.BackgroundStyle.BackColorGradientAngle = 90
    Me.ItemPanel4.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.ItemPanel4.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.ItemPanel4.BackgroundStyle.BorderBottomWidth = 1
    Me.ItemPanel4.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.ItemPanel4.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.ItemPanel4.BackgroundStyle.BorderLeftWidth = 1
    Me.ItemPanel4.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.ItemPanel4.BackgroundStyle.BorderRightWidth = 1
    Me.ItemPanel4.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.ItemPanel4.BackgroundStyle.BorderTopWidth = 1
    Me.ItemPanel4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ItemPanel4.ContainerControlProcessDialogKey = True
    Me.ItemPanel4.Controls.Add(Me.Panel4)
    Me.ItemPanel4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem4})
    Me.ItemPanel4.Location = New System.Drawing.Point(9, 472)
    Me.ItemPanel4.Name = "ItemPanel4"
    Me.ItemPanel4.Size = New System.Drawing.Size(675, 149)
    Me.ItemPanel4.TabIndex = 3
    Me.ItemPanel4.Text = "ItemPanel4"
    '
    'Panel4
    '
    Me.Panel4.BackColor = System.Drawing.Color.Transparent
    Me.Panel4.Controls.Add(Me.Label26)
    Me.Panel4.Controls.Add(Me.Label25)
    Me.Panel4.Controls.Add(Me.Label24)
    Me.Panel4.Controls.Add(Me.TextBoxC1)
    Me.Panel4.Controls.Add(Me.TextBoxC3)
    Me.Panel4.Controls.Add(Me.TextBoxC2)
    Me.Panel4.Location = New System.Drawing.Point(3, 2)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(665, 140)
    Me.Panel4.TabIndex = 4
    '
    'ControlContainerItem4
    '
    Me.ControlContainerItem4.AllowItemResize = False
    Me.ControlContainerItem4.Control = Me.Panel4
    Me.ControlContainerItem4.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
    Me.ControlContainerItem4.Name = "ControlContainerItem4"
    '
    'ImageList1
    '
    Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
    Me.ImageList1.Images.SetKeyName(0, "RowM.png")
    '
    'GroupBox4
    '
    Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox4.Controls.Add(Me.ListView1)
    Me.GroupBox4.Location = New System.Drawing.Point(428, 231)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(257, 236)
    Me.GroupBox4.TabIndex = 6
    Me.GroupBox4.TabStop = False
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
    Me.ItemPanel5.ContainerControlProcessDialogKey = True
    Me.ItemPanel5.Controls.Add(Me.Panel5)
    Me.ItemPanel5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem5})
    Me.ItemPanel5.Location = New System.Drawing.Point(428, 133)
    Me.ItemPanel5.Name = "ItemPanel5"
    Me.ItemPanel5.Size = New System.Drawing.Size(256, 98)
    Me.ItemPanel5.TabIndex = 5
    Me.ItemPanel5.Text = "ItemPanel5"
    '
    'Panel5
    '
    Me.Panel5.BackColor = System.Drawing.Color.Transparent
    Me.Panel5.Controls.Add(Me.ButtonT2)
    Me.Panel5.Controls.Add(Me.TextBoxP1)
    Me.Panel5.Controls.Add(Me.Label8)
    Me.Panel5.Controls.Add(Me.CheckBox1)
    Me.Panel5.Controls.Add(Me.Label6)
    Me.Panel5.Controls.Add(Me.Label7)
    Me.Panel5.Controls.Add(Me.TextBoxD1)
    Me.Panel5.Controls.Add(Me.TextBoxD2)
    Me.Panel5.Location = New System.Drawing.Point(3, 2)
    Me.Panel5.Name = "Panel5"
    Me.Panel5.Size = New System.Drawing.Size(249, 92)
    Me.Panel5.TabIndex = 4
    '
    'ButtonT2
    '
    Me.ButtonT2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonT2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.ButtonT2.Location = New System.Drawing.Point(175, 63)
    Me.ButtonT2.Name = "ButtonT2"
    Me.ButtonT2.Size = New System.Drawing.Size(68, 25)
    Me.ButtonT2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.ButtonT2.TabIndex = 127
    Me.ButtonT2.Text = "房价代码"
    '
    'TextBoxP1
    '
    Me.TextBoxP1.BackColor = System.Drawing.Color.WhiteSmoke
    '
    '
    '
    Me.TextBoxP1.Border.Class = "TextBoxBorder"
    Me.TextBoxP1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxP1.Enabled = False
    Me.TextBoxP1.FocusHighlightEnabled = True
    Me.TextBoxP1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.TextBoxP1.Location = New System.Drawing.Point(72, 65)
    Me.TextBoxP1.Name = "TextBoxP1"
    Me.TextBoxP1.Size = New System.Drawing.Size(97, 21)
    Me.TextBoxP1.TabIndex = 126
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.BackColor = System.Drawing.Color.Transparent
    Me.Label8.Location = New System.Drawing.Point(12, 69)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(59, 12)
    Me.Label8.TabIndex = 125
    Me.Label8.Text = "房价代码:"
    '
    'ControlContainerItem5
    '
    Me.ControlContainerItem5.AllowItemResize = False
    Me.ControlContainerItem5.Control = Me.Panel5
    Me.ControlContainerItem5.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
    Me.ControlContainerItem5.Name = "ControlContainerItem5"
    '
    'ItemPanel6
    '
    '
    '
    '
    Me.ItemPanel6.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.ItemPanel6.BackgroundStyle.BackColorGradientAngle = 90
    Me.ItemPanel6.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.ItemPanel6.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.ItemPanel6.BackgroundStyle.BorderBottomWidth = 1
    Me.ItemPanel6.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.ItemPanel6.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.ItemPanel6.BackgroundStyle.BorderLeftWidth = 1
    Me.ItemPanel6.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.ItemPanel6.BackgroundStyle.BorderRightWidth = 1
    Me.ItemPanel6.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.ItemPanel6.BackgroundStyle.BorderTopWidth = 1
    Me.ItemPanel6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.ItemPanel6.ContainerControlProcessDialogKey = True
    Me.ItemPanel6.Controls.Add(Me.Panel6)
    Me.ItemPanel6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem6})
    Me.ItemPanel6.ItemSpacing = 15
    Me.ItemPanel6.Location = New System.Drawing.Point(691, 7)
    Me.ItemPanel6.Name = "ItemPanel6"
    Me.ItemPanel6.Size = New System.Drawing.Size(129, 614)
    Me.ItemPanel6.TabIndex = 7
    Me.ItemPanel6.Text = "ItemPanel6"
    '
    'Panel6
    '
    Me.Panel6.BackColor = System.Drawing.Color.Transparent
    Me.Panel6.Controls.Add(Me.Button6)
    Me.Panel6.Controls.Add(Me.ButtonA1)
    Me.Panel6.Controls.Add(Me.Button5)
    Me.Panel6.Controls.Add(Me.Button4)
    Me.Panel6.Controls.Add(Me.Button1)
    Me.Panel6.Controls.Add(Me.Button2)
    Me.Panel6.Controls.Add(Me.Button3)
    Me.Panel6.Location = New System.Drawing.Point(3, 2)
    Me.Panel6.Name = "Panel6"
    Me.Panel6.Size = New System.Drawing.Size(118, 604)
    Me.Panel6.TabIndex = 3
    '
    'Button6
    '
    Me.Button6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.Button6.Location = New System.Drawing.Point(17, 316)
    Me.Button6.Name = "Button6"
    Me.Button6.Size = New System.Drawing.Size(91, 26)
    Me.Button6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.Button6.TabIndex = 35
    Me.Button6.Text = "删除协议房型"
    Me.Button6.Visible = False
    '
    'ButtonA1
    '
    Me.ButtonA1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonA1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.ButtonA1.Location = New System.Drawing.Point(17, 127)
    Me.ButtonA1.Name = "ButtonA1"
    Me.ButtonA1.Size = New System.Drawing.Size(91, 26)
    Me.ButtonA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.ButtonA1.TabIndex = 34
    Me.ButtonA1.Text = "注销 账户"
    '
    'Button5
    '
    Me.Button5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.Button5.Location = New System.Drawing.Point(17, 170)
    Me.Button5.Name = "Button5"
    Me.Button5.Size = New System.Drawing.Size(91, 26)
    Me.Button5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.Button5.TabIndex = 31
    Me.Button5.Text = "刷新挂帐金额"
    '
    'Button4
    '
    Me.Button4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.Button4.Location = New System.Drawing.Point(17, 273)
    Me.Button4.Name = "Button4"
    Me.Button4.Size = New System.Drawing.Size(91, 26)
    Me.Button4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.Button4.TabIndex = 33
    Me.Button4.Text = "编辑协议价格"
    Me.Button4.Visible = False
    '
    'Button1
    '
    Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.Button1.Location = New System.Drawing.Point(17, 67)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(91, 26)
    Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.Button1.TabIndex = 30
    Me.Button1.Text = "2.保存 F1"
    '
    'Button2
    '
    Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.Button2.Location = New System.Drawing.Point(17, 20)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(91, 26)
    Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.Button2.TabIndex = 29
    Me.Button2.Text = "1.关闭 ESC"
    '
    'Button3
    '
    Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
    Me.Button3.Location = New System.Drawing.Point(17, 228)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(91, 26)
    Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.Button3.TabIndex = 32
    Me.Button3.Text = "初始化房型"
    Me.Button3.Visible = False
    '
    'ControlContainerItem6
    '
    Me.ControlContainerItem6.AllowItemResize = False
    Me.ControlContainerItem6.Control = Me.Panel6
    Me.ControlContainerItem6.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
    Me.ControlContainerItem6.Name = "ControlContainerItem6"
    '
    'ListView1
    '
    Me.ListView1.BackColor = System.Drawing.Color.White
    Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader2})
    Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
    Me.ListView1.FullRowSelect = True
    Me.ListView1.GridLines = True
    Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.ListView1.HideSelection = False
    Me.ListView1.Location = New System.Drawing.Point(2, 8)
    Me.ListView1.MultiSelect = False
    Me.ListView1.Name = "ListView1"
    Me.ListView1.Size = New System.Drawing.Size(253, 226)
    Me.ListView1.SmallImageList = Me.ImageList1
    Me.ListView1.TabIndex = 28
    Me.ListView1.UseCompatibleStateImageBehavior = False
    Me.ListView1.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = "序号"
    Me.ColumnHeader1.Width = 40
    '
    'ColumnHeader3
    '
    Me.ColumnHeader3.Text = "房型"
    Me.ColumnHeader3.Width = 120
    '
    'ColumnHeader2
    '
    Me.ColumnHeader2.Text = "协议价格"
    Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.ColumnHeader2.Width = 65
    '
    'Timer1
    '
    Me.Timer1.Interval = 20
    '
    'frmCustomInformEdit
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(827, 629)
    Me.Controls.Add(Me.ItemPanel6)
    Me.Controls.Add(Me.ItemPanel5)
    Me.Controls.Add(Me.ItemPanel4)
    Me.Controls.Add(Me.ItemPanel3)
    Me.Controls.Add(Me.ItemPanel2)
    Me.Controls.Add(Me.ItemPanel1)
    Me.Controls.Add(Me.GroupBox4)
    Me.DoubleBuffered = True
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmCustomInformEdit"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "编辑协议客户信息"
    Me.ItemPanel1.ResumeLayout(False)
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    CType(Me.DateTime3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ItemPanel2.ResumeLayout(False)
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    Me.ItemPanel3.ResumeLayout(False)
    Me.Panel3.ResumeLayout(False)
    Me.Panel3.PerformLayout()
    CType(Me.DateTime4, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ItemPanel4.ResumeLayout(False)
    Me.Panel4.ResumeLayout(False)
    Me.Panel4.PerformLayout()
    Me.GroupBox4.ResumeLayout(False)
    Me.ItemPanel5.ResumeLayout(False)
    Me.Panel5.ResumeLayout(False)
    Me.Panel5.PerformLayout()
    Me.ItemPanel6.ResumeLayout(False)
    Me.Panel6.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
End Class
