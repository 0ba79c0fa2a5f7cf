<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAppConfig
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl1 = New DevComponents.DotNetBar.SuperTabControl
        Me.TabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxD1 = New System.Windows.Forms.GroupBox
        Me.TextBoxX8 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label12 = New System.Windows.Forms.Label
        Me.CheckBox3 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.CheckBox1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.CheckBox2 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.TextBoxX7 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBoxX6 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBoxX5 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBoxX4 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBoxX3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBoxX2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label5 = New System.Windows.Forms.Label
        Me.ButtonD1 = New DevComponents.DotNetBar.ButtonX
        Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabItem4 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxA2 = New System.Windows.Forms.GroupBox
        Me.ButtonA1 = New DevComponents.DotNetBar.ButtonX
        Me.GroupBoxA1 = New System.Windows.Forms.GroupBox
        Me.ListView1 = New ListViewDoubleBuffered
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabItem1 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxB2 = New System.Windows.Forms.GroupBox
        Me.ComboBoxX2 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label8 = New System.Windows.Forms.Label
        Me.ButtonB3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB1 = New DevComponents.DotNetBar.ButtonX
        Me.GroupBoxB1 = New System.Windows.Forms.GroupBox
        Me.ListView2 = New ListViewDoubleBuffered
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.TabItem2 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBoxC2 = New System.Windows.Forms.GroupBox
        Me.ComboBoxX1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonC1 = New DevComponents.DotNetBar.ButtonX
        Me.GroupBoxC1 = New System.Windows.Forms.GroupBox
        Me.ListView3 = New ListViewDoubleBuffered
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.TabItem3 = New DevComponents.DotNetBar.SuperTabItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button2 = New DevComponents.DotNetBar.ButtonX
        Me.Button1 = New DevComponents.DotNetBar.ButtonX
        Me.Button3 = New DevComponents.DotNetBar.ButtonX
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabControlPanel4.SuspendLayout()
        Me.GroupBoxD1.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.GroupBoxA2.SuspendLayout()
        Me.GroupBoxA1.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        Me.GroupBoxB2.SuspendLayout()
        Me.GroupBoxB1.SuspendLayout()
        Me.TabControlPanel3.SuspendLayout()
        Me.GroupBoxC2.SuspendLayout()
        Me.GroupBoxC1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        '
        '
        '
        Me.TabControl1.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.TabControl1.ControlBox.MenuBox.Name = ""
        Me.TabControl1.ControlBox.Name = ""
        Me.TabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TabControl1.ControlBox.MenuBox, Me.TabControl1.ControlBox.CloseBox})
        Me.TabControl1.Controls.Add(Me.TabControlPanel1)
        Me.TabControl1.Controls.Add(Me.TabControlPanel4)
        Me.TabControl1.Controls.Add(Me.TabControlPanel2)
        Me.TabControl1.Controls.Add(Me.TabControlPanel3)
        Me.TabControl1.FixedTabSize = New System.Drawing.Size(96, 30)
        Me.TabControl1.Location = New System.Drawing.Point(0, 48)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.ReorderTabsEnabled = False
        Me.TabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.SelectedTabIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1205, 487)
        Me.TabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.TabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabControl1.TabIndex = 24
        Me.TabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TabItem1, Me.TabItem2, Me.TabItem3, Me.TabItem4})
        Me.TabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        Me.TabControl1.TabVerticalSpacing = 5
        '
        'TabControlPanel4
        '
        Me.TabControlPanel4.Controls.Add(Me.GroupBoxD1)
        Me.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel4.Location = New System.Drawing.Point(98, 0)
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Size = New System.Drawing.Size(1107, 487)
        Me.TabControlPanel4.TabIndex = 0
        Me.TabControlPanel4.TabItem = Me.TabItem4
        '
        'GroupBoxD1
        '
        Me.GroupBoxD1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxD1.Controls.Add(Me.TextBoxX8)
        Me.GroupBoxD1.Controls.Add(Me.Label12)
        Me.GroupBoxD1.Controls.Add(Me.CheckBox3)
        Me.GroupBoxD1.Controls.Add(Me.CheckBox1)
        Me.GroupBoxD1.Controls.Add(Me.CheckBox2)
        Me.GroupBoxD1.Controls.Add(Me.TextBoxX7)
        Me.GroupBoxD1.Controls.Add(Me.Label11)
        Me.GroupBoxD1.Controls.Add(Me.TextBoxX6)
        Me.GroupBoxD1.Controls.Add(Me.Label10)
        Me.GroupBoxD1.Controls.Add(Me.TextBoxX5)
        Me.GroupBoxD1.Controls.Add(Me.Label9)
        Me.GroupBoxD1.Controls.Add(Me.TextBoxX4)
        Me.GroupBoxD1.Controls.Add(Me.Label7)
        Me.GroupBoxD1.Controls.Add(Me.TextBoxX3)
        Me.GroupBoxD1.Controls.Add(Me.Label6)
        Me.GroupBoxD1.Controls.Add(Me.TextBoxX2)
        Me.GroupBoxD1.Controls.Add(Me.Label5)
        Me.GroupBoxD1.Controls.Add(Me.ButtonD1)
        Me.GroupBoxD1.Controls.Add(Me.TextBoxX1)
        Me.GroupBoxD1.Controls.Add(Me.Label4)
        Me.GroupBoxD1.Controls.Add(Me.Label3)
        Me.GroupBoxD1.Location = New System.Drawing.Point(3, -6)
        Me.GroupBoxD1.Name = "GroupBoxD1"
        Me.GroupBoxD1.Size = New System.Drawing.Size(1016, 472)
        Me.GroupBoxD1.TabIndex = 0
        Me.GroupBoxD1.TabStop = False
        '
        'TextBoxX8
        '
        Me.TextBoxX8.Border.Class = "TextBoxBorder"
        Me.TextBoxX8.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX8.Location = New System.Drawing.Point(193, 349)
        Me.TextBoxX8.Multiline = True
        Me.TextBoxX8.Name = "TextBoxX8"
        Me.TextBoxX8.Size = New System.Drawing.Size(665, 46)
        Me.TextBoxX8.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(84, 351)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 12)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "续住界面友情提醒:"
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBox3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox3.Location = New System.Drawing.Point(601, 80)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(152, 23)
        Me.CheckBox3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox3.TabIndex = 20
        Me.CheckBox3.Text = "微信订房启用自助续住"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBox1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.Location = New System.Drawing.Point(601, 22)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(153, 23)
        Me.CheckBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox1.TabIndex = 19
        Me.CheckBox1.Text = "微信订房启用自助选房"
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBox2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox2.Location = New System.Drawing.Point(601, 51)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(152, 23)
        Me.CheckBox2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox2.TabIndex = 18
        Me.CheckBox2.Text = "微信订房启用自助入住"
        '
        'TextBoxX7
        '
        Me.TextBoxX7.Border.Class = "TextBoxBorder"
        Me.TextBoxX7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX7.Location = New System.Drawing.Point(193, 292)
        Me.TextBoxX7.Multiline = True
        Me.TextBoxX7.Name = "TextBoxX7"
        Me.TextBoxX7.Size = New System.Drawing.Size(665, 46)
        Me.TextBoxX7.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 296)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(179, 12)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "接待入住后我的住房里友情提醒:"
        '
        'TextBoxX6
        '
        Me.TextBoxX6.Border.Class = "TextBoxBorder"
        Me.TextBoxX6.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX6.Location = New System.Drawing.Point(193, 236)
        Me.TextBoxX6.Multiline = True
        Me.TextBoxX6.Name = "TextBoxX6"
        Me.TextBoxX6.Size = New System.Drawing.Size(665, 46)
        Me.TextBoxX6.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 240)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(179, 12)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "预订选房后我的订单里友情提醒:"
        '
        'TextBoxX5
        '
        Me.TextBoxX5.Border.Class = "TextBoxBorder"
        Me.TextBoxX5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX5.Location = New System.Drawing.Point(193, 407)
        Me.TextBoxX5.Multiline = True
        Me.TextBoxX5.Name = "TextBoxX5"
        Me.TextBoxX5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxX5.Size = New System.Drawing.Size(666, 86)
        Me.TextBoxX5.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(60, 411)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(131, 12)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "微信订房首页酒店介绍:"
        '
        'TextBoxX4
        '
        Me.TextBoxX4.Border.Class = "TextBoxBorder"
        Me.TextBoxX4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX4.Location = New System.Drawing.Point(194, 175)
        Me.TextBoxX4.Multiline = True
        Me.TextBoxX4.Name = "TextBoxX4"
        Me.TextBoxX4.Size = New System.Drawing.Size(665, 50)
        Me.TextBoxX4.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 179)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(167, 12)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "预订单提交界面下方温馨提示:"
        '
        'TextBoxX3
        '
        Me.TextBoxX3.Border.Class = "TextBoxBorder"
        Me.TextBoxX3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX3.Location = New System.Drawing.Point(194, 119)
        Me.TextBoxX3.Multiline = True
        Me.TextBoxX3.Name = "TextBoxX3"
        Me.TextBoxX3.Size = New System.Drawing.Size(665, 46)
        Me.TextBoxX3.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(167, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "预订单提交界面上方友情提醒:"
        '
        'TextBoxX2
        '
        Me.TextBoxX2.Border.Class = "TextBoxBorder"
        Me.TextBoxX2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX2.Location = New System.Drawing.Point(194, 57)
        Me.TextBoxX2.Name = "TextBoxX2"
        Me.TextBoxX2.Size = New System.Drawing.Size(378, 21)
        Me.TextBoxX2.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(167, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "会员端手机首页下方显示图片:"
        '
        'ButtonD1
        '
        Me.ButtonD1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonD1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonD1.Location = New System.Drawing.Point(776, 26)
        Me.ButtonD1.Name = "ButtonD1"
        Me.ButtonD1.Size = New System.Drawing.Size(83, 26)
        Me.ButtonD1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonD1.TabIndex = 4
        Me.ButtonD1.Text = "保存参数"
        '
        'TextBoxX1
        '
        Me.TextBoxX1.Border.Class = "TextBoxBorder"
        Me.TextBoxX1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX1.Location = New System.Drawing.Point(194, 22)
        Me.TextBoxX1.Name = "TextBoxX1"
        Me.TextBoxX1.Size = New System.Drawing.Size(378, 21)
        Me.TextBoxX1.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(461, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "注:文件存放在服务器上,图片文件名以"",""号隔开,如:ItemA.png,ItemB.png,ItemC.png"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(167, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "会员端手机首页酒店展示图片:"
        '
        'TabItem4
        '
        Me.TabItem4.AttachedControl = Me.TabControlPanel4
        Me.TabItem4.GlobalItem = False
        Me.TabItem4.Name = "TabItem4"
        Me.TabItem4.Text = "首页参数信息"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.GroupBoxA2)
        Me.TabControlPanel1.Controls.Add(Me.GroupBoxA1)
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(98, 0)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Size = New System.Drawing.Size(1107, 487)
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem1
        '
        'GroupBoxA2
        '
        Me.GroupBoxA2.BackColor = System.Drawing.Color.White
        Me.GroupBoxA2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBoxA2.Controls.Add(Me.ButtonA1)
        Me.GroupBoxA2.Location = New System.Drawing.Point(3, -6)
        Me.GroupBoxA2.Name = "GroupBoxA2"
        Me.GroupBoxA2.Size = New System.Drawing.Size(1082, 57)
        Me.GroupBoxA2.TabIndex = 16
        Me.GroupBoxA2.TabStop = False
        '
        'ButtonA1
        '
        Me.ButtonA1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonA1.Location = New System.Drawing.Point(17, 17)
        Me.ButtonA1.Name = "ButtonA1"
        Me.ButtonA1.Size = New System.Drawing.Size(99, 28)
        Me.ButtonA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonA1.TabIndex = 4
        Me.ButtonA1.Text = "修改分店信息"
        '
        'GroupBoxA1
        '
        Me.GroupBoxA1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxA1.Controls.Add(Me.ListView1)
        Me.GroupBoxA1.Location = New System.Drawing.Point(3, 43)
        Me.GroupBoxA1.Name = "GroupBoxA1"
        Me.GroupBoxA1.Size = New System.Drawing.Size(1082, 350)
        Me.GroupBoxA1.TabIndex = 15
        Me.GroupBoxA1.TabStop = False
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader49, Me.ColumnHeader13, Me.ColumnHeader46, Me.ColumnHeader15, Me.ColumnHeader2, Me.ColumnHeader29})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(2, 8)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1074, 319)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 11
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "分店号"
        Me.ColumnHeader49.Width = 80
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "分店名称"
        Me.ColumnHeader13.Width = 200
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "城市"
        Me.ColumnHeader46.Width = 100
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "地址"
        Me.ColumnHeader15.Width = 250
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "相关图片"
        Me.ColumnHeader2.Width = 200
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "描述信息"
        Me.ColumnHeader29.Width = 400
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'TabItem1
        '
        Me.TabItem1.AttachedControl = Me.TabControlPanel1
        Me.TabItem1.GlobalItem = False
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "分店信息设置"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.GroupBoxB2)
        Me.TabControlPanel2.Controls.Add(Me.GroupBoxB1)
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(98, 0)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Size = New System.Drawing.Size(1107, 487)
        Me.TabControlPanel2.TabIndex = 0
        Me.TabControlPanel2.TabItem = Me.TabItem2
        '
        'GroupBoxB2
        '
        Me.GroupBoxB2.BackColor = System.Drawing.Color.White
        Me.GroupBoxB2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBoxB2.Controls.Add(Me.ComboBoxX2)
        Me.GroupBoxB2.Controls.Add(Me.Label8)
        Me.GroupBoxB2.Controls.Add(Me.ButtonB3)
        Me.GroupBoxB2.Controls.Add(Me.ButtonB2)
        Me.GroupBoxB2.Controls.Add(Me.ButtonB1)
        Me.GroupBoxB2.Location = New System.Drawing.Point(3, -6)
        Me.GroupBoxB2.Name = "GroupBoxB2"
        Me.GroupBoxB2.Size = New System.Drawing.Size(1082, 57)
        Me.GroupBoxB2.TabIndex = 17
        Me.GroupBoxB2.TabStop = False
        '
        'ComboBoxX2
        '
        Me.ComboBoxX2.DisplayMember = "Text"
        Me.ComboBoxX2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxX2.DropDownHeight = 400
        Me.ComboBoxX2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxX2.FormattingEnabled = True
        Me.ComboBoxX2.IntegralHeight = False
        Me.ComboBoxX2.ItemHeight = 15
        Me.ComboBoxX2.Location = New System.Drawing.Point(39, 21)
        Me.ComboBoxX2.Name = "ComboBoxX2"
        Me.ComboBoxX2.Size = New System.Drawing.Size(285, 21)
        Me.ComboBoxX2.TabIndex = 25
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(6, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "分店:"
        '
        'ButtonB3
        '
        Me.ButtonB3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonB3.Location = New System.Drawing.Point(552, 17)
        Me.ButtonB3.Name = "ButtonB3"
        Me.ButtonB3.Size = New System.Drawing.Size(87, 28)
        Me.ButtonB3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonB3.TabIndex = 7
        Me.ButtonB3.Text = "3.删除项目"
        '
        'ButtonB2
        '
        Me.ButtonB2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonB2.Location = New System.Drawing.Point(444, 17)
        Me.ButtonB2.Name = "ButtonB2"
        Me.ButtonB2.Size = New System.Drawing.Size(87, 28)
        Me.ButtonB2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonB2.TabIndex = 6
        Me.ButtonB2.Text = "2.修改项目"
        '
        'ButtonB1
        '
        Me.ButtonB1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonB1.Location = New System.Drawing.Point(338, 17)
        Me.ButtonB1.Name = "ButtonB1"
        Me.ButtonB1.Size = New System.Drawing.Size(87, 28)
        Me.ButtonB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonB1.TabIndex = 5
        Me.ButtonB1.Text = "1.添加项目"
        '
        'GroupBoxB1
        '
        Me.GroupBoxB1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxB1.Controls.Add(Me.ListView2)
        Me.GroupBoxB1.Location = New System.Drawing.Point(3, 43)
        Me.GroupBoxB1.Name = "GroupBoxB1"
        Me.GroupBoxB1.Size = New System.Drawing.Size(1082, 350)
        Me.GroupBoxB1.TabIndex = 16
        Me.GroupBoxB1.TabStop = False
        '
        'ListView2
        '
        Me.ListView2.AllowColumnReorder = True
        Me.ListView2.BackColor = System.Drawing.Color.White
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader3, Me.ColumnHeader1, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader19, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader11, Me.ColumnHeader18})
        Me.ListView2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(2, 8)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(1074, 319)
        Me.ListView2.SmallImageList = Me.ImageList1
        Me.ListView2.TabIndex = 11
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "创建时间"
        Me.ColumnHeader7.Width = 112
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "创建人"
        Me.ColumnHeader3.Width = 70
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "类型"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader1.Width = 42
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "状态"
        Me.ColumnHeader16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader16.Width = 42
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "序号"
        Me.ColumnHeader17.Width = 42
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "主页显示"
        Me.ColumnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader19.Width = 65
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "标题"
        Me.ColumnHeader4.Width = 200
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "相关图片"
        Me.ColumnHeader5.Width = 250
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "内容说明"
        Me.ColumnHeader6.Width = 400
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "有效截止时间"
        Me.ColumnHeader11.Width = 115
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "所属分店"
        Me.ColumnHeader18.Width = 65
        '
        'TabItem2
        '
        Me.TabItem2.AttachedControl = Me.TabControlPanel2
        Me.TabItem2.GlobalItem = False
        Me.TabItem2.Name = "TabItem2"
        Me.TabItem2.Text = "优惠活动设置"
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.Controls.Add(Me.GroupBoxC2)
        Me.TabControlPanel3.Controls.Add(Me.GroupBoxC1)
        Me.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel3.Location = New System.Drawing.Point(98, 0)
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Size = New System.Drawing.Size(1107, 487)
        Me.TabControlPanel3.TabIndex = 0
        Me.TabControlPanel3.TabItem = Me.TabItem3
        '
        'GroupBoxC2
        '
        Me.GroupBoxC2.BackColor = System.Drawing.Color.White
        Me.GroupBoxC2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBoxC2.Controls.Add(Me.ComboBoxX1)
        Me.GroupBoxC2.Controls.Add(Me.Label2)
        Me.GroupBoxC2.Controls.Add(Me.ButtonC1)
        Me.GroupBoxC2.Location = New System.Drawing.Point(3, -6)
        Me.GroupBoxC2.Name = "GroupBoxC2"
        Me.GroupBoxC2.Size = New System.Drawing.Size(1082, 57)
        Me.GroupBoxC2.TabIndex = 19
        Me.GroupBoxC2.TabStop = False
        '
        'ComboBoxX1
        '
        Me.ComboBoxX1.DisplayMember = "Text"
        Me.ComboBoxX1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxX1.DropDownHeight = 400
        Me.ComboBoxX1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxX1.FormattingEnabled = True
        Me.ComboBoxX1.IntegralHeight = False
        Me.ComboBoxX1.ItemHeight = 15
        Me.ComboBoxX1.Location = New System.Drawing.Point(39, 21)
        Me.ComboBoxX1.Name = "ComboBoxX1"
        Me.ComboBoxX1.Size = New System.Drawing.Size(285, 21)
        Me.ComboBoxX1.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "分店:"
        '
        'ButtonC1
        '
        Me.ButtonC1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonC1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonC1.Location = New System.Drawing.Point(347, 17)
        Me.ButtonC1.Name = "ButtonC1"
        Me.ButtonC1.Size = New System.Drawing.Size(98, 28)
        Me.ButtonC1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonC1.TabIndex = 5
        Me.ButtonC1.Text = "修改房型图片"
        '
        'GroupBoxC1
        '
        Me.GroupBoxC1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxC1.Controls.Add(Me.ListView3)
        Me.GroupBoxC1.Location = New System.Drawing.Point(3, 43)
        Me.GroupBoxC1.Name = "GroupBoxC1"
        Me.GroupBoxC1.Size = New System.Drawing.Size(1082, 350)
        Me.GroupBoxC1.TabIndex = 18
        Me.GroupBoxC1.TabStop = False
        '
        'ListView3
        '
        Me.ListView3.AllowColumnReorder = True
        Me.ListView3.BackColor = System.Drawing.Color.White
        Me.ListView3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader12, Me.ColumnHeader14})
        Me.ListView3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView3.HideSelection = False
        Me.ListView3.Location = New System.Drawing.Point(2, 8)
        Me.ListView3.MultiSelect = False
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(1074, 319)
        Me.ListView3.SmallImageList = Me.ImageList1
        Me.ListView3.TabIndex = 12
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "分店号"
        Me.ColumnHeader8.Width = 65
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "分店名称"
        Me.ColumnHeader9.Width = 200
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "客房类型"
        Me.ColumnHeader10.Width = 130
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "相关图片"
        Me.ColumnHeader12.Width = 150
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "描述信息"
        Me.ColumnHeader14.Width = 400
        '
        'TabItem3
        '
        Me.TabItem3.AttachedControl = Me.TabControlPanel3
        Me.TabItem3.GlobalItem = False
        Me.TabItem3.Name = "TabItem3"
        Me.TabItem3.Text = "分店房型图片"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImage = Global.HotelRoomT6.My.Resources.Resources.subtitle
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Location = New System.Drawing.Point(0, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1205, 54)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 16)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "手机APP相关参数管理"
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button2.Location = New System.Drawing.Point(599, 17)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 26)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "打 印"
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button1.Location = New System.Drawing.Point(501, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 26)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "刷新数据"
        '
        'Button3
        '
        Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button3.Location = New System.Drawing.Point(688, 17)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(78, 26)
        Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "关闭 ESC"
        '
        'frmAppConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1223, 573)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.Name = "frmAppConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "手机端信息设置"
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControlPanel4.ResumeLayout(False)
        Me.GroupBoxD1.ResumeLayout(False)
        Me.GroupBoxD1.PerformLayout()
        Me.TabControlPanel1.ResumeLayout(False)
        Me.GroupBoxA2.ResumeLayout(False)
        Me.GroupBoxA1.ResumeLayout(False)
        Me.TabControlPanel2.ResumeLayout(False)
        Me.GroupBoxB2.ResumeLayout(False)
        Me.GroupBoxB2.PerformLayout()
        Me.GroupBoxB1.ResumeLayout(False)
        Me.TabControlPanel3.ResumeLayout(False)
        Me.GroupBoxC2.ResumeLayout(False)
        Me.GroupBoxC2.PerformLayout()
        Me.GroupBoxC1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents GroupBoxA1 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader49 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents GroupBoxB1 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxA2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonA1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupBoxB2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonB3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonB2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonB1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabControlPanel3 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItem3 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents GroupBoxC2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonC1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupBoxC1 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ComboBoxX1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabControlPanel4 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItem4 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents GroupBoxD1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxX1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonD1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxX2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxX3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxX4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ComboBoxX2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TextBoxX5 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As ListViewDoubleBuffered
    Friend WithEvents ListView2 As ListViewDoubleBuffered
    Friend WithEvents ListView3 As ListViewDoubleBuffered
    Friend WithEvents TextBoxX7 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxX6 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBox2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBox3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TextBoxX8 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
