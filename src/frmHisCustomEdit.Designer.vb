<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHisCustomEdit
    Inherits DevComponents.DotNetBar.OfficeForm
 
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Me.ItemPanel4 = New DevComponents.DotNetBar.ItemPanel
    Me.Panel4 = New System.Windows.Forms.Panel
    Me.ButtonM3 = New DevComponents.DotNetBar.ButtonX
    Me.ButtonM2 = New DevComponents.DotNetBar.ButtonX
    Me.ButtonM1 = New DevComponents.DotNetBar.ButtonX
    Me.Button1 = New DevComponents.DotNetBar.ButtonX
    Me.Button2 = New DevComponents.DotNetBar.ButtonX
    Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem
    Me.Button3 = New DevComponents.DotNetBar.ButtonX
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.GroupBox4 = New System.Windows.Forms.GroupBox
    Me.Label16 = New System.Windows.Forms.Label
    Me.Label15 = New System.Windows.Forms.Label
    Me.Label14 = New System.Windows.Forms.Label
    Me.Label13 = New System.Windows.Forms.Label
    Me.LabelT5 = New System.Windows.Forms.Label
    Me.Label12 = New System.Windows.Forms.Label
    Me.LabelT4 = New System.Windows.Forms.Label
    Me.LabelT1 = New System.Windows.Forms.Label
    Me.LabelT3 = New System.Windows.Forms.Label
    Me.LabelT2 = New System.Windows.Forms.Label
    Me.TextBoxX9 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxX8 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.Label18 = New System.Windows.Forms.Label
    Me.Label17 = New System.Windows.Forms.Label
    Me.DateTime1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
    Me.ComboBox4 = New DevComponents.DotNetBar.Controls.ComboBoxEx
    Me.ComboBox3 = New DevComponents.DotNetBar.Controls.ComboBoxEx
    Me.ComboBox2 = New DevComponents.DotNetBar.Controls.ComboBoxEx
    Me.ComboBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
    Me.TextBoxX7 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxX6 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxX5 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxX4 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxX3 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxX2 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.Label11 = New System.Windows.Forms.Label
    Me.Label10 = New System.Windows.Forms.Label
    Me.Label8 = New System.Windows.Forms.Label
    Me.Label7 = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label9 = New System.Windows.Forms.Label
    Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl
    Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel
    Me.Panel6 = New System.Windows.Forms.Panel
    Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
    Me.SuperTabItem5 = New DevComponents.DotNetBar.SuperTabItem
    Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel
    Me.Panel5 = New System.Windows.Forms.Panel
    Me.SuperTabItem4 = New DevComponents.DotNetBar.SuperTabItem
    Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel
    Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem
    Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel
    Me.Panel2 = New System.Windows.Forms.Panel
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.TextBoxB12 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxB11 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxB10 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.Label26 = New System.Windows.Forms.Label
    Me.Label25 = New System.Windows.Forms.Label
    Me.Label24 = New System.Windows.Forms.Label
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.TextBoxB9 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxB8 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxB7 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxB6 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxB5 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.Label30 = New System.Windows.Forms.Label
    Me.Label23 = New System.Windows.Forms.Label
    Me.Label22 = New System.Windows.Forms.Label
    Me.Label21 = New System.Windows.Forms.Label
    Me.Label20 = New System.Windows.Forms.Label
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.TextBoxB4 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxB3 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxB2 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.TextBoxB1 = New DevComponents.DotNetBar.Controls.TextBoxX
    Me.Label29 = New System.Windows.Forms.Label
    Me.Label28 = New System.Windows.Forms.Label
    Me.Label27 = New System.Windows.Forms.Label
    Me.Label19 = New System.Windows.Forms.Label
    Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem
    Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel
    Me.Panel3 = New System.Windows.Forms.Panel
    Me.Label31 = New System.Windows.Forms.Label
    Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.ListView3 = New HotelRoomT6.ListViewDoubleBuffered
    Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ListView2 = New HotelRoomT6.ListViewDoubleBuffered
    Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ListView1 = New HotelRoomT6.ListViewDoubleBuffered
    Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
    Me.ItemPanel4.SuspendLayout()
    Me.Panel4.SuspendLayout()
    Me.Panel1.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuperTabControl1.SuspendLayout()
    Me.SuperTabControlPanel5.SuspendLayout()
    Me.Panel6.SuspendLayout()
    Me.SuperTabControlPanel4.SuspendLayout()
    Me.Panel5.SuspendLayout()
    Me.SuperTabControlPanel1.SuspendLayout()
    Me.SuperTabControlPanel2.SuspendLayout()
    Me.Panel2.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.SuperTabControlPanel3.SuspendLayout()
    Me.Panel3.SuspendLayout()
    Me.SuspendLayout()
    '
    'ItemPanel4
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
    Me.ItemPanel4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem3})
    Me.ItemPanel4.ItemSpacing = 15
    Me.ItemPanel4.Location = New System.Drawing.Point(652, 3)
    Me.ItemPanel4.Name = "ItemPanel4"
    Me.ItemPanel4.Size = New System.Drawing.Size(120, 525)
    Me.ItemPanel4.TabIndex = 2
    Me.ItemPanel4.Text = "ItemPanel4"
    '
    'Panel4
    '
    Me.Panel4.BackColor = System.Drawing.Color.Transparent
    Me.Panel4.Controls.Add(Me.ButtonM3)
    Me.Panel4.Controls.Add(Me.ButtonM2)
    Me.Panel4.Controls.Add(Me.ButtonM1)
    Me.Panel4.Controls.Add(Me.Button1)
    Me.Panel4.Controls.Add(Me.Button2)
    Me.Panel4.Location = New System.Drawing.Point(3, 2)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(114, 488)
    Me.Panel4.TabIndex = 3
    '
    'ButtonM3
    '
    Me.ButtonM3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonM3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
    Me.ButtonM3.Location = New System.Drawing.Point(17, 294)
    Me.ButtonM3.Name = "ButtonM3"
    Me.ButtonM3.Size = New System.Drawing.Size(75, 26)
    Me.ButtonM3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ButtonM3.TabIndex = 17
    Me.ButtonM3.Text = "删除项目"
    Me.ButtonM3.Visible = False
    '
    'ButtonM2
    '
    Me.ButtonM2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonM2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
    Me.ButtonM2.Location = New System.Drawing.Point(17, 254)
    Me.ButtonM2.Name = "ButtonM2"
    Me.ButtonM2.Size = New System.Drawing.Size(75, 26)
    Me.ButtonM2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ButtonM2.TabIndex = 16
    Me.ButtonM2.Text = "编辑项目"
    Me.ButtonM2.Visible = False
    '
    'ButtonM1
    '
    Me.ButtonM1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonM1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
    Me.ButtonM1.Location = New System.Drawing.Point(17, 214)
    Me.ButtonM1.Name = "ButtonM1"
    Me.ButtonM1.Size = New System.Drawing.Size(75, 26)
    Me.ButtonM1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ButtonM1.TabIndex = 15
    Me.ButtonM1.Text = "添加项目"
    Me.ButtonM1.Visible = False
    '
    'Button1
    '
    Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
    Me.Button1.Location = New System.Drawing.Point(17, 67)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(75, 26)
    Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.Button1.TabIndex = 14
    Me.Button1.Text = "2.保存 F1"
    '
    'Button2
    '
    Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
    Me.Button2.Location = New System.Drawing.Point(17, 20)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(75, 26)
    Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.Button2.TabIndex = 13
    Me.Button2.Text = "1.取消 ESC"
    '
    'ControlContainerItem3
    '
    Me.ControlContainerItem3.AllowItemResize = False
    Me.ControlContainerItem3.Control = Me.Panel4
    Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
    Me.ControlContainerItem3.Name = "ControlContainerItem3"
    '
    'Button3
    '
    Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
    Me.Button3.Location = New System.Drawing.Point(17, 156)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(104, 26)
    Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.Button3.TabIndex = 15
    Me.Button3.Text = "刷新统计"
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.Color.Transparent
    Me.Panel1.Controls.Add(Me.GroupBox4)
    Me.Panel1.Controls.Add(Me.TextBoxX9)
    Me.Panel1.Controls.Add(Me.TextBoxX8)
    Me.Panel1.Controls.Add(Me.Label18)
    Me.Panel1.Controls.Add(Me.Label17)
    Me.Panel1.Controls.Add(Me.DateTime1)
    Me.Panel1.Controls.Add(Me.ComboBox4)
    Me.Panel1.Controls.Add(Me.ComboBox3)
    Me.Panel1.Controls.Add(Me.ComboBox2)
    Me.Panel1.Controls.Add(Me.ComboBox1)
    Me.Panel1.Controls.Add(Me.TextBoxX7)
    Me.Panel1.Controls.Add(Me.TextBoxX6)
    Me.Panel1.Controls.Add(Me.TextBoxX5)
    Me.Panel1.Controls.Add(Me.TextBoxX4)
    Me.Panel1.Controls.Add(Me.TextBoxX3)
    Me.Panel1.Controls.Add(Me.TextBoxX2)
    Me.Panel1.Controls.Add(Me.TextBoxX1)
    Me.Panel1.Controls.Add(Me.Label11)
    Me.Panel1.Controls.Add(Me.Label10)
    Me.Panel1.Controls.Add(Me.Label8)
    Me.Panel1.Controls.Add(Me.Label7)
    Me.Panel1.Controls.Add(Me.Label6)
    Me.Panel1.Controls.Add(Me.Label5)
    Me.Panel1.Controls.Add(Me.Label4)
    Me.Panel1.Controls.Add(Me.Label3)
    Me.Panel1.Controls.Add(Me.Label2)
    Me.Panel1.Controls.Add(Me.Label1)
    Me.Panel1.Controls.Add(Me.Label9)
    Me.Panel1.Location = New System.Drawing.Point(5, 5)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(527, 490)
    Me.Panel1.TabIndex = 0
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.Button3)
    Me.GroupBox4.Controls.Add(Me.Label16)
    Me.GroupBox4.Controls.Add(Me.Label15)
    Me.GroupBox4.Controls.Add(Me.Label14)
    Me.GroupBox4.Controls.Add(Me.Label13)
    Me.GroupBox4.Controls.Add(Me.LabelT5)
    Me.GroupBox4.Controls.Add(Me.Label12)
    Me.GroupBox4.Controls.Add(Me.LabelT4)
    Me.GroupBox4.Controls.Add(Me.LabelT1)
    Me.GroupBox4.Controls.Add(Me.LabelT3)
    Me.GroupBox4.Controls.Add(Me.LabelT2)
    Me.GroupBox4.Location = New System.Drawing.Point(246, 3)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(214, 193)
    Me.GroupBox4.TabIndex = 32
    Me.GroupBox4.TabStop = False
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.Location = New System.Drawing.Point(15, 19)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(59, 12)
    Me.Label16.TabIndex = 5
    Me.Label16.Text = "登记时间:"
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.Location = New System.Drawing.Point(15, 46)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(59, 12)
    Me.Label15.TabIndex = 6
    Me.Label15.Text = "所属分店:"
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Location = New System.Drawing.Point(15, 73)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(59, 12)
    Me.Label14.TabIndex = 7
    Me.Label14.Text = "住店次数:"
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Location = New System.Drawing.Point(15, 102)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(59, 12)
    Me.Label13.TabIndex = 8
    Me.Label13.Text = "住房总数:"
    '
    'LabelT5
    '
    Me.LabelT5.AutoSize = True
    Me.LabelT5.Location = New System.Drawing.Point(75, 130)
    Me.LabelT5.Name = "LabelT5"
    Me.LabelT5.Size = New System.Drawing.Size(59, 12)
    Me.LabelT5.TabIndex = 27
    Me.LabelT5.Text = "累计消费:"
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Location = New System.Drawing.Point(15, 130)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(59, 12)
    Me.Label12.TabIndex = 9
    Me.Label12.Text = "累计消费:"
    '
    'LabelT4
    '
    Me.LabelT4.AutoSize = True
    Me.LabelT4.Location = New System.Drawing.Point(75, 102)
    Me.LabelT4.Name = "LabelT4"
    Me.LabelT4.Size = New System.Drawing.Size(59, 12)
    Me.LabelT4.TabIndex = 26
    Me.LabelT4.Text = "住房总数:"
    '
    'LabelT1
    '
    Me.LabelT1.AutoSize = True
    Me.LabelT1.Location = New System.Drawing.Point(75, 19)
    Me.LabelT1.Name = "LabelT1"
    Me.LabelT1.Size = New System.Drawing.Size(101, 12)
    Me.LabelT1.TabIndex = 23
    Me.LabelT1.Text = "2013-05-13 12:53"
    '
    'LabelT3
    '
    Me.LabelT3.AutoSize = True
    Me.LabelT3.Location = New System.Drawing.Point(75, 73)
    Me.LabelT3.Name = "LabelT3"
    Me.LabelT3.Size = New System.Drawing.Size(59, 12)
    Me.LabelT3.TabIndex = 25
    Me.LabelT3.Text = "住店次数:"
    '
    'LabelT2
    '
    Me.LabelT2.AutoSize = True
    Me.LabelT2.Location = New System.Drawing.Point(75, 46)
    Me.LabelT2.Name = "LabelT2"
    Me.LabelT2.Size = New System.Drawing.Size(59, 12)
    Me.LabelT2.TabIndex = 24
    Me.LabelT2.Text = "所属分店:"
    '
    'TextBoxX9
    '
    Me.TextBoxX9.Border.Class = "TextBoxBorder"
    Me.TextBoxX9.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxX9.FocusHighlightEnabled = True
    Me.TextBoxX9.Location = New System.Drawing.Point(71, 373)
    Me.TextBoxX9.Name = "TextBoxX9"
    Me.TextBoxX9.Size = New System.Drawing.Size(389, 21)
    Me.TextBoxX9.TabIndex = 31
    Me.TextBoxX9.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxX9.WatermarkText = "邮寄地址"
    '
    'TextBoxX8
    '
    Me.TextBoxX8.Border.Class = "TextBoxBorder"
    Me.TextBoxX8.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxX8.FocusHighlightEnabled = True
    Me.TextBoxX8.Location = New System.Drawing.Point(71, 339)
    Me.TextBoxX8.Name = "TextBoxX8"
    Me.TextBoxX8.Size = New System.Drawing.Size(146, 21)
    Me.TextBoxX8.TabIndex = 30
    Me.TextBoxX8.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxX8.WatermarkText = "职务"
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label18.Location = New System.Drawing.Point(11, 377)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(59, 12)
    Me.Label18.TabIndex = 29
    Me.Label18.Text = "邮寄地址:"
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label17.Location = New System.Drawing.Point(34, 343)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(35, 12)
    Me.Label17.TabIndex = 28
    Me.Label17.Text = "职务:"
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
    Me.DateTime1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
    Me.DateTime1.IsPopupCalendarOpen = False
    Me.DateTime1.Location = New System.Drawing.Point(71, 141)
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
    Me.DateTime1.Size = New System.Drawing.Size(105, 21)
    Me.DateTime1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.DateTime1.TabIndex = 5
    Me.DateTime1.Value = New Date(2001, 1, 1, 0, 0, 0, 0)
    '
    'ComboBox4
    '
    Me.ComboBox4.DisplayMember = "Text"
    Me.ComboBox4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBox4.FormattingEnabled = True
    Me.ComboBox4.ItemHeight = 15
    Me.ComboBox4.Location = New System.Drawing.Point(71, 206)
    Me.ComboBox4.Name = "ComboBox4"
    Me.ComboBox4.Size = New System.Drawing.Size(82, 21)
    Me.ComboBox4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ComboBox4.TabIndex = 6
    Me.ComboBox4.WatermarkColor = System.Drawing.SystemColors.Control
    Me.ComboBox4.WatermarkText = "证件类型"
    '
    'ComboBox3
    '
    Me.ComboBox3.DisplayMember = "Text"
    Me.ComboBox3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBox3.FormattingEnabled = True
    Me.ComboBox3.ItemHeight = 15
    Me.ComboBox3.Location = New System.Drawing.Point(71, 108)
    Me.ComboBox3.Name = "ComboBox3"
    Me.ComboBox3.Size = New System.Drawing.Size(105, 21)
    Me.ComboBox3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ComboBox3.TabIndex = 4
    Me.ComboBox3.WatermarkColor = System.Drawing.SystemColors.Control
    Me.ComboBox3.WatermarkText = "所属国籍"
    '
    'ComboBox2
    '
    Me.ComboBox2.DisplayMember = "Text"
    Me.ComboBox2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBox2.FormattingEnabled = True
    Me.ComboBox2.ItemHeight = 15
    Me.ComboBox2.Location = New System.Drawing.Point(71, 76)
    Me.ComboBox2.Name = "ComboBox2"
    Me.ComboBox2.Size = New System.Drawing.Size(105, 21)
    Me.ComboBox2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ComboBox2.TabIndex = 3
    Me.ComboBox2.WatermarkColor = System.Drawing.SystemColors.Control
    Me.ComboBox2.WatermarkText = "所属民族"
    '
    'ComboBox1
    '
    Me.ComboBox1.DisplayMember = "Text"
    Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    Me.ComboBox1.FormattingEnabled = True
    Me.ComboBox1.ItemHeight = 15
    Me.ComboBox1.Location = New System.Drawing.Point(71, 45)
    Me.ComboBox1.Name = "ComboBox1"
    Me.ComboBox1.Size = New System.Drawing.Size(57, 21)
    Me.ComboBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ComboBox1.TabIndex = 2
    '
    'TextBoxX7
    '
    Me.TextBoxX7.Border.Class = "TextBoxBorder"
    Me.TextBoxX7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxX7.FocusHighlightEnabled = True
    Me.TextBoxX7.Location = New System.Drawing.Point(71, 406)
    Me.TextBoxX7.Multiline = True
    Me.TextBoxX7.Name = "TextBoxX7"
    Me.TextBoxX7.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.TextBoxX7.Size = New System.Drawing.Size(389, 57)
    Me.TextBoxX7.TabIndex = 12
    Me.TextBoxX7.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxX7.WatermarkText = "备注说明/喜好/忌讳"
    '
    'TextBoxX6
    '
    Me.TextBoxX6.Border.Class = "TextBoxBorder"
    Me.TextBoxX6.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxX6.FocusHighlightEnabled = True
    Me.TextBoxX6.Location = New System.Drawing.Point(71, 306)
    Me.TextBoxX6.Name = "TextBoxX6"
    Me.TextBoxX6.Size = New System.Drawing.Size(230, 21)
    Me.TextBoxX6.TabIndex = 11
    Me.TextBoxX6.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxX6.WatermarkText = "公司名称"
    '
    'TextBoxX5
    '
    Me.TextBoxX5.Border.Class = "TextBoxBorder"
    Me.TextBoxX5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxX5.FocusHighlightEnabled = True
    Me.TextBoxX5.Location = New System.Drawing.Point(71, 240)
    Me.TextBoxX5.Name = "TextBoxX5"
    Me.TextBoxX5.Size = New System.Drawing.Size(389, 21)
    Me.TextBoxX5.TabIndex = 10
    Me.TextBoxX5.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxX5.WatermarkText = "详细地址"
    '
    'TextBoxX4
    '
    Me.TextBoxX4.Border.Class = "TextBoxBorder"
    Me.TextBoxX4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxX4.FocusHighlightEnabled = True
    Me.TextBoxX4.Location = New System.Drawing.Point(71, 273)
    Me.TextBoxX4.Name = "TextBoxX4"
    Me.TextBoxX4.Size = New System.Drawing.Size(146, 21)
    Me.TextBoxX4.TabIndex = 9
    Me.TextBoxX4.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxX4.WatermarkText = "联系电话/手机"
    '
    'TextBoxX3
    '
    Me.TextBoxX3.Border.Class = "TextBoxBorder"
    Me.TextBoxX3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxX3.FocusHighlightEnabled = True
    Me.TextBoxX3.Location = New System.Drawing.Point(71, 173)
    Me.TextBoxX3.Name = "TextBoxX3"
    Me.TextBoxX3.Size = New System.Drawing.Size(146, 21)
    Me.TextBoxX3.TabIndex = 8
    Me.TextBoxX3.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxX3.WatermarkText = "省市地区"
    '
    'TextBoxX2
    '
    Me.TextBoxX2.Border.Class = "TextBoxBorder"
    Me.TextBoxX2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxX2.FocusHighlightEnabled = True
    Me.TextBoxX2.Location = New System.Drawing.Point(155, 206)
    Me.TextBoxX2.Name = "TextBoxX2"
    Me.TextBoxX2.Size = New System.Drawing.Size(146, 21)
    Me.TextBoxX2.TabIndex = 7
    Me.TextBoxX2.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxX2.WatermarkText = "证件号码"
    '
    'TextBoxX1
    '
    Me.TextBoxX1.Border.Class = "TextBoxBorder"
    Me.TextBoxX1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxX1.FocusHighlightEnabled = True
    Me.TextBoxX1.Location = New System.Drawing.Point(71, 14)
    Me.TextBoxX1.Name = "TextBoxX1"
    Me.TextBoxX1.Size = New System.Drawing.Size(105, 21)
    Me.TextBoxX1.TabIndex = 1
    Me.TextBoxX1.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxX1.WatermarkText = "姓名"
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Location = New System.Drawing.Point(34, 410)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(35, 12)
    Me.Label11.TabIndex = 10
    Me.Label11.Text = "备注:"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Location = New System.Drawing.Point(11, 310)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(59, 12)
    Me.Label10.TabIndex = 9
    Me.Label10.Text = "所属单位:"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(11, 277)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(59, 12)
    Me.Label8.TabIndex = 7
    Me.Label8.Text = "联系电话:"
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(34, 177)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(35, 12)
    Me.Label7.TabIndex = 6
    Me.Label7.Text = "地区:"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(34, 211)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(35, 12)
    Me.Label6.TabIndex = 5
    Me.Label6.Text = "证件:"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(34, 145)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(35, 12)
    Me.Label5.TabIndex = 4
    Me.Label5.Text = "生日:"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(34, 113)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(35, 12)
    Me.Label4.TabIndex = 3
    Me.Label4.Text = "国籍:"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(34, 80)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(35, 12)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "民族:"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(34, 49)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(35, 12)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "性别:"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(34, 18)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(35, 12)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "姓名:"
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(11, 244)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(59, 12)
    Me.Label9.TabIndex = 8
    Me.Label9.Text = "家庭住址:"
    '
    'SuperTabControl1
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
    Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel4)
    Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel5)
    Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
    Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel2)
    Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel3)
    Me.SuperTabControl1.FixedTabSize = New System.Drawing.Size(0, 30)
    Me.SuperTabControl1.Location = New System.Drawing.Point(2, 3)
    Me.SuperTabControl1.Name = "SuperTabControl1"
    Me.SuperTabControl1.ReorderTabsEnabled = True
    Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
    Me.SuperTabControl1.SelectedTabIndex = 0
    Me.SuperTabControl1.Size = New System.Drawing.Size(645, 525)
    Me.SuperTabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
    Me.SuperTabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.SuperTabControl1.TabIndex = 3
    Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2, Me.SuperTabItem3, Me.SuperTabItem4, Me.SuperTabItem5})
    Me.SuperTabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
    Me.SuperTabControl1.Text = "SuperTabControl1"
    '
    'SuperTabControlPanel5
    '
    Me.SuperTabControlPanel5.Controls.Add(Me.Panel6)
    Me.SuperTabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
    Me.SuperTabControlPanel5.Location = New System.Drawing.Point(88, 0)
    Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
    Me.SuperTabControlPanel5.Size = New System.Drawing.Size(557, 525)
    Me.SuperTabControlPanel5.TabIndex = 0
    Me.SuperTabControlPanel5.TabItem = Me.SuperTabItem5
    '
    'Panel6
    '
    Me.Panel6.BackColor = System.Drawing.Color.Transparent
    Me.Panel6.Controls.Add(Me.ListView3)
    Me.Panel6.Location = New System.Drawing.Point(3, 3)
    Me.Panel6.Name = "Panel6"
    Me.Panel6.Size = New System.Drawing.Size(553, 519)
    Me.Panel6.TabIndex = 7
    '
    'ImageList1
    '
    Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
    Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
    Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
    '
    'SuperTabItem5
    '
    Me.SuperTabItem5.AttachedControl = Me.SuperTabControlPanel5
    Me.SuperTabItem5.GlobalItem = False
    Me.SuperTabItem5.Name = "SuperTabItem5"
    Me.SuperTabItem5.Text = "5.回访记录"
    '
    'SuperTabControlPanel4
    '
    Me.SuperTabControlPanel4.Controls.Add(Me.Panel5)
    Me.SuperTabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
    Me.SuperTabControlPanel4.Location = New System.Drawing.Point(88, 0)
    Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
    Me.SuperTabControlPanel4.Size = New System.Drawing.Size(557, 525)
    Me.SuperTabControlPanel4.TabIndex = 0
    Me.SuperTabControlPanel4.TabItem = Me.SuperTabItem4
    '
    'Panel5
    '
    Me.Panel5.BackColor = System.Drawing.Color.Transparent
    Me.Panel5.Controls.Add(Me.ListView2)
    Me.Panel5.Location = New System.Drawing.Point(3, 3)
    Me.Panel5.Name = "Panel5"
    Me.Panel5.Size = New System.Drawing.Size(551, 518)
    Me.Panel5.TabIndex = 6
    '
    'SuperTabItem4
    '
    Me.SuperTabItem4.AttachedControl = Me.SuperTabControlPanel4
    Me.SuperTabItem4.GlobalItem = False
    Me.SuperTabItem4.Name = "SuperTabItem4"
    Me.SuperTabItem4.Text = "4.反馈意见"
    '
    'SuperTabControlPanel1
    '
    Me.SuperTabControlPanel1.Controls.Add(Me.Panel1)
    Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.SuperTabControlPanel1.Location = New System.Drawing.Point(88, 0)
    Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
    Me.SuperTabControlPanel1.Size = New System.Drawing.Size(557, 525)
    Me.SuperTabControlPanel1.TabIndex = 1
    Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
    '
    'SuperTabItem1
    '
    Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
    Me.SuperTabItem1.GlobalItem = False
    Me.SuperTabItem1.Name = "SuperTabItem1"
    Me.SuperTabItem1.Text = "1.基础资料"
    '
    'SuperTabControlPanel2
    '
    Me.SuperTabControlPanel2.Controls.Add(Me.Panel2)
    Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.SuperTabControlPanel2.Location = New System.Drawing.Point(88, 0)
    Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
    Me.SuperTabControlPanel2.Size = New System.Drawing.Size(557, 525)
    Me.SuperTabControlPanel2.TabIndex = 0
    Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.Transparent
    Me.Panel2.Controls.Add(Me.GroupBox3)
    Me.Panel2.Controls.Add(Me.GroupBox2)
    Me.Panel2.Controls.Add(Me.GroupBox1)
    Me.Panel2.Location = New System.Drawing.Point(5, 5)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(526, 512)
    Me.Panel2.TabIndex = 4
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.TextBoxB12)
    Me.GroupBox3.Controls.Add(Me.TextBoxB11)
    Me.GroupBox3.Controls.Add(Me.TextBoxB10)
    Me.GroupBox3.Controls.Add(Me.Label26)
    Me.GroupBox3.Controls.Add(Me.Label25)
    Me.GroupBox3.Controls.Add(Me.Label24)
    Me.GroupBox3.Location = New System.Drawing.Point(14, 377)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(455, 126)
    Me.GroupBox3.TabIndex = 4
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "车辆信息"
    '
    'TextBoxB12
    '
    Me.TextBoxB12.Border.Class = "TextBoxBorder"
    Me.TextBoxB12.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB12.FocusHighlightEnabled = True
    Me.TextBoxB12.Location = New System.Drawing.Point(96, 89)
    Me.TextBoxB12.Name = "TextBoxB12"
    Me.TextBoxB12.Size = New System.Drawing.Size(103, 21)
    Me.TextBoxB12.TabIndex = 33
    Me.TextBoxB12.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxB12.WatermarkText = "车辆颜色"
    '
    'TextBoxB11
    '
    Me.TextBoxB11.Border.Class = "TextBoxBorder"
    Me.TextBoxB11.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB11.FocusHighlightEnabled = True
    Me.TextBoxB11.Location = New System.Drawing.Point(96, 56)
    Me.TextBoxB11.Name = "TextBoxB11"
    Me.TextBoxB11.Size = New System.Drawing.Size(166, 21)
    Me.TextBoxB11.TabIndex = 32
    Me.TextBoxB11.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxB11.WatermarkText = "车辆型号"
    '
    'TextBoxB10
    '
    Me.TextBoxB10.Border.Class = "TextBoxBorder"
    Me.TextBoxB10.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB10.FocusHighlightEnabled = True
    Me.TextBoxB10.Location = New System.Drawing.Point(96, 23)
    Me.TextBoxB10.Name = "TextBoxB10"
    Me.TextBoxB10.Size = New System.Drawing.Size(103, 21)
    Me.TextBoxB10.TabIndex = 31
    Me.TextBoxB10.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxB10.WatermarkText = "车牌号码"
    '
    'Label26
    '
    Me.Label26.AutoSize = True
    Me.Label26.Location = New System.Drawing.Point(36, 93)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(59, 12)
    Me.Label26.TabIndex = 4
    Me.Label26.Text = "车辆颜色:"
    '
    'Label25
    '
    Me.Label25.AutoSize = True
    Me.Label25.Location = New System.Drawing.Point(36, 60)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(59, 12)
    Me.Label25.TabIndex = 3
    Me.Label25.Text = "车辆型号:"
    '
    'Label24
    '
    Me.Label24.AutoSize = True
    Me.Label24.Location = New System.Drawing.Point(36, 28)
    Me.Label24.Name = "Label24"
    Me.Label24.Size = New System.Drawing.Size(59, 12)
    Me.Label24.TabIndex = 2
    Me.Label24.Text = "车牌号码:"
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.TextBoxB9)
    Me.GroupBox2.Controls.Add(Me.TextBoxB8)
    Me.GroupBox2.Controls.Add(Me.TextBoxB7)
    Me.GroupBox2.Controls.Add(Me.TextBoxB6)
    Me.GroupBox2.Controls.Add(Me.TextBoxB5)
    Me.GroupBox2.Controls.Add(Me.Label30)
    Me.GroupBox2.Controls.Add(Me.Label23)
    Me.GroupBox2.Controls.Add(Me.Label22)
    Me.GroupBox2.Controls.Add(Me.Label21)
    Me.GroupBox2.Controls.Add(Me.Label20)
    Me.GroupBox2.Location = New System.Drawing.Point(14, 177)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(455, 187)
    Me.GroupBox2.TabIndex = 3
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "开票信息"
    '
    'TextBoxB9
    '
    Me.TextBoxB9.Border.Class = "TextBoxBorder"
    Me.TextBoxB9.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB9.FocusHighlightEnabled = True
    Me.TextBoxB9.Location = New System.Drawing.Point(96, 153)
    Me.TextBoxB9.Name = "TextBoxB9"
    Me.TextBoxB9.Size = New System.Drawing.Size(338, 21)
    Me.TextBoxB9.TabIndex = 35
    Me.TextBoxB9.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxB9.WatermarkText = "开票特殊要求"
    '
    'TextBoxB8
    '
    Me.TextBoxB8.Border.Class = "TextBoxBorder"
    Me.TextBoxB8.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB8.FocusHighlightEnabled = True
    Me.TextBoxB8.Location = New System.Drawing.Point(96, 119)
    Me.TextBoxB8.Name = "TextBoxB8"
    Me.TextBoxB8.Size = New System.Drawing.Size(166, 21)
    Me.TextBoxB8.TabIndex = 34
    Me.TextBoxB8.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxB8.WatermarkText = "公司账号"
    '
    'TextBoxB7
    '
    Me.TextBoxB7.Border.Class = "TextBoxBorder"
    Me.TextBoxB7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB7.FocusHighlightEnabled = True
    Me.TextBoxB7.Location = New System.Drawing.Point(96, 86)
    Me.TextBoxB7.Name = "TextBoxB7"
    Me.TextBoxB7.Size = New System.Drawing.Size(166, 21)
    Me.TextBoxB7.TabIndex = 33
    Me.TextBoxB7.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxB7.WatermarkText = "公司账号开户行"
    '
    'TextBoxB6
    '
    Me.TextBoxB6.Border.Class = "TextBoxBorder"
    Me.TextBoxB6.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB6.FocusHighlightEnabled = True
    Me.TextBoxB6.Location = New System.Drawing.Point(96, 53)
    Me.TextBoxB6.Name = "TextBoxB6"
    Me.TextBoxB6.Size = New System.Drawing.Size(166, 21)
    Me.TextBoxB6.TabIndex = 32
    Me.TextBoxB6.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxB6.WatermarkText = "纳税人识别号"
    '
    'TextBoxB5
    '
    Me.TextBoxB5.Border.Class = "TextBoxBorder"
    Me.TextBoxB5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB5.FocusHighlightEnabled = True
    Me.TextBoxB5.Location = New System.Drawing.Point(96, 20)
    Me.TextBoxB5.Name = "TextBoxB5"
    Me.TextBoxB5.Size = New System.Drawing.Size(338, 21)
    Me.TextBoxB5.TabIndex = 31
    Me.TextBoxB5.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxB5.WatermarkText = "开票公司名称"
    '
    'Label30
    '
    Me.Label30.AutoSize = True
    Me.Label30.Location = New System.Drawing.Point(36, 157)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(59, 12)
    Me.Label30.TabIndex = 6
    Me.Label30.Text = "特殊要求:"
    '
    'Label23
    '
    Me.Label23.AutoSize = True
    Me.Label23.Location = New System.Drawing.Point(36, 124)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(59, 12)
    Me.Label23.TabIndex = 5
    Me.Label23.Text = "银行账号:"
    '
    'Label22
    '
    Me.Label22.AutoSize = True
    Me.Label22.Location = New System.Drawing.Point(48, 91)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(47, 12)
    Me.Label22.TabIndex = 4
    Me.Label22.Text = "开户行:"
    '
    'Label21
    '
    Me.Label21.AutoSize = True
    Me.Label21.Location = New System.Drawing.Point(12, 58)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(83, 12)
    Me.Label21.TabIndex = 3
    Me.Label21.Text = "纳税人识别号:"
    '
    'Label20
    '
    Me.Label20.AutoSize = True
    Me.Label20.Location = New System.Drawing.Point(36, 24)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(59, 12)
    Me.Label20.TabIndex = 2
    Me.Label20.Text = "公司名称:"
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.TextBoxB4)
    Me.GroupBox1.Controls.Add(Me.TextBoxB3)
    Me.GroupBox1.Controls.Add(Me.TextBoxB2)
    Me.GroupBox1.Controls.Add(Me.TextBoxB1)
    Me.GroupBox1.Controls.Add(Me.Label29)
    Me.GroupBox1.Controls.Add(Me.Label28)
    Me.GroupBox1.Controls.Add(Me.Label27)
    Me.GroupBox1.Controls.Add(Me.Label19)
    Me.GroupBox1.Location = New System.Drawing.Point(14, 12)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(455, 154)
    Me.GroupBox1.TabIndex = 2
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "习惯喜好"
    '
    'TextBoxB4
    '
    Me.TextBoxB4.Border.Class = "TextBoxBorder"
    Me.TextBoxB4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB4.FocusHighlightEnabled = True
    Me.TextBoxB4.Location = New System.Drawing.Point(96, 119)
    Me.TextBoxB4.Name = "TextBoxB4"
    Me.TextBoxB4.Size = New System.Drawing.Size(338, 21)
    Me.TextBoxB4.TabIndex = 34
    Me.TextBoxB4.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxB4.WatermarkText = "固有习惯，如：喜好水果还是点心"
    '
    'TextBoxB3
    '
    Me.TextBoxB3.Border.Class = "TextBoxBorder"
    Me.TextBoxB3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB3.FocusHighlightEnabled = True
    Me.TextBoxB3.Location = New System.Drawing.Point(96, 86)
    Me.TextBoxB3.Name = "TextBoxB3"
    Me.TextBoxB3.Size = New System.Drawing.Size(166, 21)
    Me.TextBoxB3.TabIndex = 33
    Me.TextBoxB3.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxB3.WatermarkText = "宗教信仰"
    '
    'TextBoxB2
    '
    Me.TextBoxB2.Border.Class = "TextBoxBorder"
    Me.TextBoxB2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB2.FocusHighlightEnabled = True
    Me.TextBoxB2.Location = New System.Drawing.Point(96, 53)
    Me.TextBoxB2.Name = "TextBoxB2"
    Me.TextBoxB2.Size = New System.Drawing.Size(338, 21)
    Me.TextBoxB2.TabIndex = 32
    Me.TextBoxB2.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxB2.WatermarkText = "喜好信息"
    '
    'TextBoxB1
    '
    Me.TextBoxB1.Border.Class = "TextBoxBorder"
    Me.TextBoxB1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.TextBoxB1.FocusHighlightEnabled = True
    Me.TextBoxB1.Location = New System.Drawing.Point(96, 20)
    Me.TextBoxB1.Name = "TextBoxB1"
    Me.TextBoxB1.Size = New System.Drawing.Size(338, 21)
    Me.TextBoxB1.TabIndex = 31
    Me.TextBoxB1.WatermarkColor = System.Drawing.SystemColors.Control
    Me.TextBoxB1.WatermarkText = "习俗"
    '
    'Label29
    '
    Me.Label29.AutoSize = True
    Me.Label29.Location = New System.Drawing.Point(36, 124)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(59, 12)
    Me.Label29.TabIndex = 4
    Me.Label29.Text = "固有习惯:"
    '
    'Label28
    '
    Me.Label28.AutoSize = True
    Me.Label28.Location = New System.Drawing.Point(36, 90)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(59, 12)
    Me.Label28.TabIndex = 3
    Me.Label28.Text = "宗教信仰:"
    '
    'Label27
    '
    Me.Label27.AutoSize = True
    Me.Label27.Location = New System.Drawing.Point(60, 57)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(35, 12)
    Me.Label27.TabIndex = 2
    Me.Label27.Text = "喜好:"
    '
    'Label19
    '
    Me.Label19.AutoSize = True
    Me.Label19.Location = New System.Drawing.Point(60, 24)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(35, 12)
    Me.Label19.TabIndex = 1
    Me.Label19.Text = "习俗:"
    '
    'SuperTabItem2
    '
    Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
    Me.SuperTabItem2.GlobalItem = False
    Me.SuperTabItem2.Name = "SuperTabItem2"
    Me.SuperTabItem2.Text = "2.其他资料"
    '
    'SuperTabControlPanel3
    '
    Me.SuperTabControlPanel3.Controls.Add(Me.Panel3)
    Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
    Me.SuperTabControlPanel3.Location = New System.Drawing.Point(88, 0)
    Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
    Me.SuperTabControlPanel3.Size = New System.Drawing.Size(557, 525)
    Me.SuperTabControlPanel3.TabIndex = 0
    Me.SuperTabControlPanel3.TabItem = Me.SuperTabItem3
    '
    'Panel3
    '
    Me.Panel3.BackColor = System.Drawing.Color.Transparent
    Me.Panel3.Controls.Add(Me.Label31)
    Me.Panel3.Controls.Add(Me.ListView1)
    Me.Panel3.Location = New System.Drawing.Point(3, 3)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(551, 519)
    Me.Panel3.TabIndex = 5
    '
    'Label31
    '
    Me.Label31.AutoSize = True
    Me.Label31.Location = New System.Drawing.Point(3, 498)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(167, 12)
    Me.Label31.TabIndex = 14
    Me.Label31.Text = "注：此处仅显示最近100条记录"
    '
    'SuperTabItem3
    '
    Me.SuperTabItem3.AttachedControl = Me.SuperTabControlPanel3
    Me.SuperTabItem3.GlobalItem = False
    Me.SuperTabItem3.Name = "SuperTabItem3"
    Me.SuperTabItem3.Text = "3.消费记录"
    '
    'ListView3
    '
    Me.ListView3.AllowColumnReorder = True
    Me.ListView3.BackColor = System.Drawing.Color.White
    Me.ListView3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader16})
    Me.ListView3.Cursor = System.Windows.Forms.Cursors.Hand
    Me.ListView3.FullRowSelect = True
    Me.ListView3.GridLines = True
    Me.ListView3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.ListView3.HideSelection = False
    Me.ListView3.Location = New System.Drawing.Point(0, 0)
    Me.ListView3.MultiSelect = False
    Me.ListView3.Name = "ListView3"
    Me.ListView3.Size = New System.Drawing.Size(551, 516)
    Me.ListView3.SmallImageList = Me.ImageList1
    Me.ListView3.TabIndex = 15
    Me.ListView3.UseCompatibleStateImageBehavior = False
    Me.ListView3.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader9
    '
    Me.ColumnHeader9.Text = "登记时间"
    Me.ColumnHeader9.Width = 110
    '
    'ColumnHeader13
    '
    Me.ColumnHeader13.Text = "回访日期"
    Me.ColumnHeader13.Width = 75
    '
    'ColumnHeader14
    '
    Me.ColumnHeader14.Text = "回访内容"
    Me.ColumnHeader14.Width = 160
    '
    'ColumnHeader16
    '
    Me.ColumnHeader16.Text = "回访结果"
    Me.ColumnHeader16.Width = 180
    '
    'ListView2
    '
    Me.ListView2.AllowColumnReorder = True
    Me.ListView2.BackColor = System.Drawing.Color.White
    Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader10, Me.ColumnHeader22, Me.ColumnHeader23})
    Me.ListView2.Cursor = System.Windows.Forms.Cursors.Hand
    Me.ListView2.FullRowSelect = True
    Me.ListView2.GridLines = True
    Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.ListView2.HideSelection = False
    Me.ListView2.Location = New System.Drawing.Point(0, 0)
    Me.ListView2.MultiSelect = False
    Me.ListView2.Name = "ListView2"
    Me.ListView2.Size = New System.Drawing.Size(551, 516)
    Me.ListView2.SmallImageList = Me.ImageList1
    Me.ListView2.TabIndex = 14
    Me.ListView2.UseCompatibleStateImageBehavior = False
    Me.ListView2.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader15
    '
    Me.ColumnHeader15.Text = "登记时间"
    Me.ColumnHeader15.Width = 110
    '
    'ColumnHeader10
    '
    Me.ColumnHeader10.Text = "房号"
    Me.ColumnHeader10.Width = 45
    '
    'ColumnHeader22
    '
    Me.ColumnHeader22.Text = "反馈意见"
    Me.ColumnHeader22.Width = 180
    '
    'ColumnHeader23
    '
    Me.ColumnHeader23.Text = "处理结果"
    Me.ColumnHeader23.Width = 188
    '
    'ListView1
    '
    Me.ListView1.AllowColumnReorder = True
    Me.ListView1.BackColor = System.Drawing.Color.White
    Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader17, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader1, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader2, Me.ColumnHeader7, Me.ColumnHeader12, Me.ColumnHeader8})
    Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
    Me.ListView1.FullRowSelect = True
    Me.ListView1.GridLines = True
    Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.ListView1.HideSelection = False
    Me.ListView1.Location = New System.Drawing.Point(0, 0)
    Me.ListView1.MultiSelect = False
    Me.ListView1.Name = "ListView1"
    Me.ListView1.Size = New System.Drawing.Size(551, 492)
    Me.ListView1.SmallImageList = Me.ImageList1
    Me.ListView1.TabIndex = 13
    Me.ListView1.UseCompatibleStateImageBehavior = False
    Me.ListView1.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader11
    '
    Me.ColumnHeader11.Text = "单号"
    Me.ColumnHeader11.Width = 108
    '
    'ColumnHeader17
    '
    Me.ColumnHeader17.Text = "房号"
    Me.ColumnHeader17.Width = 45
    '
    'ColumnHeader3
    '
    Me.ColumnHeader3.Text = "房型"
    Me.ColumnHeader3.Width = 90
    '
    'ColumnHeader4
    '
    Me.ColumnHeader4.Text = "房价"
    Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.ColumnHeader4.Width = 42
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = "入住时间"
    Me.ColumnHeader1.Width = 110
    '
    'ColumnHeader5
    '
    Me.ColumnHeader5.Text = "退房时间"
    Me.ColumnHeader5.Width = 110
    '
    'ColumnHeader6
    '
    Me.ColumnHeader6.Text = "天数"
    Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.ColumnHeader6.Width = 40
    '
    'ColumnHeader2
    '
    Me.ColumnHeader2.Text = "方式"
    Me.ColumnHeader2.Width = 40
    '
    'ColumnHeader7
    '
    Me.ColumnHeader7.Text = "消费金额"
    Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.ColumnHeader7.Width = 65
    '
    'ColumnHeader12
    '
    Me.ColumnHeader12.Text = "名称"
    Me.ColumnHeader12.Width = 70
    '
    'ColumnHeader8
    '
    Me.ColumnHeader8.Text = "客源类型"
    Me.ColumnHeader8.Width = 80
    '
    'frmHisCustomEdit
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(776, 531)
    Me.Controls.Add(Me.SuperTabControl1)
    Me.Controls.Add(Me.ItemPanel4)
    Me.DoubleBuffered = True
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmHisCustomEdit"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "编辑客史档案"
    Me.ItemPanel4.ResumeLayout(False)
    Me.Panel4.ResumeLayout(False)
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox4.PerformLayout()
    CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SuperTabControl1.ResumeLayout(False)
    Me.SuperTabControlPanel5.ResumeLayout(False)
    Me.Panel6.ResumeLayout(False)
    Me.SuperTabControlPanel4.ResumeLayout(False)
    Me.Panel5.ResumeLayout(False)
    Me.SuperTabControlPanel1.ResumeLayout(False)
    Me.SuperTabControlPanel2.ResumeLayout(False)
    Me.Panel2.ResumeLayout(False)
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.SuperTabControlPanel3.ResumeLayout(False)
    Me.Panel3.ResumeLayout(False)
    Me.Panel3.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ItemPanel4 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ControlContainerItem3 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Button3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelT1 As System.Windows.Forms.Label
    Friend WithEvents LabelT2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxX9 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX8 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents DateTime1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ComboBox4 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboBox3 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboBox2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboBox1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents TextBoxX1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SuperTabControlPanel5 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents SuperTabItem5 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel4 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents SuperTabItem4 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxB12 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxB11 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxB10 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxB9 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxB8 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxB7 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxB6 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxB5 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxB4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxB3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxB2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxB1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel3 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents SuperTabItem3 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
End Class
