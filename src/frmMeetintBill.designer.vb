Partial Class frmMeetintBill
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMeetintBill))
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.PanelM1 = New System.Windows.Forms.Panel()
        Me.MeetPanle = New System.Windows.Forms.Panel()
        Me.PanelTitle = New System.Windows.Forms.Panel()
        Me.LabelT7 = New System.Windows.Forms.Label()
        Me.LabelT6 = New System.Windows.Forms.Label()
        Me.LabelT5 = New System.Windows.Forms.Label()
        Me.LabelT4 = New System.Windows.Forms.Label()
        Me.LabelT3 = New System.Windows.Forms.Label()
        Me.LabelT2 = New System.Windows.Forms.Label()
        Me.LabelT1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ImageList2 = New System.Windows.Forms.ImageList(components)
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(components)
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.TimerRF = New System.Windows.Forms.Timer(components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DateTime2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.DateTime1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.TextBox1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UcWaiterFor1 = New HotelRoomT6.ucWaiterFor()
        Me.MeetItem29 = New HotelRoomT6.MeetItem()
        Me.MeetItem30 = New HotelRoomT6.MeetItem()
        Me.MeetItem31 = New HotelRoomT6.MeetItem()
        Me.MeetItem32 = New HotelRoomT6.MeetItem()
        Me.MeetItem33 = New HotelRoomT6.MeetItem()
        Me.MeetItem34 = New HotelRoomT6.MeetItem()
        Me.MeetItem35 = New HotelRoomT6.MeetItem()
        Me.MeetItem22 = New HotelRoomT6.MeetItem()
        Me.MeetItem23 = New HotelRoomT6.MeetItem()
        Me.MeetItem24 = New HotelRoomT6.MeetItem()
        Me.MeetItem25 = New HotelRoomT6.MeetItem()
        Me.MeetItem26 = New HotelRoomT6.MeetItem()
        Me.MeetItem27 = New HotelRoomT6.MeetItem()
        Me.MeetItem28 = New HotelRoomT6.MeetItem()
        Me.MeetItem15 = New HotelRoomT6.MeetItem()
        Me.MeetItem16 = New HotelRoomT6.MeetItem()
        Me.MeetItem17 = New HotelRoomT6.MeetItem()
        Me.MeetItem18 = New HotelRoomT6.MeetItem()
        Me.MeetItem19 = New HotelRoomT6.MeetItem()
        Me.MeetItem20 = New HotelRoomT6.MeetItem()
        Me.MeetItem21 = New HotelRoomT6.MeetItem()
        Me.MeetItem14 = New HotelRoomT6.MeetItem()
        Me.MeetItem11 = New HotelRoomT6.MeetItem()
        Me.MeetItem12 = New HotelRoomT6.MeetItem()
        Me.MeetItem13 = New HotelRoomT6.MeetItem()
        Me.MeetItem10 = New HotelRoomT6.MeetItem()
        Me.MeetItem9 = New HotelRoomT6.MeetItem()
        Me.MeetItem8 = New HotelRoomT6.MeetItem()
        Me.MeetItem7 = New HotelRoomT6.MeetItem()
        Me.MeetItem6 = New HotelRoomT6.MeetItem()
        Me.MeetItem5 = New HotelRoomT6.MeetItem()
        Me.MeetItem4 = New HotelRoomT6.MeetItem()
        Me.MeetItem3 = New HotelRoomT6.MeetItem()
        Me.MeetItem2 = New HotelRoomT6.MeetItem()
        Me.MeetItem1 = New HotelRoomT6.MeetItem()
        Me.ListView0 = New HotelRoomT6.ListViewDoubleBuffered()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView2 = New HotelRoomT6.ListViewDoubleBuffered()
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1 = New HotelRoomT6.ListViewDoubleBuffered()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader33 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader50 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader34 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader35 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.PanelM1.SuspendLayout()
        Me.MeetPanle.SuspendLayout()
        Me.PanelTitle.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel3)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTabControl1.FixedTabSize = New System.Drawing.Size(100, 30)
        Me.SuperTabControl1.Location = New System.Drawing.Point(-1, 47)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(1033, 598)
        Me.SuperTabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SuperTabControl1.TabIndex = 3
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2, Me.SuperTabItem3})
        Me.SuperTabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        Me.SuperTabControl1.Text = "SuperTabControl1"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.PanelM1)
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBox2)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(931, 598)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        Me.SuperTabControlPanel1.Visible = False
        '
        'PanelM1
        '
        Me.PanelM1.AutoScroll = True
        Me.PanelM1.BackColor = System.Drawing.Color.Transparent
        Me.PanelM1.CausesValidation = False
        Me.PanelM1.Controls.Add(Me.MeetPanle)
        Me.PanelM1.Controls.Add(Me.PanelTitle)
        Me.PanelM1.Location = New System.Drawing.Point(167, 1)
        Me.PanelM1.Name = "PanelM1"
        Me.PanelM1.Size = New System.Drawing.Size(858, 581)
        Me.PanelM1.TabIndex = 2
        '
        'MeetPanle
        '
        Me.MeetPanle.Controls.Add(Me.MeetItem29)
        Me.MeetPanle.Controls.Add(Me.MeetItem30)
        Me.MeetPanle.Controls.Add(Me.MeetItem31)
        Me.MeetPanle.Controls.Add(Me.MeetItem32)
        Me.MeetPanle.Controls.Add(Me.MeetItem33)
        Me.MeetPanle.Controls.Add(Me.MeetItem34)
        Me.MeetPanle.Controls.Add(Me.MeetItem35)
        Me.MeetPanle.Controls.Add(Me.MeetItem22)
        Me.MeetPanle.Controls.Add(Me.MeetItem23)
        Me.MeetPanle.Controls.Add(Me.MeetItem24)
        Me.MeetPanle.Controls.Add(Me.MeetItem25)
        Me.MeetPanle.Controls.Add(Me.MeetItem26)
        Me.MeetPanle.Controls.Add(Me.MeetItem27)
        Me.MeetPanle.Controls.Add(Me.MeetItem28)
        Me.MeetPanle.Controls.Add(Me.MeetItem15)
        Me.MeetPanle.Controls.Add(Me.MeetItem16)
        Me.MeetPanle.Controls.Add(Me.MeetItem17)
        Me.MeetPanle.Controls.Add(Me.MeetItem18)
        Me.MeetPanle.Controls.Add(Me.MeetItem19)
        Me.MeetPanle.Controls.Add(Me.MeetItem20)
        Me.MeetPanle.Controls.Add(Me.MeetItem21)
        Me.MeetPanle.Controls.Add(Me.MeetItem14)
        Me.MeetPanle.Controls.Add(Me.MeetItem11)
        Me.MeetPanle.Controls.Add(Me.MeetItem12)
        Me.MeetPanle.Controls.Add(Me.MeetItem13)
        Me.MeetPanle.Controls.Add(Me.MeetItem10)
        Me.MeetPanle.Controls.Add(Me.MeetItem9)
        Me.MeetPanle.Controls.Add(Me.MeetItem8)
        Me.MeetPanle.Controls.Add(Me.MeetItem7)
        Me.MeetPanle.Controls.Add(Me.MeetItem6)
        Me.MeetPanle.Controls.Add(Me.MeetItem5)
        Me.MeetPanle.Controls.Add(Me.MeetItem4)
        Me.MeetPanle.Controls.Add(Me.MeetItem3)
        Me.MeetPanle.Controls.Add(Me.MeetItem2)
        Me.MeetPanle.Controls.Add(Me.MeetItem1)
        Me.MeetPanle.Location = New System.Drawing.Point(0, 34)
        Me.MeetPanle.Name = "MeetPanle"
        Me.MeetPanle.Size = New System.Drawing.Size(834, 529)
        Me.MeetPanle.TabIndex = 1
        '
        'PanelTitle
        '
        Me.PanelTitle.Controls.Add(Me.LabelT7)
        Me.PanelTitle.Controls.Add(Me.LabelT6)
        Me.PanelTitle.Controls.Add(Me.LabelT5)
        Me.PanelTitle.Controls.Add(Me.LabelT4)
        Me.PanelTitle.Controls.Add(Me.LabelT3)
        Me.PanelTitle.Controls.Add(Me.LabelT2)
        Me.PanelTitle.Controls.Add(Me.LabelT1)
        Me.PanelTitle.Location = New System.Drawing.Point(0, 0)
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(834, 35)
        Me.PanelTitle.TabIndex = 0
        '
        'LabelT7
        '
        Me.LabelT7.BackColor = System.Drawing.Color.DodgerBlue
        Me.LabelT7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT7.ForeColor = System.Drawing.Color.White
        Me.LabelT7.Location = New System.Drawing.Point(548, 2)
        Me.LabelT7.Name = "LabelT7"
        Me.LabelT7.Size = New System.Drawing.Size(50, 31)
        Me.LabelT7.TabIndex = 13
        Me.LabelT7.Text = "六"
        Me.LabelT7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelT6
        '
        Me.LabelT6.BackColor = System.Drawing.Color.DodgerBlue
        Me.LabelT6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT6.ForeColor = System.Drawing.Color.White
        Me.LabelT6.Location = New System.Drawing.Point(496, 2)
        Me.LabelT6.Name = "LabelT6"
        Me.LabelT6.Size = New System.Drawing.Size(50, 31)
        Me.LabelT6.TabIndex = 12
        Me.LabelT6.Text = "五"
        Me.LabelT6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelT5
        '
        Me.LabelT5.BackColor = System.Drawing.Color.DodgerBlue
        Me.LabelT5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT5.ForeColor = System.Drawing.Color.White
        Me.LabelT5.Location = New System.Drawing.Point(444, 2)
        Me.LabelT5.Name = "LabelT5"
        Me.LabelT5.Size = New System.Drawing.Size(50, 31)
        Me.LabelT5.TabIndex = 11
        Me.LabelT5.Text = "四"
        Me.LabelT5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelT4
        '
        Me.LabelT4.BackColor = System.Drawing.Color.DodgerBlue
        Me.LabelT4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT4.ForeColor = System.Drawing.Color.White
        Me.LabelT4.Location = New System.Drawing.Point(392, 2)
        Me.LabelT4.Name = "LabelT4"
        Me.LabelT4.Size = New System.Drawing.Size(50, 31)
        Me.LabelT4.TabIndex = 10
        Me.LabelT4.Text = "三"
        Me.LabelT4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelT3
        '
        Me.LabelT3.BackColor = System.Drawing.Color.DodgerBlue
        Me.LabelT3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT3.ForeColor = System.Drawing.Color.White
        Me.LabelT3.Location = New System.Drawing.Point(340, 2)
        Me.LabelT3.Name = "LabelT3"
        Me.LabelT3.Size = New System.Drawing.Size(50, 31)
        Me.LabelT3.TabIndex = 9
        Me.LabelT3.Text = "二"
        Me.LabelT3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelT2
        '
        Me.LabelT2.BackColor = System.Drawing.Color.DodgerBlue
        Me.LabelT2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT2.ForeColor = System.Drawing.Color.White
        Me.LabelT2.Location = New System.Drawing.Point(118, 2)
        Me.LabelT2.Name = "LabelT2"
        Me.LabelT2.Size = New System.Drawing.Size(112, 31)
        Me.LabelT2.TabIndex = 8
        Me.LabelT2.Text = "一"
        Me.LabelT2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelT1
        '
        Me.LabelT1.BackColor = System.Drawing.Color.DodgerBlue
        Me.LabelT1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT1.ForeColor = System.Drawing.Color.White
        Me.LabelT1.Location = New System.Drawing.Point(3, 2)
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Size = New System.Drawing.Size(113, 31)
        Me.LabelT1.TabIndex = 7
        Me.LabelT1.Text = "日"
        Me.LabelT1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ListView0)
        Me.GroupBox2.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(163, 296)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(1, 35)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "会议日程安排"
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Controls.Add(Me.GroupBox4)
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(931, 598)
        Me.SuperTabControlPanel3.TabIndex = 0
        Me.SuperTabControlPanel3.TabItem = Me.SuperTabItem3
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.ListView2)
        Me.GroupBox4.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(856, 173)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'SuperTabItem3
        '
        Me.SuperTabItem3.AttachedControl = Me.SuperTabControlPanel3
        Me.SuperTabItem3.GlobalItem = False
        Me.SuperTabItem3.Name = "SuperTabItem3"
        Me.SuperTabItem3.Text = "会议信息列表"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.GroupBox3)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(931, 598)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.ListView1)
        Me.GroupBox3.Location = New System.Drawing.Point(3, -6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(856, 173)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "会议档期信息"
        '
        'TimerRF
        '
        Me.TimerRF.Interval = 10
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImage = Global.HotelRoomT6.My.Resources.Resources.subtitle
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.DateTime2)
        Me.GroupBox1.Controls.Add(Me.DateTime1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ButtonX4)
        Me.GroupBox1.Controls.Add(Me.ButtonX3)
        Me.GroupBox1.Controls.Add(Me.ButtonX2)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.ButtonX1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(-1, -7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1011, 55)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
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
        Me.DateTime2.CustomFormat = "yyyy-MM-dd"
        Me.DateTime2.Enabled = False
        Me.DateTime2.Format = DevComponents.Editors.eDateTimePickerFormat.[Long]
        Me.DateTime2.IsPopupCalendarOpen = False
        Me.DateTime2.Location = New System.Drawing.Point(198, 20)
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
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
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
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonPressedBorder
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonPressedBackground
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.MonthCalendar.TodayButtonVisible = True
        Me.DateTime2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime2.Name = "DateTime2"
        Me.DateTime2.Size = New System.Drawing.Size(107, 21)
        Me.DateTime2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime2.TabIndex = 39
        Me.DateTime2.Value = New Date(2012, 12, 5, 12, 56, 0, 0)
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
        Me.DateTime1.Format = DevComponents.Editors.eDateTimePickerFormat.[Long]
        Me.DateTime1.IsPopupCalendarOpen = False
        Me.DateTime1.Location = New System.Drawing.Point(67, 19)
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
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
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
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonPressedBorder
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonPressedBackground
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.TodayButtonVisible = True
        Me.DateTime1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime1.Name = "DateTime1"
        Me.DateTime1.Size = New System.Drawing.Size(109, 21)
        Me.DateTime1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime1.TabIndex = 38
        Me.DateTime1.Value = New Date(2012, 12, 5, 12, 56, 25, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(179, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "至"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "会议日期:"
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX4.Enabled = False
        Me.ButtonX4.Location = New System.Drawing.Point(754, 18)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX4.TabIndex = 34
        Me.ButtonX4.Text = "单据资料"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(927, 18)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.TabIndex = 32
        Me.ButtonX3.Text = "关闭 ESC"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX2.Enabled = False
        Me.ButtonX2.Location = New System.Drawing.Point(840, 18)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.TextBox1.Enabled = False
        Me.TextBox1.FocusHighlightEnabled = True
        Me.TextBox1.Location = New System.Drawing.Point(531, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(124, 21)
        Me.TextBox1.TabIndex = 28
        Me.TextBox1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBox1.WatermarkText = "输入要查找的信息"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(666, 18)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 30
        Me.ButtonX1.Text = "查询(&F)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(314, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "档期状态:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DisplayMember = "Text"
        Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox1.DropDownHeight = 300
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.ItemHeight = 15
        Me.ComboBox1.Location = New System.Drawing.Point(375, 20)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(101, 21)
        Me.ComboBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBox1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(494, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "查找:"
        '
        'UcWaiterFor1
        '
        Me.UcWaiterFor1.BackgroundImage = CType(resources.GetObject("UcWaiterFor1.BackgroundImage"), System.Drawing.Image)
        Me.UcWaiterFor1.Location = New System.Drawing.Point(326, 382)
        Me.UcWaiterFor1.Name = "UcWaiterFor1"
        Me.UcWaiterFor1.Size = New System.Drawing.Size(442, 101)
        Me.UcWaiterFor1.TabIndex = 5
        Me.UcWaiterFor1.Visible = False
        '
        'MeetItem29
        '
        Me.MeetItem29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem29.Location = New System.Drawing.Point(701, 430)
        Me.MeetItem29.Name = "MeetItem29"
        Me.MeetItem29.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem29.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem29.TabIndex = 34
        '
        'MeetItem30
        '
        Me.MeetItem30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem30.Location = New System.Drawing.Point(583, 430)
        Me.MeetItem30.Name = "MeetItem30"
        Me.MeetItem30.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem30.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem30.TabIndex = 33
        '
        'MeetItem31
        '
        Me.MeetItem31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem31.Location = New System.Drawing.Point(467, 428)
        Me.MeetItem31.Name = "MeetItem31"
        Me.MeetItem31.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem31.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem31.TabIndex = 32
        '
        'MeetItem32
        '
        Me.MeetItem32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem32.Location = New System.Drawing.Point(351, 428)
        Me.MeetItem32.Name = "MeetItem32"
        Me.MeetItem32.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem32.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem32.TabIndex = 31
        '
        'MeetItem33
        '
        Me.MeetItem33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem33.Location = New System.Drawing.Point(232, 430)
        Me.MeetItem33.Name = "MeetItem33"
        Me.MeetItem33.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem33.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem33.TabIndex = 30
        '
        'MeetItem34
        '
        Me.MeetItem34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem34.Location = New System.Drawing.Point(117, 430)
        Me.MeetItem34.Name = "MeetItem34"
        Me.MeetItem34.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem34.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem34.TabIndex = 29
        '
        'MeetItem35
        '
        Me.MeetItem35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem35.Location = New System.Drawing.Point(3, 428)
        Me.MeetItem35.Name = "MeetItem35"
        Me.MeetItem35.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem35.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem35.TabIndex = 28
        '
        'MeetItem22
        '
        Me.MeetItem22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem22.Location = New System.Drawing.Point(701, 325)
        Me.MeetItem22.Name = "MeetItem22"
        Me.MeetItem22.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem22.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem22.TabIndex = 27
        '
        'MeetItem23
        '
        Me.MeetItem23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem23.Location = New System.Drawing.Point(583, 325)
        Me.MeetItem23.Name = "MeetItem23"
        Me.MeetItem23.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem23.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem23.TabIndex = 26
        '
        'MeetItem24
        '
        Me.MeetItem24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem24.Location = New System.Drawing.Point(467, 323)
        Me.MeetItem24.Name = "MeetItem24"
        Me.MeetItem24.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem24.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem24.TabIndex = 25
        '
        'MeetItem25
        '
        Me.MeetItem25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem25.Location = New System.Drawing.Point(351, 323)
        Me.MeetItem25.Name = "MeetItem25"
        Me.MeetItem25.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem25.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem25.TabIndex = 24
        '
        'MeetItem26
        '
        Me.MeetItem26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem26.Location = New System.Drawing.Point(232, 325)
        Me.MeetItem26.Name = "MeetItem26"
        Me.MeetItem26.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem26.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem26.TabIndex = 23
        '
        'MeetItem27
        '
        Me.MeetItem27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem27.Location = New System.Drawing.Point(117, 325)
        Me.MeetItem27.Name = "MeetItem27"
        Me.MeetItem27.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem27.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem27.TabIndex = 22
        '
        'MeetItem28
        '
        Me.MeetItem28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem28.Location = New System.Drawing.Point(3, 323)
        Me.MeetItem28.Name = "MeetItem28"
        Me.MeetItem28.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem28.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem28.TabIndex = 21
        '
        'MeetItem15
        '
        Me.MeetItem15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem15.Location = New System.Drawing.Point(701, 226)
        Me.MeetItem15.Name = "MeetItem15"
        Me.MeetItem15.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem15.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem15.TabIndex = 20
        '
        'MeetItem16
        '
        Me.MeetItem16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem16.Location = New System.Drawing.Point(583, 226)
        Me.MeetItem16.Name = "MeetItem16"
        Me.MeetItem16.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem16.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem16.TabIndex = 19
        '
        'MeetItem17
        '
        Me.MeetItem17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem17.Location = New System.Drawing.Point(467, 224)
        Me.MeetItem17.Name = "MeetItem17"
        Me.MeetItem17.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem17.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem17.TabIndex = 18
        '
        'MeetItem18
        '
        Me.MeetItem18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem18.Location = New System.Drawing.Point(351, 224)
        Me.MeetItem18.Name = "MeetItem18"
        Me.MeetItem18.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem18.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem18.TabIndex = 17
        '
        'MeetItem19
        '
        Me.MeetItem19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem19.Location = New System.Drawing.Point(232, 226)
        Me.MeetItem19.Name = "MeetItem19"
        Me.MeetItem19.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem19.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem19.TabIndex = 16
        '
        'MeetItem20
        '
        Me.MeetItem20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem20.Location = New System.Drawing.Point(117, 226)
        Me.MeetItem20.Name = "MeetItem20"
        Me.MeetItem20.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem20.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem20.TabIndex = 15
        '
        'MeetItem21
        '
        Me.MeetItem21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem21.Location = New System.Drawing.Point(3, 224)
        Me.MeetItem21.Name = "MeetItem21"
        Me.MeetItem21.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem21.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem21.TabIndex = 14
        '
        'MeetItem14
        '
        Me.MeetItem14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem14.Location = New System.Drawing.Point(701, 120)
        Me.MeetItem14.Name = "MeetItem14"
        Me.MeetItem14.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem14.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem14.TabIndex = 13
        '
        'MeetItem11
        '
        Me.MeetItem11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem11.Location = New System.Drawing.Point(583, 120)
        Me.MeetItem11.Name = "MeetItem11"
        Me.MeetItem11.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem11.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem11.TabIndex = 12
        '
        'MeetItem12
        '
        Me.MeetItem12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem12.Location = New System.Drawing.Point(467, 120)
        Me.MeetItem12.Name = "MeetItem12"
        Me.MeetItem12.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem12.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem12.TabIndex = 11
        '
        'MeetItem13
        '
        Me.MeetItem13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem13.Location = New System.Drawing.Point(351, 120)
        Me.MeetItem13.Name = "MeetItem13"
        Me.MeetItem13.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem13.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem13.TabIndex = 10
        '
        'MeetItem10
        '
        Me.MeetItem10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem10.Location = New System.Drawing.Point(232, 120)
        Me.MeetItem10.Name = "MeetItem10"
        Me.MeetItem10.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem10.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem10.TabIndex = 9
        '
        'MeetItem9
        '
        Me.MeetItem9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem9.Location = New System.Drawing.Point(117, 120)
        Me.MeetItem9.Name = "MeetItem9"
        Me.MeetItem9.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem9.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem9.TabIndex = 8
        '
        'MeetItem8
        '
        Me.MeetItem8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem8.Location = New System.Drawing.Point(3, 120)
        Me.MeetItem8.Name = "MeetItem8"
        Me.MeetItem8.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem8.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem8.TabIndex = 7
        '
        'MeetItem7
        '
        Me.MeetItem7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem7.Location = New System.Drawing.Point(699, 2)
        Me.MeetItem7.Name = "MeetItem7"
        Me.MeetItem7.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem7.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem7.TabIndex = 6
        '
        'MeetItem6
        '
        Me.MeetItem6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem6.Location = New System.Drawing.Point(583, 2)
        Me.MeetItem6.Name = "MeetItem6"
        Me.MeetItem6.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem6.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem6.TabIndex = 5
        '
        'MeetItem5
        '
        Me.MeetItem5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem5.Location = New System.Drawing.Point(467, 2)
        Me.MeetItem5.Name = "MeetItem5"
        Me.MeetItem5.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem5.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem5.TabIndex = 4
        '
        'MeetItem4
        '
        Me.MeetItem4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem4.Location = New System.Drawing.Point(351, 2)
        Me.MeetItem4.Name = "MeetItem4"
        Me.MeetItem4.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem4.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem4.TabIndex = 3
        '
        'MeetItem3
        '
        Me.MeetItem3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem3.Location = New System.Drawing.Point(232, 2)
        Me.MeetItem3.Name = "MeetItem3"
        Me.MeetItem3.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem3.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem3.TabIndex = 2
        '
        'MeetItem2
        '
        Me.MeetItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem2.Location = New System.Drawing.Point(117, 2)
        Me.MeetItem2.Name = "MeetItem2"
        Me.MeetItem2.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem2.Size = New System.Drawing.Size(112, 110)
        Me.MeetItem2.TabIndex = 1
        '
        'MeetItem1
        '
        Me.MeetItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MeetItem1.Location = New System.Drawing.Point(3, 2)
        Me.MeetItem1.Name = "MeetItem1"
        Me.MeetItem1.Padding = New System.Windows.Forms.Padding(1)
        Me.MeetItem1.Size = New System.Drawing.Size(112, 115)
        Me.MeetItem1.TabIndex = 0
        '
        'ListView0
        '
        Me.ListView0.AllowColumnReorder = True
        Me.ListView0.BackColor = System.Drawing.Color.White
        Me.ListView0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView0.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13})
        Me.ListView0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView0.FullRowSelect = True
        Me.ListView0.GridLines = True
        Me.ListView0.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView0.HideSelection = False
        Me.ListView0.Location = New System.Drawing.Point(1, 8)
        Me.ListView0.MultiSelect = False
        Me.ListView0.Name = "ListView0"
        Me.ListView0.Size = New System.Drawing.Size(160, 243)
        Me.ListView0.SmallImageList = Me.ImageList2
        Me.ListView0.TabIndex = 12
        Me.ListView0.UseCompatibleStateImageBehavior = False
        Me.ListView0.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "单号"
        Me.ColumnHeader13.Width = 135
        '
        'ListView2
        '
        Me.ListView2.AllowColumnReorder = True
        Me.ListView2.BackColor = System.Drawing.Color.White
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader10, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader11, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader22})
        Me.ListView2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(1, 8)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(841, 125)
        Me.ListView2.SmallImageList = Me.ImageList1
        Me.ListView2.TabIndex = 11
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "单号"
        Me.ColumnHeader8.Width = 102
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "会议日期"
        Me.ColumnHeader10.Width = 75
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "登记时间"
        Me.ColumnHeader20.Width = 115
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "登记人"
        Me.ColumnHeader21.Width = 70
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "状态"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader11.Width = 45
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "宾客名称"
        Me.ColumnHeader15.Width = 97
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "会议主题"
        Me.ColumnHeader16.Width = 120
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "联系人"
        Me.ColumnHeader18.Width = 90
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "联系电话"
        Me.ColumnHeader19.Width = 100
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "备注说明"
        Me.ColumnHeader22.Width = 300
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader12, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader33, Me.ColumnHeader50, Me.ColumnHeader9, Me.ColumnHeader34, Me.ColumnHeader35})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(1, 8)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(841, 125)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 11
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "单号"
        Me.ColumnHeader1.Width = 102
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "会议日期"
        Me.ColumnHeader12.Width = 75
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "会议室"
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "状态"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 45
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "会议档期"
        Me.ColumnHeader4.Width = 75
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "时段"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 45
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "宾客名称"
        Me.ColumnHeader6.Width = 97
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "会议主题"
        Me.ColumnHeader7.Width = 120
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "联系人"
        Me.ColumnHeader33.Width = 90
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "联系电话"
        Me.ColumnHeader50.Width = 100
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "登记时间"
        Me.ColumnHeader9.Width = 115
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "登记人"
        Me.ColumnHeader34.Width = 70
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "备注说明"
        Me.ColumnHeader35.Width = 300
        '
        'frmMeetintBill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1048, 678)
        Me.Controls.Add(Me.UcWaiterFor1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.DoubleBuffered = True
        Me.Name = "frmMeetintBill"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "会议信息管理"
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.PanelM1.ResumeLayout(False)
        Me.MeetPanle.ResumeLayout(False)
        Me.PanelTitle.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.SuperTabControlPanel3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
