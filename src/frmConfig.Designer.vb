Partial Class frmConfig
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.CheckBoxC7 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxC6 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxC5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxC4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxC3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxC2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxC1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonX11 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX10 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.RButton6 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RButton5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RButton4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RButton3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RButton2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RButton1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.IPServer = New DevComponents.DotNetBar.ItemPanel()
        Me.IPServer1 = New DevComponents.DotNetBar.LabelItem()
        Me.IPServer2 = New DevComponents.DotNetBar.LabelItem()
        Me.IPServer3 = New DevComponents.DotNetBar.LabelItem()
        Me.IPServer4 = New DevComponents.DotNetBar.LabelItem()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.CheckBoxS15 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxS14 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxS13 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxS12 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxS11 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxS10 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxS9 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxS8 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxS7 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxS6 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxS5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxS4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.TextBoxB15 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxA8 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.CheckBoxS3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxS2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ItemPanel9 = New DevComponents.DotNetBar.ItemPanel()
        Me.CheckBoxA12 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxA13 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxA14 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.TextBoxB13 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxA7 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.DateTime8 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.DateTime7 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxA6 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.DateTime6 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.DateTime5 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxA5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.DateTime4 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.DateTime3 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTime2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.DateTime1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBoxX2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ItemPanel4 = New DevComponents.DotNetBar.ItemPanel()
        Me.CheckBoxA6 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxA7 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxA8 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxA9 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxA10 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.LabelItem5 = New DevComponents.DotNetBar.LabelItem()
        Me.CheckBoxA11 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxS1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel()
        Me.CheckBoxA4 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxA5 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel()
        Me.CheckBoxA1 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxA2 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxA3 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DateTime14 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.DateTime13 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.DateTime12 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.DateTime11 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.DateTime10 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.DateTime9 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBoxA4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxA3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxA2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxA1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.ButtonX9 = New DevComponents.DotNetBar.ButtonX()
        Me.TextBoxB16 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.CheckBoxB40 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB35 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB33 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB32 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB31 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB30 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB29 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB28 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB27 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.OptionBA4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OptionBA3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OptionBA2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OptionBA1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.TextBoxB14 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBoxB12 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxB11 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBoxB10 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxB9 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxB8 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.OptionB3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OptionB2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OptionB1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxB34 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB18 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB17 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB16 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TextBoxB7 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.CheckBoxB23 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBoxB6 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.CheckBoxB15 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBoxB17 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBoxB5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxB4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxB3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ItemPanel8 = New DevComponents.DotNetBar.ItemPanel()
        Me.CheckBoxB13 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxB14 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.TextBoxB2 = New DevComponents.DotNetBar.TextBoxItem()
        Me.ItemPanel7 = New DevComponents.DotNetBar.ItemPanel()
        Me.CheckBoxB11 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxB12 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.TextBoxB1 = New DevComponents.DotNetBar.TextBoxItem()
        Me.ItemPanel6 = New DevComponents.DotNetBar.ItemPanel()
        Me.CheckBoxB8 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxB9 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxB10 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ItemPanel5 = New DevComponents.DotNetBar.ItemPanel()
        Me.CheckBoxB1 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxB2 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxB3 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxB4 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxB5 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxB6 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBoxB7 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBox1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxB26 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB25 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxB42 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB41 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB22 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB21 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB20 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB19 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxB39 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB38 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB36 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxB24 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.CheckBoxB37 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.TextBoxH1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CheckHR3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckHR2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckHR1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckRD5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CheckRD4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBoxD1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.CheckRD3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckRD2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckRD1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonX7 = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.CheckR3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckR2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckR1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.IPLockA = New DevComponents.DotNetBar.ItemPanel()
        Me.IPLockCheck1 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.IPLockCheck2 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ComboBoxLock1 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.IPLock = New DevComponents.DotNetBar.ItemPanel()
        Me.IPLock1 = New DevComponents.DotNetBar.TextBoxItem()
        Me.IPLock2 = New DevComponents.DotNetBar.TextBoxItem()
        Me.IPLock3 = New DevComponents.DotNetBar.TextBoxItem()
        Me.IPLock4 = New DevComponents.DotNetBar.TextBoxItem()
        Me.IPLock5 = New DevComponents.DotNetBar.TextBoxItem()
        Me.IPLock6 = New DevComponents.DotNetBar.TextBoxItem()
        Me.IPLock7 = New DevComponents.DotNetBar.TextBoxItem()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.IPManCard = New DevComponents.DotNetBar.ItemPanel()
        Me.IPManCard1 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.IPManCard2 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.SuperTabItem4 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.ItemPanelT = New DevComponents.DotNetBar.ItemPanel()
        Me.ColorPickerDropDown2 = New DevComponents.DotNetBar.ColorPickerDropDown()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.ColorPickerDropDown1 = New DevComponents.DotNetBar.ColorPickerDropDown()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuperTabItem5 = New DevComponents.DotNetBar.SuperTabItem()
        Me.ButtonT1 = New DevComponents.DotNetBar.ButtonX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonX8 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX6 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.CheckBoxC8 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DateTime8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DateTime14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.SuperTabControlPanel4.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.SuperTabControlPanel5.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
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
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel3)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel4)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel5)
        Me.SuperTabControl1.FixedTabSize = New System.Drawing.Size(100, 30)
        Me.SuperTabControl1.Location = New System.Drawing.Point(3, 43)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(869, 555)
        Me.SuperTabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SuperTabControl1.TabIndex = 0
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem3, Me.SuperTabItem2, Me.SuperTabItem4, Me.SuperTabItem5})
        Me.SuperTabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.CheckBoxC8)
        Me.SuperTabControlPanel2.Controls.Add(Me.CheckBoxC7)
        Me.SuperTabControlPanel2.Controls.Add(Me.CheckBoxC6)
        Me.SuperTabControlPanel2.Controls.Add(Me.CheckBoxC5)
        Me.SuperTabControlPanel2.Controls.Add(Me.GroupBox16)
        Me.SuperTabControlPanel2.Controls.Add(Me.ButtonX11)
        Me.SuperTabControlPanel2.Controls.Add(Me.ButtonX10)
        Me.SuperTabControlPanel2.Controls.Add(Me.GroupBox7)
        Me.SuperTabControlPanel2.Controls.Add(Me.IPServer)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(767, 555)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
        '
        'CheckBoxC7
        '
        Me.CheckBoxC7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxC7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxC7.Location = New System.Drawing.Point(23, 180)
        Me.CheckBoxC7.Name = "CheckBoxC7"
        Me.CheckBoxC7.Size = New System.Drawing.Size(236, 23)
        Me.CheckBoxC7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxC7.TabIndex = 52
        Me.CheckBoxC7.Text = "单据中最后一个退房的房间做为主账房"
        '
        'CheckBoxC6
        '
        Me.CheckBoxC6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxC6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxC6.Location = New System.Drawing.Point(23, 151)
        Me.CheckBoxC6.Name = "CheckBoxC6"
        Me.CheckBoxC6.Size = New System.Drawing.Size(339, 23)
        Me.CheckBoxC6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxC6.TabIndex = 51
        Me.CheckBoxC6.Text = "预订接待时排房数和订房数不一致不提醒整单入住消息框"
        '
        'CheckBoxC5
        '
        Me.CheckBoxC5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxC5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxC5.Location = New System.Drawing.Point(23, 209)
        Me.CheckBoxC5.Name = "CheckBoxC5"
        Me.CheckBoxC5.Size = New System.Drawing.Size(152, 23)
        Me.CheckBoxC5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxC5.TabIndex = 50
        Me.CheckBoxC5.Text = "登录允许选择用户信息"
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox16.Controls.Add(Me.CheckBoxC4)
        Me.GroupBox16.Controls.Add(Me.CheckBoxC3)
        Me.GroupBox16.Controls.Add(Me.CheckBoxC2)
        Me.GroupBox16.Controls.Add(Me.CheckBoxC1)
        Me.GroupBox16.Location = New System.Drawing.Point(438, 206)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(158, 127)
        Me.GroupBox16.TabIndex = 17
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "客户资料脱敏设置"
        '
        'CheckBoxC4
        '
        Me.CheckBoxC4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxC4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxC4.Location = New System.Drawing.Point(13, 98)
        Me.CheckBoxC4.Name = "CheckBoxC4"
        Me.CheckBoxC4.Size = New System.Drawing.Size(141, 20)
        Me.CheckBoxC4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxC4.TabIndex = 9
        Me.CheckBoxC4.Text = "启用客户地址脱敏"
        '
        'CheckBoxC3
        '
        Me.CheckBoxC3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxC3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxC3.Location = New System.Drawing.Point(13, 72)
        Me.CheckBoxC3.Name = "CheckBoxC3"
        Me.CheckBoxC3.Size = New System.Drawing.Size(141, 20)
        Me.CheckBoxC3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxC3.TabIndex = 8
        Me.CheckBoxC3.Text = "启用客户手机号脱敏"
        '
        'CheckBoxC2
        '
        Me.CheckBoxC2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxC2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxC2.Location = New System.Drawing.Point(13, 46)
        Me.CheckBoxC2.Name = "CheckBoxC2"
        Me.CheckBoxC2.Size = New System.Drawing.Size(141, 20)
        Me.CheckBoxC2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxC2.TabIndex = 7
        Me.CheckBoxC2.Text = "启用客户证件号脱敏"
        '
        'CheckBoxC1
        '
        Me.CheckBoxC1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxC1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxC1.Location = New System.Drawing.Point(13, 20)
        Me.CheckBoxC1.Name = "CheckBoxC1"
        Me.CheckBoxC1.Size = New System.Drawing.Size(141, 20)
        Me.CheckBoxC1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxC1.TabIndex = 6
        Me.CheckBoxC1.Text = "启用客户姓名脱敏"
        '
        'ButtonX11
        '
        Me.ButtonX11.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX11.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX11.Location = New System.Drawing.Point(438, 151)
        Me.ButtonX11.Name = "ButtonX11"
        Me.ButtonX11.Size = New System.Drawing.Size(312, 30)
        Me.ButtonX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX11.TabIndex = 16
        Me.ButtonX11.Text = "库存项目单位和类型变更扫描调整"
        Me.ButtonX11.TextColor = System.Drawing.Color.Red
        '
        'ButtonX10
        '
        Me.ButtonX10.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX10.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX10.Location = New System.Drawing.Point(438, 106)
        Me.ButtonX10.Name = "ButtonX10"
        Me.ButtonX10.Size = New System.Drawing.Size(311, 31)
        Me.ButtonX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX10.TabIndex = 14
        Me.ButtonX10.Text = "清空库存营业数据"
        Me.ButtonX10.TextColor = System.Drawing.Color.Red
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.RButton6)
        Me.GroupBox7.Controls.Add(Me.RButton5)
        Me.GroupBox7.Controls.Add(Me.RButton4)
        Me.GroupBox7.Controls.Add(Me.RButton3)
        Me.GroupBox7.Controls.Add(Me.RButton2)
        Me.GroupBox7.Controls.Add(Me.RButton1)
        Me.GroupBox7.Enabled = False
        Me.GroupBox7.Location = New System.Drawing.Point(438, 15)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(312, 79)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        '
        'RButton6
        '
        '
        '
        '
        Me.RButton6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RButton6.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RButton6.Location = New System.Drawing.Point(153, 45)
        Me.RButton6.Name = "RButton6"
        Me.RButton6.Size = New System.Drawing.Size(118, 23)
        Me.RButton6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RButton6.TabIndex = 5
        Me.RButton6.Text = "明泰URF-R300-R"
        '
        'RButton5
        '
        '
        '
        '
        Me.RButton5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RButton5.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RButton5.Location = New System.Drawing.Point(230, 15)
        Me.RButton5.Name = "RButton5"
        Me.RButton5.Size = New System.Drawing.Size(70, 23)
        Me.RButton5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RButton5.TabIndex = 4
        Me.RButton5.Text = "门锁卡"
        '
        'RButton4
        '
        '
        '
        '
        Me.RButton4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RButton4.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RButton4.Location = New System.Drawing.Point(11, 45)
        Me.RButton4.Name = "RButton4"
        Me.RButton4.Size = New System.Drawing.Size(103, 23)
        Me.RButton4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RButton4.TabIndex = 3
        Me.RButton4.Text = "RFM1卡(联盟)"
        '
        'RButton3
        '
        '
        '
        '
        Me.RButton3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RButton3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RButton3.Location = New System.Drawing.Point(153, 15)
        Me.RButton3.Name = "RButton3"
        Me.RButton3.Size = New System.Drawing.Size(67, 23)
        Me.RButton3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RButton3.TabIndex = 2
        Me.RButton3.Text = "RFID卡"
        '
        'RButton2
        '
        '
        '
        '
        Me.RButton2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RButton2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RButton2.Location = New System.Drawing.Point(81, 15)
        Me.RButton2.Name = "RButton2"
        Me.RButton2.Size = New System.Drawing.Size(68, 23)
        Me.RButton2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RButton2.TabIndex = 1
        Me.RButton2.Text = "磁条卡"
        '
        'RButton1
        '
        '
        '
        '
        Me.RButton1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RButton1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RButton1.Location = New System.Drawing.Point(11, 15)
        Me.RButton1.Name = "RButton1"
        Me.RButton1.Size = New System.Drawing.Size(68, 23)
        Me.RButton1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RButton1.TabIndex = 0
        Me.RButton1.Text = "标签卡"
        '
        'IPServer
        '
        '
        '
        '
        Me.IPServer.BackgroundStyle.Class = "ItemPanel"
        Me.IPServer.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IPServer.BackgroundStyle.PaddingBottom = 10
        Me.IPServer.BackgroundStyle.PaddingLeft = 10
        Me.IPServer.BackgroundStyle.PaddingRight = 10
        Me.IPServer.BackgroundStyle.PaddingTop = 10
        Me.IPServer.ContainerControlProcessDialogKey = True
        Me.IPServer.DragDropSupport = True
        Me.IPServer.Enabled = False
        Me.IPServer.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.IPServer1, Me.IPServer2, Me.IPServer3, Me.IPServer4})
        Me.IPServer.ItemSpacing = 10
        Me.IPServer.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.IPServer.Location = New System.Drawing.Point(23, 21)
        Me.IPServer.Name = "IPServer"
        Me.IPServer.Size = New System.Drawing.Size(406, 117)
        Me.IPServer.TabIndex = 4
        Me.IPServer.Text = "ItemPanel1"
        '
        'IPServer1
        '
        Me.IPServer1.Name = "IPServer1"
        Me.IPServer1.Text = "分店名称:"
        '
        'IPServer2
        '
        Me.IPServer2.Name = "IPServer2"
        Me.IPServer2.Text = "服务器IP:"
        '
        'IPServer3
        '
        Me.IPServer3.Name = "IPServer3"
        Me.IPServer3.Text = "服务地址:"
        '
        'IPServer4
        '
        Me.IPServer4.Name = "IPServer4"
        Me.IPServer4.Text = "连接方式:"
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "数据服务参数"
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS15)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS14)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS13)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS12)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS11)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS10)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS9)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS8)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS7)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS6)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS5)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS4)
        Me.SuperTabControlPanel3.Controls.Add(Me.TextBoxB15)
        Me.SuperTabControlPanel3.Controls.Add(Me.TextBoxA8)
        Me.SuperTabControlPanel3.Controls.Add(Me.Label14)
        Me.SuperTabControlPanel3.Controls.Add(Me.Label31)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS3)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS2)
        Me.SuperTabControlPanel3.Controls.Add(Me.ItemPanel9)
        Me.SuperTabControlPanel3.Controls.Add(Me.TextBoxB13)
        Me.SuperTabControlPanel3.Controls.Add(Me.GroupBox1)
        Me.SuperTabControlPanel3.Controls.Add(Me.Label27)
        Me.SuperTabControlPanel3.Controls.Add(Me.TextBoxX2)
        Me.SuperTabControlPanel3.Controls.Add(Me.ItemPanel4)
        Me.SuperTabControlPanel3.Controls.Add(Me.CheckBoxS1)
        Me.SuperTabControlPanel3.Controls.Add(Me.ItemPanel3)
        Me.SuperTabControlPanel3.Controls.Add(Me.ItemPanel2)
        Me.SuperTabControlPanel3.Controls.Add(Me.GroupBox3)
        Me.SuperTabControlPanel3.Controls.Add(Me.GroupBox2)
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(767, 555)
        Me.SuperTabControlPanel3.TabIndex = 0
        Me.SuperTabControlPanel3.TabItem = Me.SuperTabItem3
        '
        'CheckBoxS15
        '
        Me.CheckBoxS15.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxS15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS15.Location = New System.Drawing.Point(573, 524)
        Me.CheckBoxS15.Name = "CheckBoxS15"
        Me.CheckBoxS15.Size = New System.Drawing.Size(137, 20)
        Me.CheckBoxS15.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS15.TabIndex = 47
        Me.CheckBoxS15.Text = "无权限的菜单不显示"
        '
        'CheckBoxS14
        '
        Me.CheckBoxS14.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxS14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS14.Location = New System.Drawing.Point(231, 525)
        Me.CheckBoxS14.Name = "CheckBoxS14"
        Me.CheckBoxS14.Size = New System.Drawing.Size(163, 20)
        Me.CheckBoxS14.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS14.TabIndex = 46
        Me.CheckBoxS14.Text = "启用入住登记界面预付金"
        '
        'CheckBoxS13
        '
        Me.CheckBoxS13.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxS13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS13.Location = New System.Drawing.Point(10, 525)
        Me.CheckBoxS13.Name = "CheckBoxS13"
        Me.CheckBoxS13.Size = New System.Drawing.Size(212, 20)
        Me.CheckBoxS13.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS13.TabIndex = 45
        Me.CheckBoxS13.Text = "入住登记界面预付金默认房型押金"
        '
        'CheckBoxS12
        '
        Me.CheckBoxS12.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxS12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS12.Location = New System.Drawing.Point(405, 426)
        Me.CheckBoxS12.Name = "CheckBoxS12"
        Me.CheckBoxS12.Size = New System.Drawing.Size(125, 20)
        Me.CheckBoxS12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS12.TabIndex = 44
        Me.CheckBoxS12.Text = "排房显示客房属性"
        '
        'CheckBoxS11
        '
        Me.CheckBoxS11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxS11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS11.Location = New System.Drawing.Point(573, 474)
        Me.CheckBoxS11.Name = "CheckBoxS11"
        Me.CheckBoxS11.Size = New System.Drawing.Size(112, 20)
        Me.CheckBoxS11.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS11.TabIndex = 43
        Me.CheckBoxS11.Text = "启用服务费功能"
        '
        'CheckBoxS10
        '
        Me.CheckBoxS10.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxS10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS10.Location = New System.Drawing.Point(573, 499)
        Me.CheckBoxS10.Name = "CheckBoxS10"
        Me.CheckBoxS10.Size = New System.Drawing.Size(151, 20)
        Me.CheckBoxS10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS10.TabIndex = 42
        Me.CheckBoxS10.Text = "启用临时账户固定账号"
        '
        'CheckBoxS9
        '
        Me.CheckBoxS9.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxS9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS9.Location = New System.Drawing.Point(10, 499)
        Me.CheckBoxS9.Name = "CheckBoxS9"
        Me.CheckBoxS9.Size = New System.Drawing.Size(212, 20)
        Me.CheckBoxS9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS9.TabIndex = 41
        Me.CheckBoxS9.Text = "消费项目启用自动编号(不可修改)"
        '
        'CheckBoxS8
        '
        Me.CheckBoxS8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxS8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS8.Location = New System.Drawing.Point(404, 524)
        Me.CheckBoxS8.Name = "CheckBoxS8"
        Me.CheckBoxS8.Size = New System.Drawing.Size(141, 20)
        Me.CheckBoxS8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS8.TabIndex = 40
        Me.CheckBoxS8.Text = "启用电子停车券打印"
        '
        'CheckBoxS7
        '
        Me.CheckBoxS7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxS7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS7.Location = New System.Drawing.Point(404, 499)
        Me.CheckBoxS7.Name = "CheckBoxS7"
        Me.CheckBoxS7.Size = New System.Drawing.Size(141, 20)
        Me.CheckBoxS7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS7.TabIndex = 39
        Me.CheckBoxS7.Text = "使用电子停车券功能"
        '
        'CheckBoxS6
        '
        Me.CheckBoxS6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxS6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS6.Location = New System.Drawing.Point(404, 474)
        Me.CheckBoxS6.Name = "CheckBoxS6"
        Me.CheckBoxS6.Size = New System.Drawing.Size(153, 20)
        Me.CheckBoxS6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS6.TabIndex = 38
        Me.CheckBoxS6.Text = "使用微信绑定查询功能"
        '
        'CheckBoxS5
        '
        Me.CheckBoxS5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxS5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS5.Location = New System.Drawing.Point(404, 450)
        Me.CheckBoxS5.Name = "CheckBoxS5"
        Me.CheckBoxS5.Size = New System.Drawing.Size(153, 20)
        Me.CheckBoxS5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS5.TabIndex = 37
        Me.CheckBoxS5.Text = "启用房间抹尘清扫功能"
        '
        'CheckBoxS4
        '
        Me.CheckBoxS4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxS4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxS4.Location = New System.Drawing.Point(10, 422)
        Me.CheckBoxS4.Name = "CheckBoxS4"
        Me.CheckBoxS4.Size = New System.Drawing.Size(312, 20)
        Me.CheckBoxS4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxS4.TabIndex = 23
        Me.CheckBoxS4.Text = "客史入住自动创建客史资料消息提醒（含生日提醒）"
        '
        'TextBoxB15
        '
        '
        '
        '
        Me.TextBoxB15.Border.Class = "TextBoxBorder"
        Me.TextBoxB15.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB15.Location = New System.Drawing.Point(99, 447)
        Me.TextBoxB15.Name = "TextBoxB15"
        Me.TextBoxB15.Size = New System.Drawing.Size(47, 21)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
