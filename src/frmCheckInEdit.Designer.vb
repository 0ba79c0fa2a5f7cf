Partial Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ItemPanel20 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.CheckBox9 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.CheckBox7 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX
        Me.Label40 = New System.Windows.Forms.Label
        Me.LabelT4 = New System.Windows.Forms.Label
        Me.LabelT3 = New System.Windows.Forms.Label
        Me.LabelT2 = New System.Windows.Forms.Label
        Me.LabelT1 = New System.Windows.Forms.Label
        Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ItemRoom2 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ButtonR4 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX9 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX6 = New DevComponents.DotNetBar.ButtonX
        Me.Button13 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.ItemPanel22 = New DevComponents.DotNetBar.ItemPanel
        Me.LabelR4 = New DevComponents.DotNetBar.LabelItem
        Me.LabelR5 = New DevComponents.DotNetBar.LabelItem
        Me.ItemPanel14 = New DevComponents.DotNetBar.ItemPanel
        Me.LabelR1 = New DevComponents.DotNetBar.LabelItem
        Me.LabelR2 = New DevComponents.DotNetBar.LabelItem
        Me.ItemPanel21 = New DevComponents.DotNetBar.ItemPanel
        Me.LabelR3 = New DevComponents.DotNetBar.LabelItem
        Me.TextBox3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBox2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ControlContainerItem6 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ItemRoom1 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.ButTime2 = New DevComponents.DotNetBar.ButtonX
        Me.TextBox1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.DateTime4 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.DateTime3 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.DateTime2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButTime1 = New DevComponents.DotNetBar.ButtonX
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ItemRoom3 = New DevComponents.DotNetBar.ItemPanel
        Me.CheckBox1 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBox2 = New DevComponents.DotNetBar.CheckBoxItem
        Me.ItemPanel15 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.ButtonX10 = New DevComponents.DotNetBar.ButtonX
        Me.Button12 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX8 = New DevComponents.DotNetBar.ButtonX
        Me.Button11 = New DevComponents.DotNetBar.ButtonX
        Me.Button10 = New DevComponents.DotNetBar.ButtonX
        Me.Button9 = New DevComponents.DotNetBar.ButtonX
        Me.Button8 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonR3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonR2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonR1 = New DevComponents.DotNetBar.ButtonX
        Me.Button7 = New DevComponents.DotNetBar.ButtonX
        Me.Button6 = New DevComponents.DotNetBar.ButtonX
        Me.Button5 = New DevComponents.DotNetBar.ButtonX
        Me.Button4 = New DevComponents.DotNetBar.ButtonX
        Me.Button3 = New DevComponents.DotNetBar.ButtonX
        Me.Button1 = New DevComponents.DotNetBar.ButtonX
        Me.Button2 = New DevComponents.DotNetBar.ButtonX
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl
        Me.TabControlRoom1 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LabelBN = New System.Windows.Forms.Label
        Me.LabelT5 = New System.Windows.Forms.Label
        Me.LabelT0 = New System.Windows.Forms.Label
        Me.LabelWX = New System.Windows.Forms.Label
        Me.ButtonP3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonP2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonA1 = New DevComponents.DotNetBar.ButtonX
        Me.ItemPanel9 = New DevComponents.DotNetBar.ItemPanel
        Me.ComboBoxA2 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ItemPanel8 = New DevComponents.DotNetBar.ItemPanel
        Me.ComboBoxB2 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ItemPanel6 = New DevComponents.DotNetBar.ItemPanel
        Me.ComboBoxB1 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ComboBoxB3 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ItemPanel5 = New DevComponents.DotNetBar.ItemPanel
        Me.ComboBoxA1 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ComboBoxA3 = New DevComponents.DotNetBar.ComboBoxItem
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TextBoxB4 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label21 = New System.Windows.Forms.Label
        Me.TextBoxB3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextBoxB2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxB1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.DateTimeB = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.TextBoxA4 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBoxA3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBoxA2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxA1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.DateTimeA = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ButtonF3 = New DevComponents.DotNetBar.ButtonX
        Me.Label50 = New System.Windows.Forms.Label
        Me.TextBoxMB7 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.ButtonS1 = New DevComponents.DotNetBar.ButtonX
        Me.ComboBox8 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.ButtonP1 = New DevComponents.DotNetBar.ButtonX
        Me.ItemPanel23 = New DevComponents.DotNetBar.ItemPanel
        Me.ComboBox2 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ComboBox7 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ComboBox5 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ComboBox3 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ComboBox4 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX
        Me.Label46 = New System.Windows.Forms.Label
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX
        Me.Label47 = New System.Windows.Forms.Label
        Me.TextBoxM8 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label45 = New System.Windows.Forms.Label
        Me.TextBoxM7 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBoxM9 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label44 = New System.Windows.Forms.Label
        Me.ItemPanel4 = New DevComponents.DotNetBar.ItemPanel
        Me.ComboBox1 = New DevComponents.DotNetBar.ComboBoxItem
        Me.ComboBox6 = New DevComponents.DotNetBar.ComboBoxItem
        Me.Label43 = New System.Windows.Forms.Label
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.Label42 = New System.Windows.Forms.Label
        Me.TextBoxM6 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxM11 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxM5 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label28 = New System.Windows.Forms.Label
        Me.TextBoxM10 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label27 = New System.Windows.Forms.Label
        Me.TextBoxM2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxM3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxM1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxM4 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateTime1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.TextBoxMB5 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.LabelX4 = New System.Windows.Forms.Label
        Me.LabelX3 = New System.Windows.Forms.Label
        Me.LabelX2 = New System.Windows.Forms.Label
        Me.LabelX1 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.ControlContainerItem5 = New DevComponents.DotNetBar.ControlContainerItem
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.LabelRoomA2 = New System.Windows.Forms.Label
        Me.LabelRoomA1 = New System.Windows.Forms.Label
        Me.LabelA1 = New System.Windows.Forms.Label
        Me.CheckBox8 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ItemPanel13 = New DevComponents.DotNetBar.ItemPanel
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.ComboBoxS1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.TextBoxMB6 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label48 = New System.Windows.Forms.Label
        Me.DateTimeMB2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.DateTimeMB1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.IntInputMB2 = New DevComponents.Editors.IntegerInput
        Me.IntInputMB1 = New DevComponents.Editors.IntegerInput
        Me.ItemPanel12 = New DevComponents.DotNetBar.ItemPanel
        Me.ComboBoxMB1 = New DevComponents.DotNetBar.ComboBoxItem
        Me.TextBoxMB3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBoxMB2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBoxMB4 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBoxMB1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label11 = New System.Windows.Forms.Label
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.LabelV4 = New System.Windows.Forms.Label
        Me.LabelV3 = New System.Windows.Forms.Label
        Me.LabelV2 = New System.Windows.Forms.Label
        Me.LabelV1 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.编辑排房信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.删除排房信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.设置为主账房ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.刷新排房信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.读身份证ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.读身份证同住1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.读身份证同住2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuperTabItem5 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem
        Me.ItemRoom4 = New DevComponents.DotNetBar.ItemPanel
        Me.CheckBox5 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBox6 = New DevComponents.DotNetBar.CheckBoxItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.ButtonX7 = New DevComponents.DotNetBar.ButtonX
        Me.LabelAG2 = New System.Windows.Forms.Label
        Me.LabelAG1 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.ControlContainerItem7 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ItemPanel7 = New DevComponents.DotNetBar.ItemPanel
        Me.CheckBox3 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBox4 = New DevComponents.DotNetBar.CheckBoxItem
        Me.ItemPanel10 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.TextBoxP1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.ComboBoxP1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label51 = New System.Windows.Forms.Label
        Me.ControlContainerItem8 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ListView1 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ListView2 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ItemPanel20.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ItemRoom2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ItemRoom1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DateTime4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemPanel15.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.TabControlRoom1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DateTimeB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.SuperTabControlPanel5.SuspendLayout()
        Me.ItemPanel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.DateTimeMB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeMB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IntInputMB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IntInputMB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemPanel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ItemPanel1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.ItemPanel10.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemPanel20
        '
        Me.ItemPanel20.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.ItemPanel20.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel20.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.ItemPanel20.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel20.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel20.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.ItemPanel20.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel20.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel20.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel20.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel20.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel20.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel20.ContainerControlProcessDialogKey = True
        Me.ItemPanel20.Controls.Add(Me.Panel3)
        Me.ItemPanel20.DragDropSupport = True
        Me.ItemPanel20.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem4})
        Me.ItemPanel20.Location = New System.Drawing.Point(681, 569)
        Me.ItemPanel20.Name = "ItemPanel20"
        Me.ItemPanel20.Size = New System.Drawing.Size(208, 123)
        Me.ItemPanel20.TabIndex = 48
        Me.ItemPanel20.Text = "ItemPanel20"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.CheckBox9)
        Me.Panel3.Controls.Add(Me.CheckBox7)
        Me.Panel3.Controls.Add(Me.ButtonX4)
        Me.Panel3.Controls.Add(Me.Label40)
        Me.Panel3.Controls.Add(Me.LabelT4)
        Me.Panel3.Controls.Add(Me.LabelT3)
        Me.Panel3.Controls.Add(Me.LabelT2)
        Me.Panel3.Controls.Add(Me.LabelT1)
        Me.Panel3.Location = New System.Drawing.Point(3, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(201, 112)
        Me.Panel3.TabIndex = 36
        '
        'CheckBox9
        '
        Me.CheckBox9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox9.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.CheckBox9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox9.Location = New System.Drawing.Point(135, 56)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(63, 19)
        Me.CheckBox9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.CheckBox9.TabIndex = 121
        Me.CheckBox9.Text = "保密房"
        Me.CheckBox9.TextColor = System.Drawing.Color.Blue
        '
        'CheckBox7
        '
        Me.CheckBox7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox7.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.CheckBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox7.Location = New System.Drawing.Point(116, 31)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(82, 19)
        Me.CheckBox7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.CheckBox7.TabIndex = 120
        Me.CheckBox7.Text = "担保订单"
        Me.CheckBox7.TextColor = System.Drawing.Color.Red
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonX4.Location = New System.Drawing.Point(140, 4)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(59, 20)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX4.TabIndex = 39
        Me.ButtonX4.Text = "复制单号"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 32)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(35, 12)
        Me.Label40.TabIndex = 38
        Me.Label40.Text = "状态:"
        '
        'LabelT4
        '
        Me.LabelT4.AutoSize = True
        Me.LabelT4.Location = New System.Drawing.Point(3, 57)
        Me.LabelT4.Name = "LabelT4"
        Me.LabelT4.Size = New System.Drawing.Size(77, 12)
        Me.LabelT4.TabIndex = 37
        Me.LabelT4.Text = "接待: 操作员"
        '
        'LabelT3
        '
        Me.LabelT3.AutoSize = True
        Me.LabelT3.Location = New System.Drawing.Point(3, 83)
        Me.LabelT3.Name = "LabelT3"
        Me.LabelT3.Size = New System.Drawing.Size(137, 12)
        Me.LabelT3.TabIndex = 36
        Me.LabelT3.Text = "登记: 2013-09-05 13:26"
        '
        'LabelT2
        '
        Me.LabelT2.AutoSize = True
        Me.LabelT2.Location = New System.Drawing.Point(39, 32)
        Me.LabelT2.Name = "LabelT2"
        Me.LabelT2.Size = New System.Drawing.Size(35, 12)
        Me.LabelT2.TabIndex = 35
        Me.LabelT2.Text = "状态:"
        '
        'LabelT1
        '
        Me.LabelT1.AutoSize = True
        Me.LabelT1.Location = New System.Drawing.Point(3, 9)
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Size = New System.Drawing.Size(131, 12)
        Me.LabelT1.TabIndex = 34
        Me.LabelT1.Text = "单号: D00120130905001"
        '
        'ControlContainerItem4
        '
        Me.ControlContainerItem4.AllowItemResize = False
        Me.ControlContainerItem4.Control = Me.Panel3
        Me.ControlContainerItem4.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem4.Name = "ControlContainerItem4"
        '
        'ItemRoom2
        '
        Me.ItemRoom2.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.ItemRoom2.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemRoom2.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.ItemRoom2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom2.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemRoom2.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.ItemRoom2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom2.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemRoom2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom2.BackgroundStyle.BorderRightWidth = 1
        Me.ItemRoom2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom2.BackgroundStyle.BorderTopWidth = 1
        Me.ItemRoom2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemRoom2.ContainerControlProcessDialogKey = True
        Me.ItemRoom2.Controls.Add(Me.Panel2)
        Me.ItemRoom2.DragDropSupport = True
        Me.ItemRoom2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem6})
        Me.ItemRoom2.Location = New System.Drawing.Point(681, 145)
        Me.ItemRoom2.Name = "ItemRoom2"
        Me.ItemRoom2.Size = New System.Drawing.Size(208, 221)
        Me.ItemRoom2.TabIndex = 47
        Me.ItemRoom2.Text = "ItemPanel19"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.ButtonR4)
        Me.Panel2.Controls.Add(Me.ButtonX9)
        Me.Panel2.Controls.Add(Me.ButtonX6)
        Me.Panel2.Controls.Add(Me.Button13)
        Me.Panel2.Controls.Add(Me.ButtonX2)
        Me.Panel2.Controls.Add(Me.ItemPanel22)
        Me.Panel2.Controls.Add(Me.ItemPanel14)
        Me.Panel2.Controls.Add(Me.ItemPanel21)
        Me.Panel2.Controls.Add(Me.TextBox3)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(201, 214)
        Me.Panel2.TabIndex = 0
        '
        'ButtonR4
        '
        Me.ButtonR4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonR4.Enabled = False
        Me.ButtonR4.Location = New System.Drawing.Point(155, 7)
        Me.ButtonR4.Name = "ButtonR4"
        Me.ButtonR4.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonR4.Size = New System.Drawing.Size(43, 25)
        Me.ButtonR4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonR4.TabIndex = 53
        Me.ButtonR4.Text = "换房"
        '
        'ButtonX9
        '
        Me.ButtonX9.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX9.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX9.Enabled = False
        Me.ButtonX9.Location = New System.Drawing.Point(119, 180)
        Me.ButtonX9.Name = "ButtonX9"
        Me.ButtonX9.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonX9.Size = New System.Drawing.Size(79, 26)
        Me.ButtonX9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX9.TabIndex = 46
        Me.ButtonX9.Text = "住房价格"
        '
        'ButtonX6
        '
        Me.ButtonX6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX6.Enabled = False
        Me.ButtonX6.Location = New System.Drawing.Point(5, 180)
        Me.ButtonX6.Name = "ButtonX6"
        Me.ButtonX6.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonX6.Size = New System.Drawing.Size(111, 26)
        Me.ButtonX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX6.TabIndex = 45
        Me.ButtonX6.Text = "价格应用同型房"
        '
        'Button13
        '
        Me.Button13.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button13.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button13.Enabled = False
        Me.Button13.Location = New System.Drawing.Point(119, 144)
        Me.Button13.Name = "Button13"
        Me.Button13.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.Button13.Size = New System.Drawing.Size(79, 25)
        Me.Button13.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button13.TabIndex = 45
        Me.Button13.Text = "权限改价格"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Enabled = False
        Me.ButtonX2.Location = New System.Drawing.Point(119, 109)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonX2.Size = New System.Drawing.Size(79, 25)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX2.TabIndex = 44
        Me.ButtonX2.Text = "折扣类型F5"
        '
        'ItemPanel22
        '
        Me.ItemPanel22.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ItemPanel22.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel22.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel22.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.ItemPanel22.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel22.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel22.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel22.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel22.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel22.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel22.BackgroundStyle.PaddingBottom = 2
        Me.ItemPanel22.BackgroundStyle.PaddingLeft = 2
        Me.ItemPanel22.BackgroundStyle.PaddingRight = 2
        Me.ItemPanel22.BackgroundStyle.PaddingTop = 2
        Me.ItemPanel22.ContainerControlProcessDialogKey = True
        Me.ItemPanel22.DragDropSupport = True
        Me.ItemPanel22.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelR4, Me.LabelR5})
        Me.ItemPanel22.Location = New System.Drawing.Point(51, 75)
        Me.ItemPanel22.Margin = New System.Windows.Forms.Padding(0)
        Me.ItemPanel22.Name = "ItemPanel22"
        Me.ItemPanel22.Size = New System.Drawing.Size(147, 23)
        Me.ItemPanel22.TabIndex = 43
        Me.ItemPanel22.Text = "ItemPanel22"
        '
        'LabelR4
        '
        Me.LabelR4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelR4.Name = "LabelR4"
        Me.LabelR4.Text = "365"
        Me.LabelR4.Width = 60
        '
        'LabelR5
        '
        Me.LabelR5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelR5.Name = "LabelR5"
        Me.LabelR5.Width = 80
        '
        'ItemPanel14
        '
        Me.ItemPanel14.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ItemPanel14.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel14.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel14.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.ItemPanel14.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel14.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel14.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel14.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel14.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel14.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel14.BackgroundStyle.PaddingLeft = 4
        Me.ItemPanel14.BackgroundStyle.PaddingTop = 2
        Me.ItemPanel14.ContainerControlProcessDialogKey = True
        Me.ItemPanel14.DragDropSupport = True
        Me.ItemPanel14.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelR1, Me.LabelR2})
        Me.ItemPanel14.Location = New System.Drawing.Point(51, 7)
        Me.ItemPanel14.Name = "ItemPanel14"
        Me.ItemPanel14.Size = New System.Drawing.Size(105, 25)
        Me.ItemPanel14.TabIndex = 41
        Me.ItemPanel14.Text = "ItemPanel14"
        '
        'LabelR1
        '
        Me.LabelR1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelR1.Name = "LabelR1"
        Me.LabelR1.Text = "8201"
        Me.LabelR1.Width = 60
        '
        'LabelR2
        '
        Me.LabelR2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelR2.Name = "LabelR2"
        Me.LabelR2.Text = "入住"
        Me.LabelR2.Width = 35
        '
        'ItemPanel21
        '
        Me.ItemPanel21.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ItemPanel21.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel21.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel21.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.ItemPanel21.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel21.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel21.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel21.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel21.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel21.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel21.BackgroundStyle.PaddingLeft = 4
        Me.ItemPanel21.BackgroundStyle.PaddingTop = 3
        Me.ItemPanel21.ContainerControlProcessDialogKey = True
        Me.ItemPanel21.DragDropSupport = True
        Me.ItemPanel21.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelR3})
        Me.ItemPanel21.Location = New System.Drawing.Point(51, 42)
        Me.ItemPanel21.Name = "ItemPanel21"
        Me.ItemPanel21.Size = New System.Drawing.Size(147, 23)
        Me.ItemPanel21.TabIndex = 42
        Me.ItemPanel21.Text = "ItemPanel21"
        '
        'LabelR3
        '
        Me.LabelR3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelR3.Name = "LabelR3"
        Me.LabelR3.Text = "豪华大床房"
        Me.LabelR3.Width = 140
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox3.Border.Class = "TextBoxBorder"
        Me.TextBox3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox3.FocusHighlightEnabled = True
        Me.TextBox3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(51, 145)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(65, 23)
        Me.TextBox3.TabIndex = 40
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox2.Border.Class = "TextBoxBorder"
        Me.TextBox2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox2.FocusHighlightEnabled = True
        Me.TextBox2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(51, 110)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(65, 23)
        Me.TextBox2.TabIndex = 39
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 150)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 12)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "服务费:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(3, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 12)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "销售价:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 12)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "门市价:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 12)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "房型:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "房号:"
        '
        'ControlContainerItem6
        '
        Me.ControlContainerItem6.AllowItemResize = False
        Me.ControlContainerItem6.Control = Me.Panel2
        Me.ControlContainerItem6.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem6.Name = "ControlContainerItem6"
        '
        'ItemRoom1
        '
        Me.ItemRoom1.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.ItemRoom1.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemRoom1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.ItemRoom1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemRoom1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.ItemRoom1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemRoom1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemRoom1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemRoom1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemRoom1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemRoom1.ContainerControlProcessDialogKey = True
        Me.ItemRoom1.Controls.Add(Me.Panel1)
        Me.ItemRoom1.DragDropSupport = True
        Me.ItemRoom1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
        Me.ItemRoom1.Location = New System.Drawing.Point(681, 3)
        Me.ItemRoom1.Name = "ItemRoom1"
        Me.ItemRoom1.Size = New System.Drawing.Size(208, 134)
        Me.ItemRoom1.TabIndex = 46
        Me.ItemRoom1.Text = "ItemPanel17"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.LabelX5)
        Me.Panel1.Controls.Add(Me.ButTime2)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.DateTime4)
        Me.Panel1.Controls.Add(Me.DateTime3)
        Me.Panel1.Controls.Add(Me.DateTime2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ButTime1)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(201, 127)
        Me.Panel1.TabIndex = 0
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.White
        Me.LabelX5.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX5.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX5.BackgroundStyle.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.LabelX5.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX5.BackgroundStyle.BorderLeftWidth = 1
        Me.LabelX5.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX5.BackgroundStyle.BorderRightWidth = 1
        Me.LabelX5.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX5.BackgroundStyle.BorderTopWidth = 1
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelX5.Location = New System.Drawing.Point(79, 97)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(35, 23)
        Me.LabelX5.TabIndex = 38
        Me.LabelX5.Text = "天"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ButTime2
        '
        Me.ButTime2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButTime2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButTime2.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButTime2.Location = New System.Drawing.Point(155, 97)
        Me.ButTime2.Name = "ButTime2"
        Me.ButTime2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButTime2.Size = New System.Drawing.Size(43, 23)
        Me.ButTime2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButTime2.TabIndex = 36
        Me.ButTime2.Text = "-"
        '
        'TextBox1
        '
        Me.TextBox1.Border.Class = "TextBoxBorder"
        Me.TextBox1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(38, 97)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(42, 23)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()

    End Sub
End Class
