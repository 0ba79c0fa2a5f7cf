<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBookManage))
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxA2 = New System.Windows.Forms.GroupBox
        Me.CheckBox2 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.LabelBC1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.DateTimeA1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.DateTimeA2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.CheckBox1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.GroupBoxA1 = New System.Windows.Forms.GroupBox
        Me.ListView1 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader84 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader69 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader68 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader67 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader93 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader33 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader90 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader50 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader95 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader34 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader35 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel6 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxF2 = New System.Windows.Forms.GroupBox
        Me.LabelBC5 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.DateTimeF1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.DateTimeF2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBoxF1 = New System.Windows.Forms.GroupBox
        Me.ListView6 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader64 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader65 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader71 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader72 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader89 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader77 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader78 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader79 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader80 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader81 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader82 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader83 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader92 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader94 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader100 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SuperTabItem6 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxE2 = New System.Windows.Forms.GroupBox
        Me.LabelBC4 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.DateTimeE1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.DateTimeE2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBoxE1 = New System.Windows.Forms.GroupBox
        Me.ListView5 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader57 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader58 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader59 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader60 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader88 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader61 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader62 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader63 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader66 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader70 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader73 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader76 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader74 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader75 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader99 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SuperTabItem5 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxD2 = New System.Windows.Forms.GroupBox
        Me.LabelBC3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.DateTimeD1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.DateTimeD2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBoxD1 = New System.Windows.Forms.GroupBox
        Me.ListView4 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader87 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader29 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader30 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader31 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader32 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader47 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader48 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader51 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader53 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader54 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader55 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader98 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader52 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader56 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SuperTabItem4 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxC1 = New System.Windows.Forms.GroupBox
        Me.ListView3 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader86 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader38 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader39 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader42 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader43 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader44 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader97 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader45 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader46 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxB2 = New System.Windows.Forms.GroupBox
        Me.LabelBC2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.DateTimeB1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.DateTimeB2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBoxB1 = New System.Windows.Forms.GroupBox
        Me.ListView2 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader49 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader85 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader36 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader37 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader40 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader41 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader91 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader96 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX
        Me.ComboBox2 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboBox7 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label16 = New System.Windows.Forms.Label
        Me.ComboBox6 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label14 = New System.Windows.Forms.Label
        Me.ComboBox5 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label15 = New System.Windows.Forms.Label
        Me.ComboBox4 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.ButtonX6 = New DevComponents.DotNetBar.ButtonX
        Me.ComboBox3 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.TextBox1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TimerRF = New System.Windows.Forms.Timer(Me.components)
        Me.UcWaiterFor1 = New HotelRoomT6.ucWaiterFor
        Me.ColumnHeader101 = New System.Windows.Forms.ColumnHeader
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.GroupBoxA2.SuspendLayout()
        CType(Me.DateTimeA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeA2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxA1.SuspendLayout()
        Me.SuperTabControlPanel6.SuspendLayout()
        Me.GroupBoxF2.SuspendLayout()
        CType(Me.DateTimeF1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeF2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxF1.SuspendLayout()
        Me.SuperTabControlPanel5.SuspendLayout()
        Me.GroupBoxE2.SuspendLayout()
        CType(Me.DateTimeE1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeE2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxE1.SuspendLayout()
        Me.SuperTabControlPanel4.SuspendLayout()
        Me.GroupBoxD2.SuspendLayout()
        CType(Me.DateTimeD1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeD2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxD1.SuspendLayout()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.GroupBoxC1.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.GroupBoxB2.SuspendLayout()
        CType(Me.DateTimeB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeB2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxB1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel6)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel5)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel4)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel3)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTabControl1.FixedTabSize = New System.Drawing.Size(120, 30)
        Me.SuperTabControl1.Location = New System.Drawing.Point(0, 83)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(1326, 318)
        Me.SuperTabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SuperTabControl1.TabIndex = 3
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2, Me.SuperTabItem3, Me.SuperTabItem4, Me.SuperTabItem5, Me.SuperTabItem6})
        Me.SuperTabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        Me.SuperTabControl1.Text = "SuperTabControl1"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBoxA2)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBoxA1)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(122, 0)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(1204, 318)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        '
        'GroupBoxA2
        '
        Me.GroupBoxA2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxA2.Controls.Add(Me.CheckBox2)
        Me.GroupBoxA2.Controls.Add(Me.LabelBC1)
        Me.GroupBoxA2.Controls.Add(Me.Label6)
        Me.GroupBoxA2.Controls.Add(Me.DateTimeA1)
        Me.GroupBoxA2.Controls.Add(Me.DateTimeA2)
        Me.GroupBoxA2.Controls.Add(Me.CheckBox1)
        Me.GroupBoxA2.Location = New System.Drawing.Point(3, -5)
        Me.GroupBoxA2.Name = "GroupBoxA2"
        Me.GroupBoxA2.Size = New System.Drawing.Size(1107, 49)
        Me.GroupBoxA2.TabIndex = 3
        Me.GroupBoxA2.TabStop = False
        '
        'CheckBox2
        '
        '
        '
        '
        Me.CheckBox2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox2.Location = New System.Drawing.Point(394, 16)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(163, 21)
        Me.CheckBox2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.CheckBox2.TabIndex = 45
        Me.CheckBox2.Text = "只显示当前时间有效订单"
        '
        'LabelBC1
        '
        Me.LabelBC1.AutoSize = True
        Me.LabelBC1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelBC1.Location = New System.Drawing.Point(618, 20)
        Me.LabelBC1.Name = "LabelBC1"
        Me.LabelBC1.Size = New System.Drawing.Size(56, 14)
        Me.LabelBC1.TabIndex = 44
        Me.LabelBC1.Text = "单据数:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(229, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "至"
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
        Me.DateTimeA1.Format = DevComponents.Editors.eDateTimePickerFormat.Long
        Me.DateTimeA1.IsPopupCalendarOpen = False
        Me.DateTimeA1.Location = New System.Drawing.Point(113, 16)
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
        Me.DateTimeA1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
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
        Me.DateTimeA1.Size = New System.Drawing.Size(110, 21)
        Me.DateTimeA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeA1.TabIndex = 41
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
        Me.DateTimeA2.Format = DevComponents.Editors.eDateTimePickerFormat.Long
        Me.DateTimeA2.IsPopupCalendarOpen = False
        Me.DateTimeA2.Location = New System.Drawing.Point(250, 16)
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
        Me.DateTimeA2.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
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
        Me.DateTimeA2.Size = New System.Drawing.Size(109, 21)
        Me.DateTimeA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeA2.TabIndex = 40
        Me.DateTimeA2.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'CheckBox1
        '
        '
        '
        '
        Me.CheckBox1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.Location = New System.Drawing.Point(8, 16)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(109, 21)
        Me.CheckBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.CheckBox1.TabIndex = 43
        Me.CheckBox1.Text = "预订登记日期:"
        '
        'GroupBoxA1
        '
        Me.GroupBoxA1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxA1.Controls.Add(Me.ListView1)
        Me.GroupBoxA1.Location = New System.Drawing.Point(3, 37)
        Me.GroupBoxA1.Name = "GroupBoxA1"
        Me.GroupBoxA1.Size = New System.Drawing.Size(1123, 241)
        Me.GroupBoxA1.TabIndex = 0
        Me.GroupBoxA1.TabStop = False
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader84, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader69, Me.ColumnHeader68, Me.ColumnHeader7, Me.ColumnHeader67, Me.ColumnHeader93, Me.ColumnHeader8, Me.ColumnHeader33, Me.ColumnHeader90, Me.ColumnHeader50, Me.ColumnHeader9, Me.ColumnHeader95, Me.ColumnHeader34, Me.ColumnHeader35})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(1, 7)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1285, 121)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 10
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "单号"
        Me.ColumnHeader1.Width = 102
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "登记时间"
        Me.ColumnHeader2.Width = 97
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "宾客名称"
        Me.ColumnHeader3.Width = 85
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "客源类型"
        Me.ColumnHeader4.Width = 75
        '
        'ColumnHeader84
        '
        Me.ColumnHeader84.Text = "预订方式"
        Me.ColumnHeader84.Width = 65
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "抵店日期"
        Me.ColumnHeader5.Width = 97
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "离店日期"
        Me.ColumnHeader6.Width = 97
        '
        'ColumnHeader69
        '
        Me.ColumnHeader69.Text = "天数"
        Me.ColumnHeader69.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader69.Width = 42
        '
        'ColumnHeader68
        '
        Me.ColumnHeader68.Text = "保留"
        Me.ColumnHeader68.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader68.Width = 45
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "房数"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 42
        '
        'ColumnHeader67
        '
        Me.ColumnHeader67.Text = "状态"
        Me.ColumnHeader67.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader67.Width = 52
        '
        'ColumnHeader93
        '
        Me.ColumnHeader93.Text = "排房数"
        Me.ColumnHeader93.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader93.Width = 50
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "联系人"
        Me.ColumnHeader8.Width = 65
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "联系电话"
        Me.ColumnHeader33.Width = 90
        '
        'ColumnHeader90
        '
        Me.ColumnHeader90.Text = "预订金"
        Me.ColumnHeader90.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "会员号"
        Me.ColumnHeader50.Width = 56
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "协议号"
        Me.ColumnHeader9.Width = 56
        '
        'ColumnHeader95
        '
        Me.ColumnHeader95.Text = "营销员"
        Me.ColumnHeader95.Width = 70
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "单位名称"
        Me.ColumnHeader34.Width = 160
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "备注说明"
        Me.ColumnHeader35.Width = 300
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "1.当前预订信息表"
        '
        'SuperTabControlPanel6
        '
        Me.SuperTabControlPanel6.Controls.Add(Me.GroupBoxF2)
        Me.SuperTabControlPanel6.Controls.Add(Me.GroupBoxF1)
        Me.SuperTabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel6.Location = New System.Drawing.Point(122, 0)
        Me.SuperTabControlPanel6.Name = "SuperTabControlPanel6"
        Me.SuperTabControlPanel6.Size = New System.Drawing.Size(1204, 318)
        Me.SuperTabControlPanel6.TabIndex = 0
        Me.SuperTabControlPanel6.TabItem = Me.SuperTabItem6
        '
        'GroupBoxF2
        '
        Me.GroupBoxF2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxF2.Controls.Add(Me.LabelBC5)
        Me.GroupBoxF2.Controls.Add(Me.Label11)
        Me.GroupBoxF2.Controls.Add(Me.DateTimeF1)
        Me.GroupBoxF2.Controls.Add(Me.DateTimeF2)
        Me.GroupBoxF2.Controls.Add(Me.Label12)
        Me.GroupBoxF2.Location = New System.Drawing.Point(3, -5)
        Me.GroupBoxF2.Name = "GroupBoxF2"
        Me.GroupBoxF2.Size = New System.Drawing.Size(1107, 49)
        Me.GroupBoxF2.TabIndex = 5
        Me.GroupBoxF2.TabStop = False
        '
        'LabelBC5
        '
        Me.LabelBC5.AutoSize = True
        Me.LabelBC5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelBC5.Location = New System.Drawing.Point(426, 20)
        Me.LabelBC5.Name = "LabelBC5"
        Me.LabelBC5.Size = New System.Drawing.Size(56, 14)
        Me.LabelBC5.TabIndex = 45
        Me.LabelBC5.Text = "单据数:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(209, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "至"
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
        Me.DateTimeF1.Format = DevComponents.Editors.eDateTimePickerFormat.Long
        Me.DateTimeF1.IsPopupCalendarOpen = False
        Me.DateTimeF1.Location = New System.Drawing.Point(93, 16)
        '
        '
        '
        Me.DateTimeF1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeF1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.DateTimeF1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF1.MonthCalendar.DisplayMonth = New Date(2013, 11, 1, 0, 0, 0, 0)
        Me.DateTimeF1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTimeF1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeF1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeF1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeF1.Name = "DateTimeF1"
        Me.DateTimeF1.Size = New System.Drawing.Size(110, 21)
        Me.DateTimeF1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeF1.TabIndex = 41
        Me.DateTimeF1.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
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
        Me.DateTimeF2.Format = DevComponents.Editors.eDateTimePickerFormat.Long
        Me.DateTimeF2.IsPopupCalendarOpen = False
        Me.DateTimeF2.Location = New System.Drawing.Point(230, 16)
        '
        '
        '
        Me.DateTimeF2.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeF2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.DateTimeF2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF2.MonthCalendar.DisplayMonth = New Date(2013, 11, 1, 0, 0, 0, 0)
        Me.DateTimeF2.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTimeF2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeF2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeF2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeF2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeF2.Name = "DateTimeF2"
        Me.DateTimeF2.Size = New System.Drawing.Size(109, 21)
        Me.DateTimeF2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeF2.TabIndex = 40
        Me.DateTimeF2.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(8, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 12)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "预订占用日期:"
        '
        'GroupBoxF1
        '
        Me.GroupBoxF1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxF1.Controls.Add(Me.ListView6)
        Me.GroupBoxF1.Location = New System.Drawing.Point(3, 37)
        Me.GroupBoxF1.Name = "GroupBoxF1"
        Me.GroupBoxF1.Size = New System.Drawing.Size(1198, 164)
        Me.GroupBoxF1.TabIndex = 4
        Me.GroupBoxF1.TabStop = False
        '
        'ListView6
        '
        Me.ListView6.AllowColumnReorder = True
        Me.ListView6.BackColor = System.Drawing.Color.White
        Me.ListView6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView6.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader64, Me.ColumnHeader65, Me.ColumnHeader71, Me.ColumnHeader72, Me.ColumnHeader89, Me.ColumnHeader77, Me.ColumnHeader78, Me.ColumnHeader79, Me.ColumnHeader80, Me.ColumnHeader81, Me.ColumnHeader82, Me.ColumnHeader83, Me.ColumnHeader101, Me.ColumnHeader92, Me.ColumnHeader94, Me.ColumnHeader100})
        Me.ListView6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView6.FullRowSelect = True
        Me.ListView6.GridLines = True
        Me.ListView6.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView6.HideSelection = False
        Me.ListView6.Location = New System.Drawing.Point(1, 7)
        Me.ListView6.MultiSelect = False
        Me.ListView6.Name = "ListView6"
        Me.ListView6.Size = New System.Drawing.Size(1191, 151)
        Me.ListView6.SmallImageList = Me.ImageList1
        Me.ListView6.TabIndex = 11
        Me.ListView6.UseCompatibleStateImageBehavior = False
        Me.ListView6.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader64
        '
        Me.ColumnHeader64.Text = "单号"
        Me.ColumnHeader64.Width = 102
        '
        'ColumnHeader65
        '
        Me.ColumnHeader65.Text = "登记时间"
        Me.ColumnHeader65.Width = 97
        '
        'ColumnHeader71
        '
        Me.ColumnHeader71.Text = "宾客名称"
        Me.ColumnHeader71.Width = 90
        '
        'ColumnHeader72
        '
        Me.ColumnHeader72.Text = "客源类型"
        Me.ColumnHeader72.Width = 75
        '
        'ColumnHeader89
        '
        Me.ColumnHeader89.Text = "预订方式"
        Me.ColumnHeader89.Width = 65
        '
        'ColumnHeader77
        '
        Me.ColumnHeader77.Text = "抵店日期"
        Me.ColumnHeader77.Width = 97
        '
        'ColumnHeader78
        '
        Me.ColumnHeader78.Text = "离店日期"
        Me.ColumnHeader78.Width = 97
        '
        'ColumnHeader79
        '
        Me.ColumnHeader79.Text = "天数"
        Me.ColumnHeader79.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader79.Width = 42
        '
        'ColumnHeader80
        '
        Me.ColumnHeader80.Text = "保留"
        Me.ColumnHeader80.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader80.Width = 45
        '
        'ColumnHeader81
        '
        Me.ColumnHeader81.Text = "房型"
        Me.ColumnHeader81.Width = 90
        '
        'ColumnHeader82
        '
        Me.ColumnHeader82.Text = "排订房数"
        Me.ColumnHeader82.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader82.Width = 62
        '
        'ColumnHeader83
        '
        Me.ColumnHeader83.Text = "房价"
        Me.ColumnHeader83.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader83.Width = 50
        '
        'ColumnHeader92
        '
        Me.ColumnHeader92.Text = "联系电话"
        Me.ColumnHeader92.Width = 90
        '
        'ColumnHeader94
        '
        Me.ColumnHeader94.Text = "主单备注"
        Me.ColumnHeader94.Width = 300
        '
        'ColumnHeader100
        '
        Me.ColumnHeader100.Text = "营销员"
        Me.ColumnHeader100.Width = 70
        '
        'SuperTabItem6
        '
        Me.SuperTabItem6.AttachedControl = Me.SuperTabControlPanel6
        Me.SuperTabItem6.GlobalItem = False
        Me.SuperTabItem6.Name = "SuperTabItem6"
        Me.SuperTabItem6.Text = "6.预订房型占用表"
        '
        'SuperTabControlPanel5
        '
        Me.SuperTabControlPanel5.Controls.Add(Me.GroupBoxE2)
        Me.SuperTabControlPanel5.Controls.Add(Me.GroupBoxE1)
        Me.SuperTabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel5.Location = New System.Drawing.Point(122, 0)
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        Me.SuperTabControlPanel5.Size = New System.Drawing.Size(1204, 318)
        Me.SuperTabControlPanel5.TabIndex = 0
        Me.SuperTabControlPanel5.TabItem = Me.SuperTabItem5
        '
        'GroupBoxE2
        '
        Me.GroupBoxE2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxE2.Controls.Add(Me.LabelBC4)
        Me.GroupBoxE2.Controls.Add(Me.Label9)
        Me.GroupBoxE2.Controls.Add(Me.DateTimeE1)
        Me.GroupBoxE2.Controls.Add(Me.DateTimeE2)
        Me.GroupBoxE2.Controls.Add(Me.Label10)
        Me.GroupBoxE2.Location = New System.Drawing.Point(3, -5)
        Me.GroupBoxE2.Name = "GroupBoxE2"
        Me.GroupBoxE2.Size = New System.Drawing.Size(1107, 49)
        Me.GroupBoxE2.TabIndex = 5
        Me.GroupBoxE2.TabStop = False
        '
        'LabelBC4
        '
        Me.LabelBC4.AutoSize = True
        Me.LabelBC4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelBC4.Location = New System.Drawing.Point(426, 20)
        Me.LabelBC4.Name = "LabelBC4"
        Me.LabelBC4.Size = New System.Drawing.Size(56, 14)
        Me.LabelBC4.TabIndex = 45
        Me.LabelBC4.Text = "单据数:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(209, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "至"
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
        Me.DateTimeE1.Format = DevComponents.Editors.eDateTimePickerFormat.Long
        Me.DateTimeE1.IsPopupCalendarOpen = False
        Me.DateTimeE1.Location = New System.Drawing.Point(93, 16)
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
        Me.DateTimeE1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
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
        Me.DateTimeE1.Size = New System.Drawing.Size(110, 21)
        Me.DateTimeE1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeE1.TabIndex = 41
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
        Me.DateTimeE2.Format = DevComponents.Editors.eDateTimePickerFormat.Long
        Me.DateTimeE2.IsPopupCalendarOpen = False
        Me.DateTimeE2.Location = New System.Drawing.Point(230, 16)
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
        Me.DateTimeE2.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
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
        Me.DateTimeE2.Size = New System.Drawing.Size(109, 21)
        Me.DateTimeE2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeE2.TabIndex = 40
        Me.DateTimeE2.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(8, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 12)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "预订接待日期:"
        '
        'GroupBoxE1
        '
        Me.GroupBoxE1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxE1.Controls.Add(Me.ListView5)
        Me.GroupBoxE1.Location = New System.Drawing.Point(3, 37)
        Me.GroupBoxE1.Name = "GroupBoxE1"
        Me.GroupBoxE1.Size = New System.Drawing.Size(1198, 164)
        Me.GroupBoxE1.TabIndex = 4
        Me.GroupBoxE1.TabStop = False
        '
        'ListView5
        '
        Me.ListView5.AllowColumnReorder = True
        Me.ListView5.BackColor = System.Drawing.Color.White
        Me.ListView5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader57, Me.ColumnHeader58, Me.ColumnHeader59, Me.ColumnHeader60, Me.ColumnHeader88, Me.ColumnHeader61, Me.ColumnHeader62, Me.ColumnHeader63, Me.ColumnHeader66, Me.ColumnHeader70, Me.ColumnHeader73, Me.ColumnHeader76, Me.ColumnHeader74, Me.ColumnHeader75, Me.ColumnHeader99})
        Me.ListView5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView5.FullRowSelect = True
        Me.ListView5.GridLines = True
        Me.ListView5.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView5.HideSelection = False
        Me.ListView5.Location = New System.Drawing.Point(1, 7)
        Me.ListView5.MultiSelect = False
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(1191, 151)
        Me.ListView5.SmallImageList = Me.ImageList1
        Me.ListView5.TabIndex = 11
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader57
        '
        Me.ColumnHeader57.Text = "单号"
        Me.ColumnHeader57.Width = 102
        '
        'ColumnHeader58
        '
        Me.ColumnHeader58.Text = "登记时间"
        Me.ColumnHeader58.Width = 97
        '
        'ColumnHeader59
        '
        Me.ColumnHeader59.Text = "宾客名称"
        Me.ColumnHeader59.Width = 85
        '
        'ColumnHeader60
        '
        Me.ColumnHeader60.Text = "客源类型"
        Me.ColumnHeader60.Width = 75
        '
        'ColumnHeader88
        '
        Me.ColumnHeader88.Text = "预订方式"
        Me.ColumnHeader88.Width = 65
        '
        'ColumnHeader61
        '
        Me.ColumnHeader61.Text = "入住日期"
        Me.ColumnHeader61.Width = 97
        '
        'ColumnHeader62
        '
        Me.ColumnHeader62.Text = "离店日期"
        Me.ColumnHeader62.Width = 97
        '
        'ColumnHeader63
        '
        Me.ColumnHeader63.Text = "天数"
        Me.ColumnHeader63.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader63.Width = 42
        '
        'ColumnHeader66
        '
        Me.ColumnHeader66.Text = "联系人"
        Me.ColumnHeader66.Width = 65
        '
        'ColumnHeader70
        '
        Me.ColumnHeader70.Text = "联系电话"
        Me.ColumnHeader70.Width = 90
        '
        'ColumnHeader73
        '
        Me.ColumnHeader73.Text = "房号"
        Me.ColumnHeader73.Width = 50
        '
        'ColumnHeader76
        '
        Me.ColumnHeader76.Text = "状态"
        Me.ColumnHeader76.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader76.Width = 42
        '
        'ColumnHeader74
        '
        Me.ColumnHeader74.Text = "接待时间"
        Me.ColumnHeader74.Width = 110
        '
        'ColumnHeader75
        '
        Me.ColumnHeader75.Text = "接待人"
        Me.ColumnHeader75.Width = 70
        '
        'ColumnHeader99
        '
        Me.ColumnHeader99.Text = "营销员"
        Me.ColumnHeader99.Width = 70
        '
        'SuperTabItem5
        '
        Me.SuperTabItem5.AttachedControl = Me.SuperTabControlPanel5
        Me.SuperTabItem5.GlobalItem = False
        Me.SuperTabItem5.Name = "SuperTabItem5"
        Me.SuperTabItem5.Text = "5.预订接待记录表"
        '
        'SuperTabControlPanel4
        '
        Me.SuperTabControlPanel4.Controls.Add(Me.GroupBoxD2)
        Me.SuperTabControlPanel4.Controls.Add(Me.GroupBoxD1)
        Me.SuperTabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel4.Location = New System.Drawing.Point(122, 0)
        Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
        Me.SuperTabControlPanel4.Size = New System.Drawing.Size(1204, 318)
        Me.SuperTabControlPanel4.TabIndex = 0
        Me.SuperTabControlPanel4.TabItem = Me.SuperTabItem4
        '
        'GroupBoxD2
        '
        Me.GroupBoxD2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxD2.Controls.Add(Me.LabelBC3)
        Me.GroupBoxD2.Controls.Add(Me.Label7)
        Me.GroupBoxD2.Controls.Add(Me.DateTimeD1)
        Me.GroupBoxD2.Controls.Add(Me.DateTimeD2)
        Me.GroupBoxD2.Controls.Add(Me.Label8)
        Me.GroupBoxD2.Location = New System.Drawing.Point(3, -5)
        Me.GroupBoxD2.Name = "GroupBoxD2"
        Me.GroupBoxD2.Size = New System.Drawing.Size(1107, 49)
        Me.GroupBoxD2.TabIndex = 3
        Me.GroupBoxD2.TabStop = False
        '
        'LabelBC3
        '
        Me.LabelBC3.AutoSize = True
        Me.LabelBC3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelBC3.Location = New System.Drawing.Point(426, 20)
        Me.LabelBC3.Name = "LabelBC3"
        Me.LabelBC3.Size = New System.Drawing.Size(56, 14)
        Me.LabelBC3.TabIndex = 45
        Me.LabelBC3.Text = "单据数:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(209, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "至"
        '
        'DateTimeD1
        '
        '
        '
        '
        Me.DateTimeD1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeD1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeD1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeD1.ButtonDropDown.Visible = True
        Me.DateTimeD1.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeD1.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTimeD1.Format = DevComponents.Editors.eDateTimePickerFormat.Long
        Me.DateTimeD1.IsPopupCalendarOpen = False
        Me.DateTimeD1.Location = New System.Drawing.Point(93, 16)
        '
        '
        '
        Me.DateTimeD1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeD1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeD1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.DateTimeD1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeD1.MonthCalendar.DisplayMonth = New Date(2013, 11, 1, 0, 0, 0, 0)
        Me.DateTimeD1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTimeD1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeD1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeD1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeD1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeD1.Name = "DateTimeD1"
        Me.DateTimeD1.Size = New System.Drawing.Size(110, 21)
        Me.DateTimeD1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeD1.TabIndex = 41
        Me.DateTimeD1.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'DateTimeD2
        '
        '
        '
        '
        Me.DateTimeD2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeD2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeD2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeD2.ButtonDropDown.Visible = True
        Me.DateTimeD2.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeD2.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTimeD2.Format = DevComponents.Editors.eDateTimePickerFormat.Long
        Me.DateTimeD2.IsPopupCalendarOpen = False
        Me.DateTimeD2.Location = New System.Drawing.Point(230, 16)
        '
        '
        '
        Me.DateTimeD2.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeD2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeD2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        '
        '
        '
        Me.DateTimeD2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeD2.MonthCalendar.DisplayMonth = New Date(2013, 11, 1, 0, 0, 0, 0)
        Me.DateTimeD2.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTimeD2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeD2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimeD2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeD2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeD2.Name = "DateTimeD2"
        Me.DateTimeD2.Size = New System.Drawing.Size(109, 21)
        Me.DateTimeD2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeD2.TabIndex = 40
        Me.DateTimeD2.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(8, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 12)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "预订取消日期:"
        '
        'GroupBoxD1
        '
        Me.GroupBoxD1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxD1.Controls.Add(Me.ListView4)
        Me.GroupBoxD1.Location = New System.Drawing.Point(3, 37)
        Me.GroupBoxD1.Name = "GroupBoxD1"
        Me.GroupBoxD1.Size = New System.Drawing.Size(1198, 164)
        Me.GroupBoxD1.TabIndex = 1
        Me.GroupBoxD1.TabStop = False
        '
        'ListView4
        '
        Me.ListView4.AllowColumnReorder = True
        Me.ListView4.BackColor = System.Drawing.Color.White
        Me.ListView4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader87, Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader47, Me.ColumnHeader48, Me.ColumnHeader51, Me.ColumnHeader53, Me.ColumnHeader54, Me.ColumnHeader55, Me.ColumnHeader98, Me.ColumnHeader52, Me.ColumnHeader56})
        Me.ListView4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView4.FullRowSelect = True
        Me.ListView4.GridLines = True
        Me.ListView4.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView4.HideSelection = False
        Me.ListView4.Location = New System.Drawing.Point(1, 7)
        Me.ListView4.MultiSelect = False
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(1191, 151)
        Me.ListView4.SmallImageList = Me.ImageList1
        Me.ListView4.TabIndex = 11
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "单号"
        Me.ColumnHeader25.Width = 102
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "登记时间"
        Me.ColumnHeader26.Width = 97
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "宾客名称"
        Me.ColumnHeader27.Width = 85
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "客源类型"
        Me.ColumnHeader28.Width = 75
        '
        'ColumnHeader87
        '
        Me.ColumnHeader87.Text = "预订方式"
        Me.ColumnHeader87.Width = 65
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "抵店日期"
        Me.ColumnHeader29.Width = 97
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "离店日期"
        Me.ColumnHeader30.Width = 97
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "天数"
        Me.ColumnHeader31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader31.Width = 42
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "保留"
        Me.ColumnHeader32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader32.Width = 45
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "房数"
        Me.ColumnHeader47.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader47.Width = 42
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "联系人"
        Me.ColumnHeader48.Width = 65
        '
        'ColumnHeader51
        '
        Me.ColumnHeader51.Text = "联系电话"
        Me.ColumnHeader51.Width = 90
        '
        'ColumnHeader53
        '
        Me.ColumnHeader53.Text = "会员号"
        Me.ColumnHeader53.Width = 56
        '
        'ColumnHeader54
        '
        Me.ColumnHeader54.Text = "协议号"
        Me.ColumnHeader54.Width = 56
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "房号"
        Me.ColumnHeader55.Width = 50
        '
        'ColumnHeader98
        '
        Me.ColumnHeader98.Text = "营销员"
        Me.ColumnHeader98.Width = 70
        '
        'ColumnHeader52
        '
        Me.ColumnHeader52.Text = "取消时间"
        Me.ColumnHeader52.Width = 110
        '
        'ColumnHeader56
        '
        Me.ColumnHeader56.Text = "取消人"
        Me.ColumnHeader56.Width = 70
        '
        'SuperTabItem4
        '
        Me.SuperTabItem4.AttachedControl = Me.SuperTabControlPanel4
        Me.SuperTabItem4.GlobalItem = False
        Me.SuperTabItem4.Name = "SuperTabItem4"
        Me.SuperTabItem4.Text = "4.预订取消记录表"
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Controls.Add(Me.GroupBoxC1)
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(122, 0)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(1204, 318)
        Me.SuperTabControlPanel3.TabIndex = 0
        Me.SuperTabControlPanel3.TabItem = Me.SuperTabItem3
        '
        'GroupBoxC1
        '
        Me.GroupBoxC1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxC1.Controls.Add(Me.ListView3)
        Me.GroupBoxC1.Location = New System.Drawing.Point(3, -5)
        Me.GroupBoxC1.Name = "GroupBoxC1"
        Me.GroupBoxC1.Size = New System.Drawing.Size(1123, 241)
        Me.GroupBoxC1.TabIndex = 1
        Me.GroupBoxC1.TabStop = False
        '
        'ListView3
        '
        Me.ListView3.AllowColumnReorder = True
        Me.ListView3.BackColor = System.Drawing.Color.White
        Me.ListView3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader86, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader38, Me.ColumnHeader39, Me.ColumnHeader42, Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader97, Me.ColumnHeader45, Me.ColumnHeader46})
        Me.ListView3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView3.HideSelection = False
        Me.ListView3.Location = New System.Drawing.Point(1, 10)
        Me.ListView3.MultiSelect = False
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(1285, 121)
        Me.ListView3.SmallImageList = Me.ImageList1
        Me.ListView3.TabIndex = 10
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "单号"
        Me.ColumnHeader15.Width = 102
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "登记时间"
        Me.ColumnHeader17.Width = 97
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "宾客名称"
        Me.ColumnHeader18.Width = 85
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "客源类型"
        Me.ColumnHeader19.Width = 75
        '
        'ColumnHeader86
        '
        Me.ColumnHeader86.Text = "预订方式"
        Me.ColumnHeader86.Width = 65
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "抵店日期"
        Me.ColumnHeader20.Width = 97
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "离店日期"
        Me.ColumnHeader21.Width = 97
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "天数"
        Me.ColumnHeader22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader22.Width = 42
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "保留"
        Me.ColumnHeader23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader23.Width = 45
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "房数"
        Me.ColumnHeader24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader24.Width = 42
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "联系人"
        Me.ColumnHeader38.Width = 65
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "联系电话"
        Me.ColumnHeader39.Width = 90
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "状态"
        Me.ColumnHeader42.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader42.Width = 52
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "会员号"
        Me.ColumnHeader43.Width = 56
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "协议号"
        Me.ColumnHeader44.Width = 56
        '
        'ColumnHeader97
        '
        Me.ColumnHeader97.Text = "营销员"
        Me.ColumnHeader97.Width = 70
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "单位名称"
        Me.ColumnHeader45.Width = 160
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "备注说明"
        Me.ColumnHeader46.Width = 300
        '
        'SuperTabItem3
        '
        Me.SuperTabItem3.AttachedControl = Me.SuperTabControlPanel3
        Me.SuperTabItem3.GlobalItem = False
        Me.SuperTabItem3.Name = "SuperTabItem3"
        Me.SuperTabItem3.Text = "3.预期未到宾客表"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.GroupBoxB2)
        Me.SuperTabControlPanel2.Controls.Add(Me.GroupBoxB1)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(122, 0)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(1204, 318)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
        '
        'GroupBoxB2
        '
        Me.GroupBoxB2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxB2.Controls.Add(Me.LabelBC2)
        Me.GroupBoxB2.Controls.Add(Me.Label3)
        Me.GroupBoxB2.Controls.Add(Me.DateTimeB1)
        Me.GroupBoxB2.Controls.Add(Me.DateTimeB2)
        Me.GroupBoxB2.Controls.Add(Me.Label5)
        Me.GroupBoxB2.Location = New System.Drawing.Point(3, -5)
        Me.GroupBoxB2.Name = "GroupBoxB2"
        Me.GroupBoxB2.Size = New System.Drawing.Size(1107, 49)
        Me.GroupBoxB2.TabIndex = 2
        Me.GroupBoxB2.TabStop = False
        '
        'LabelBC2
        '
        Me.LabelBC2.AutoSize = True
        Me.LabelBC2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelBC2.Location = New System.Drawing.Point(426, 20)
        Me.LabelBC2.Name = "LabelBC2"
        Me.LabelBC2.Size = New System.Drawing.Size(56, 14)
        Me.LabelBC2.TabIndex = 45
        Me.LabelBC2.Text = "单据数:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(209, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "至"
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
        Me.DateTimeB1.Format = DevComponents.Editors.eDateTimePickerFormat.Long
        Me.DateTimeB1.IsPopupCalendarOpen = False
        Me.DateTimeB1.Location = New System.Drawing.Point(93, 16)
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
        Me.DateTimeB1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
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
        Me.DateTimeB1.Size = New System.Drawing.Size(110, 21)
        Me.DateTimeB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeB1.TabIndex = 41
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
        Me.DateTimeB2.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeB2.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.DateTimeB2.Format = DevComponents.Editors.eDateTimePickerFormat.Long
        Me.DateTimeB2.IsPopupCalendarOpen = False
        Me.DateTimeB2.Location = New System.Drawing.Point(230, 16)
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
        Me.DateTimeB2.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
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
        Me.DateTimeB2.Size = New System.Drawing.Size(109, 21)
        Me.DateTimeB2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.DateTimeB2.TabIndex = 40
        Me.DateTimeB2.Value = New Date(2013, 9, 2, 12, 56, 0, 0)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(8, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 12)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "预期到店日期:"
        '
        'GroupBoxB1
        '
        Me.GroupBoxB1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxB1.Controls.Add(Me.ListView2)
        Me.GroupBoxB1.Location = New System.Drawing.Point(3, 37)
        Me.GroupBoxB1.Name = "GroupBoxB1"
        Me.GroupBoxB1.Size = New System.Drawing.Size(1107, 284)
        Me.GroupBoxB1.TabIndex = 1
        Me.GroupBoxB1.TabStop = False
        '
        'ListView2
        '
        Me.ListView2.AllowColumnReorder = True
        Me.ListView2.BackColor = System.Drawing.Color.White
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader49, Me.ColumnHeader10, Me.ColumnHeader16, Me.ColumnHeader85, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader91, Me.ColumnHeader96})
        Me.ListView2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(1, 7)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(1089, 183)
        Me.ListView2.SmallImageList = Me.ImageList1
        Me.ListView2.TabIndex = 10
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "单号"
        Me.ColumnHeader49.Width = 102
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "宾客名称"
        Me.ColumnHeader10.Width = 90
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "客源类型"
        Me.ColumnHeader16.Width = 80
        '
        'ColumnHeader85
        '
        Me.ColumnHeader85.Text = "预订方式"
        Me.ColumnHeader85.Width = 65
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "人数"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader11.Width = 45
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "订房数"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader12.Width = 52
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "排房数"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 52
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "已入住"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader14.Width = 52
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "抵店时间"
        Me.ColumnHeader36.Width = 110
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "预离时间"
        Me.ColumnHeader37.Width = 110
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "保留"
        Me.ColumnHeader40.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader40.Width = 45
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "预订日期"
        Me.ColumnHeader41.Width = 110
        '
        'ColumnHeader91
        '
        Me.ColumnHeader91.Text = "联系电话"
        Me.ColumnHeader91.Width = 90
        '
        'ColumnHeader96
        '
        Me.ColumnHeader96.Text = "营销员"
        Me.ColumnHeader96.Width = 70
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "2.预期到店宾客表"
        '
        'ButtonX5
        '
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX5.Location = New System.Drawing.Point(569, 52)
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX5.TabIndex = 35
        Me.ButtonX5.Text = "账务处理"
        '
        'ComboBox2
        '
        Me.ComboBox2.DisplayMember = "Text"
        Me.ComboBox2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox2.DropDownHeight = 300
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.IntegralHeight = False
        Me.ComboBox2.ItemHeight = 20
        Me.ComboBox2.Location = New System.Drawing.Point(725, 19)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(98, 26)
        Me.ComboBox2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ComboBox2.TabIndex = 33
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX4.Location = New System.Drawing.Point(488, 52)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX4.TabIndex = 34
        Me.ButtonX4.Text = "预订修改"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImage = My.Resources.Resources.subtitle
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.ComboBox7)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.ComboBox6)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.ComboBox5)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.ComboBox4)
        Me.GroupBox1.Controls.Add(Me.ButtonX6)
        Me.GroupBox1.Controls.Add(Me.ComboBox3)
        Me.GroupBox1.Controls.Add(Me.ButtonX5)
        Me.GroupBox1.Controls.Add(Me.ButtonX4)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.ButtonX3)
        Me.GroupBox1.Controls.Add(Me.ButtonX2)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.ButtonX1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Location = New System.Drawing.Point(-1, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1213, 91)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'ComboBox7
        '
        Me.ComboBox7.DisplayMember = "Text"
        Me.ComboBox7.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.ItemHeight = 15
        Me.ComboBox7.Location = New System.Drawing.Point(209, 54)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(103, 21)
        Me.ComboBox7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ComboBox7.TabIndex = 73
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(161, 58)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 12)
        Me.Label16.TabIndex = 72
        Me.Label16.Text = "营销员:"
        '
        'ComboBox6
        '
        Me.ComboBox6.DisplayMember = "Text"
        Me.ComboBox6.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox6.DropDownHeight = 300
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.IntegralHeight = False
        Me.ComboBox6.ItemHeight = 15
        Me.ComboBox6.Location = New System.Drawing.Point(64, 54)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(92, 21)
        Me.ComboBox6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ComboBox6.TabIndex = 70
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(4, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 12)
        Me.Label14.TabIndex = 71
        Me.Label14.Text = "默认排序:"
        '
        'ComboBox5
        '
        Me.ComboBox5.DisplayMember = "Text"
        Me.ComboBox5.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox5.DropDownHeight = 300
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.IntegralHeight = False
        Me.ComboBox5.ItemHeight = 15
        Me.ComboBox5.Location = New System.Drawing.Point(209, 19)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(103, 21)
        Me.ComboBox5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ComboBox5.TabIndex = 68
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(173, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 12)
        Me.Label15.TabIndex = 69
        Me.Label15.Text = "渠道:"
        '
        'ComboBox4
        '
        Me.ComboBox4.DisplayMember = "Text"
        Me.ComboBox4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox4.DropDownHeight = 300
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.IntegralHeight = False
        Me.ComboBox4.ItemHeight = 15
        Me.ComboBox4.Location = New System.Drawing.Point(381, 19)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(86, 21)
        Me.ComboBox4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ComboBox4.TabIndex = 39
        '
        'ButtonX6
        '
        Me.ButtonX6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX6.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX6.Location = New System.Drawing.Point(406, 52)
        Me.ButtonX6.Name = "ButtonX6"
        Me.ButtonX6.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX6.TabIndex = 38
        Me.ButtonX6.Text = "预订登记"
        '
        'ComboBox3
        '
        Me.ComboBox3.DisplayMember = "Text"
        Me.ComboBox3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox3.DropDownHeight = 300
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.IntegralHeight = False
        Me.ComboBox3.ItemHeight = 15
        Me.ComboBox3.Location = New System.Drawing.Point(537, 19)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(131, 21)
        Me.ComboBox3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ComboBox3.TabIndex = 36
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(731, 52)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX3.TabIndex = 32
        Me.ButtonX3.Text = "关闭 ESC"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(650, 52)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX2.TabIndex = 31
        Me.ButtonX2.Text = "打印(&P)"
        '
        'TextBox1
        '
        '
        '
        '
        Me.TextBox1.Border.Class = "TextBoxBorder"
        Me.TextBox1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox1.FocusHighlightEnabled = True
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(822, 19)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(286, 26)
        Me.TextBox1.TabIndex = 28
        Me.TextBox1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBox1.WatermarkText = "输入要查找的信息"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(325, 52)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX1.TabIndex = 30
        Me.ButtonX1.Text = "查询(&F)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(680, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "查询:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DisplayMember = "Text"
        Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox1.DropDownHeight = 300
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.ItemHeight = 15
        Me.ComboBox1.Location = New System.Drawing.Point(64, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(92, 21)
        Me.ComboBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ComboBox1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(478, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "客房类型:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(4, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "客源类型:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(322, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "预订方式:"
        '
        'TimerRF
        '
        Me.TimerRF.Interval = 10
        '
        'UcWaiterFor1
        '
        Me.UcWaiterFor1.BackgroundImage = CType(resources.GetObject("UcWaiterFor1.BackgroundImage"), System.Drawing.Image)
        Me.UcWaiterFor1.Location = New System.Drawing.Point(294, 419)
        Me.UcWaiterFor1.Name = "UcWaiterFor1"
        Me.UcWaiterFor1.Size = New System.Drawing.Size(442, 101)
        Me.UcWaiterFor1.TabIndex = 5
        Me.UcWaiterFor1.Visible = False
        '
        'ColumnHeader101
        '
        Me.ColumnHeader101.Text = "联系人"
        Me.ColumnHeader101.Width = 70
        '
        'frmBookManage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1338, 537)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.UcWaiterFor1)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frmBookManage"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "预订管理"
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.GroupBoxA2.ResumeLayout(False)
        Me.GroupBoxA2.PerformLayout()
        CType(Me.DateTimeA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeA2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxA1.ResumeLayout(False)
        Me.SuperTabControlPanel6.ResumeLayout(False)
        Me.GroupBoxF2.ResumeLayout(False)
        Me.GroupBoxF2.PerformLayout()
        CType(Me.DateTimeF1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeF2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxF1.ResumeLayout(False)
        Me.SuperTabControlPanel5.ResumeLayout(False)
        Me.GroupBoxE2.ResumeLayout(False)
        Me.GroupBoxE2.PerformLayout()
        CType(Me.DateTimeE1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeE2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxE1.ResumeLayout(False)
        Me.SuperTabControlPanel4.ResumeLayout(False)
        Me.GroupBoxD2.ResumeLayout(False)
        Me.GroupBoxD2.PerformLayout()
        CType(Me.DateTimeD1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeD2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxD1.ResumeLayout(False)
        Me.SuperTabControlPanel3.ResumeLayout(False)
        Me.GroupBoxC1.ResumeLayout(False)
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.GroupBoxB2.ResumeLayout(False)
        Me.GroupBoxB2.PerformLayout()
        CType(Me.DateTimeB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeB2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxB1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LabelBC2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TimerRF As System.Windows.Forms.Timer
    Friend WithEvents ColumnHeader101 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader84 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader69 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader93 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader90 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader95 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader64 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader65 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader71 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader72 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader89 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader77 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader78 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader79 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader80 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader81 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader82 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader83 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader92 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader94 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader100 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader57 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader58 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader59 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader60 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader88 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader61 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader62 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader63 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader66 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader70 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader73 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader76 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader74 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader75 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader99 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader87 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader98 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader56 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader86 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader38 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader39 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader97 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader85 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader91 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader96 As System.Windows.Forms.ColumnHeader
End Class
