<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsumeEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ItemPanelD = New DevComponents.DotNetBar.ItemPanel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.Button9 = New DevComponents.DotNetBar.ButtonX()
        Me.Button8 = New DevComponents.DotNetBar.ButtonX()
        Me.Button7 = New DevComponents.DotNetBar.ButtonX()
        Me.Button6 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonB1 = New DevComponents.DotNetBar.ButtonX()
        Me.Button5 = New DevComponents.DotNetBar.ButtonX()
        Me.Button4 = New DevComponents.DotNetBar.ButtonX()
        Me.Button3 = New DevComponents.DotNetBar.ButtonX()
        Me.Button1 = New DevComponents.DotNetBar.ButtonX()
        Me.Button2 = New DevComponents.DotNetBar.ButtonX()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelT1 = New System.Windows.Forms.Label()
        Me.LabelT5 = New System.Windows.Forms.Label()
        Me.LabelT4 = New System.Windows.Forms.Label()
        Me.LabelT3 = New System.Windows.Forms.Label()
        Me.LabelT2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonC = New DevComponents.DotNetBar.ButtonX()
        Me.CheckBox0 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonA = New DevComponents.DotNetBar.ButtonX()
        Me.CheckBox2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBox1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.TextBox7 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBox5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBox6 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBox4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBox3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBox2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBox1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ItemPanelA = New DevComponents.DotNetBar.ItemPanel()
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemPanelC = New DevComponents.DotNetBar.ItemPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox10 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBox9 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemPanelB = New DevComponents.DotNetBar.ItemPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CheckBox3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.TextBox8 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ControlContainerItem5 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button10 = New System.Windows.Forms.Button()
        Me.ItemPanelD.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.ItemPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ItemPanelA.SuspendLayout()
        Me.ItemPanelC.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ItemPanelB.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemPanelD
        '
        '
        '
        '
        Me.ItemPanelD.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBackground2
        Me.ItemPanelD.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanelD.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBackground
        Me.ItemPanelD.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelD.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanelD.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBorder
        Me.ItemPanelD.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelD.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanelD.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelD.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanelD.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelD.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanelD.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanelD.BackgroundStyle.PaddingLeft = 3
        Me.ItemPanelD.BackgroundStyle.PaddingTop = 3
        Me.ItemPanelD.ContainerControlProcessDialogKey = True
        Me.ItemPanelD.Controls.Add(Me.Panel8)
        Me.ItemPanelD.DragDropSupport = True
        Me.ItemPanelD.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
        Me.ItemPanelD.ItemSpacing = 15
        Me.ItemPanelD.Location = New System.Drawing.Point(528, 8)
        Me.ItemPanelD.Name = "ItemPanelD"
        Me.ItemPanelD.Size = New System.Drawing.Size(120, 483)
        Me.ItemPanelD.TabIndex = 45
        Me.ItemPanelD.Text = "ItemPanelD"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me.ButtonX1)
        Me.Panel8.Controls.Add(Me.Button9)
        Me.Panel8.Controls.Add(Me.Button8)
        Me.Panel8.Controls.Add(Me.Button7)
        Me.Panel8.Controls.Add(Me.Button6)
        Me.Panel8.Controls.Add(Me.ButtonB1)
        Me.Panel8.Controls.Add(Me.Button5)
        Me.Panel8.Controls.Add(Me.Button4)
        Me.Panel8.Controls.Add(Me.Button3)
        Me.Panel8.Controls.Add(Me.Button1)
        Me.Panel8.Controls.Add(Me.Button2)
        Me.Panel8.Location = New System.Drawing.Point(6, 5)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(109, 468)
        Me.Panel8.TabIndex = 3
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(17, 405)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 19
        Me.ButtonX1.Text = "挂账补单"
        Me.ButtonX1.TextColor = System.Drawing.Color.Blue
        Me.ButtonX1.Visible = False
        '
        'Button9
        '
        Me.Button9.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button9.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button9.Location = New System.Drawing.Point(17, 364)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 26)
        Me.Button9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button9.TabIndex = 10
        Me.Button9.Text = "支付退款"
        Me.Button9.Visible = False
        '
        'Button8
        '
        Me.Button8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button8.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button8.Location = New System.Drawing.Point(17, 208)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 26)
        Me.Button8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button8.TabIndex = 9
        Me.Button8.Text = "扫码支付"
        Me.Button8.Visible = False
        '
        'Button7
        '
        Me.Button7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button7.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button7.Location = New System.Drawing.Point(17, 169)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 26)
        Me.Button7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button7.TabIndex = 8
        Me.Button7.Text = "单位挂账"
        Me.Button7.Visible = False
        '
        'Button6
        '
        Me.Button6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button6.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button6.Location = New System.Drawing.Point(17, 130)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 26)
        Me.Button6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "电子券"
        Me.Button6.Visible = False
        '
        'ButtonB1
        '
        Me.ButtonB1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonB1.Location = New System.Drawing.Point(17, 325)
        Me.ButtonB1.Name = "ButtonB1"
        Me.ButtonB1.Size = New System.Drawing.Size(75, 26)
        Me.ButtonB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonB1.TabIndex = 6
        Me.ButtonB1.Text = "会员补单"
        '
        'Button5
        '
        Me.Button5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button5.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button5.Location = New System.Drawing.Point(17, 91)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 26)
        Me.Button5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "预授权"
        Me.Button5.Visible = False
        '
        'Button4
        '
        Me.Button4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button4.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button4.Location = New System.Drawing.Point(17, 247)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 26)
        Me.Button4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "收款凭证"
        '
        'Button3
        '
        Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button3.Location = New System.Drawing.Point(17, 286)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 26)
        Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "消费凭证"
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button1.Location = New System.Drawing.Point(17, 49)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 26)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "2.保存 F1"
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button2.Location = New System.Drawing.Point(17, 13)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 26)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "1.取消 ESC"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel8
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'ItemPanel1
        '
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBackground2
        Me.ItemPanel1.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBackground
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBorder
        Me.ItemPanel1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Controls.Add(Me.Panel1)
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
        Me.ItemPanel1.Location = New System.Drawing.Point(291, 8)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(229, 150)
        Me.ItemPanel1.TabIndex = 46
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.LabelT1)
        Me.Panel1.Controls.Add(Me.LabelT5)
        Me.Panel1.Controls.Add(Me.LabelT4)
        Me.Panel1.Controls.Add(Me.LabelT3)
        Me.Panel1.Controls.Add(Me.LabelT2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(217, 143)
        Me.Panel1.TabIndex = 47
        '
        'LabelT1
        '
        Me.LabelT1.AutoSize = True
        Me.LabelT1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT1.Location = New System.Drawing.Point(82, 14)
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Size = New System.Drawing.Size(64, 12)
        Me.LabelT1.TabIndex = 9
        Me.LabelT1.Text = "当前房号:"
        '
        'LabelT5
        '
        Me.LabelT5.AutoSize = True
        Me.LabelT5.Location = New System.Drawing.Point(82, 118)
        Me.LabelT5.Name = "LabelT5"
        Me.LabelT5.Size = New System.Drawing.Size(59, 12)
        Me.LabelT5.TabIndex = 8
        Me.LabelT5.Text = "操 作 员:"
        '
        'LabelT4
        '
        Me.LabelT4.AutoSize = True
        Me.LabelT4.Location = New System.Drawing.Point(82, 92)
        Me.LabelT4.Name = "LabelT4"
        Me.LabelT4.Size = New System.Drawing.Size(119, 12)
        Me.LabelT4.TabIndex = 7
        Me.LabelT4.Text = "2001-01-01 00:00:01"
        '
        'LabelT3
        '
        Me.LabelT3.AutoSize = True
        Me.LabelT3.Location = New System.Drawing.Point(82, 66)
        Me.LabelT3.Name = "LabelT3"
        Me.LabelT3.Size = New System.Drawing.Size(59, 12)
        Me.LabelT3.TabIndex = 6
        Me.LabelT3.Text = "客房账号:"
        '
        'LabelT2
        '
        Me.LabelT2.AutoSize = True
        Me.LabelT2.Location = New System.Drawing.Point(82, 40)
        Me.LabelT2.Name = "LabelT2"
        Me.LabelT2.Size = New System.Drawing.Size(95, 12)
        Me.LabelT2.TabIndex = 5
        Me.LabelT2.Text = "SC0120130912001"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "当前房号:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "操 作 员:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "操作时间:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "客房账号:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "主单账号:"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = False
        Me.ControlContainerItem2.Control = Me.Panel1
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.ButtonC)
        Me.Panel2.Controls.Add(Me.CheckBox0)
        Me.Panel2.Controls.Add(Me.ButtonA)
        Me.Panel2.Controls.Add(Me.CheckBox2)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.TextBox7)
        Me.Panel2.Controls.Add(Me.TextBox5)
        Me.Panel2.Controls.Add(Me.TextBox6)
        Me.Panel2.Controls.Add(Me.TextBox4)
        Me.Panel2.Controls.Add(Me.TextBox3)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(264, 228)
        Me.Panel2.TabIndex = 47
        '
        'ButtonC
        '
        Me.ButtonC.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonC.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonC.Location = New System.Drawing.Point(185, 200)
        Me.ButtonC.Name = "ButtonC"
        Me.ButtonC.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonC.Size = New System.Drawing.Size(67, 24)
        Me.ButtonC.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonC.TabIndex = 21
        Me.ButtonC.Text = "更改标识"
        '
        'CheckBox0
        '
        Me.CheckBox0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox0.Enabled = False
        Me.CheckBox0.Location = New System.Drawing.Point(172, 133)
        Me.CheckBox0.Name = "CheckBox0"
        Me.CheckBox0.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox0.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox0.TabIndex = 20
        Me.CheckBox0.Text = "房吧商品"
        '
        'ButtonA
        '
        Me.ButtonA.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonA.Location = New System.Drawing.Point(174, 12)
        Me.ButtonA.Name = "ButtonA"
        Me.ButtonA.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonA.Size = New System.Drawing.Size(78, 26)
        Me.ButtonA.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonA.TabIndex = 19
        Me.ButtonA.Text = "选择项目F4"
        '
        'CheckBox2
        '
        Me.CheckBox2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(172, 107)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox2.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox2.TabIndex = 18
        Me.CheckBox2.Text = "参与积分"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(172, 159)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox1.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox1.TabIndex = 17
        Me.CheckBox1.Text = "参与库存"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox7.Border.Class = "TextBoxBorder"
        Me.TextBox7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox7.Enabled = False
        Me.TextBox7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(77, 201)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(73, 23)
        Me.TextBox7.TabIndex = 15
        Me.TextBox7.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBox7.WatermarkText = "入账金额"
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox5.Border.Class = "TextBoxBorder"
        Me.TextBox5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox5.FocusHighlightEnabled = True
        Me.TextBox5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(77, 138)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(73, 23)
        Me.TextBox5.TabIndex = 16
        Me.TextBox5.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBox5.WatermarkText = "项目价格"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox6.Border.Class = "TextBoxBorder"
        Me.TextBox6.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox6.FocusHighlightEnabled = True
        Me.TextBox6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(77, 169)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(73, 23)
        Me.TextBox6.TabIndex = 14
        Me.TextBox6.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBox6.WatermarkText = "入账数量"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox4.Border.Class = "TextBoxBorder"
        Me.TextBox4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox4.Enabled = False
        Me.TextBox4.Location = New System.Drawing.Point(77, 107)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(73, 21)
        Me.TextBox4.TabIndex = 15
        Me.TextBox4.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBox4.WatermarkText = "项目单位"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox3.Border.Class = "TextBoxBorder"
        Me.TextBox3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox3.Enabled = False
        Me.TextBox3.Location = New System.Drawing.Point(77, 76)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(175, 21)
        Me.TextBox3.TabIndex = 14
        Me.TextBox3.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBox3.WatermarkText = "项目类型"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox2.Border.Class = "TextBoxBorder"
        Me.TextBox2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(77, 45)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(175, 21)
        Me.TextBox2.TabIndex = 13
        Me.TextBox2.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBox2.WatermarkText = "入账项目名称"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox1.Border.Class = "TextBoxBorder"
        Me.TextBox1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(77, 14)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(90, 21)
        Me.TextBox1.TabIndex = 12
        Me.TextBox1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBox1.WatermarkText = "项目编号"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 205)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "入账金额:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 173)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "入账数量:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 142)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "入账单价:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "计量单位:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "项目类型:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "项目名称:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "项目编号:"
        '
        'ItemPanelA
        '
        '
        '
        '
        Me.ItemPanelA.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBackground2
        Me.ItemPanelA.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanelA.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBackground
        Me.ItemPanelA.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelA.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanelA.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBorder
        Me.ItemPanelA.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelA.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanelA.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelA.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanelA.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelA.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanelA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanelA.ContainerControlProcessDialogKey = True
        Me.ItemPanelA.Controls.Add(Me.Panel2)
        Me.ItemPanelA.DragDropSupport = True
        Me.ItemPanelA.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem3})
        Me.ItemPanelA.Location = New System.Drawing.Point(8, 8)
        Me.ItemPanelA.Name = "ItemPanelA"
        Me.ItemPanelA.Size = New System.Drawing.Size(275, 237)
        Me.ItemPanelA.TabIndex = 48
        Me.ItemPanelA.Text = "ItemPanel2"
        '
        'ControlContainerItem3
        '
        Me.ControlContainerItem3.AllowItemResize = False
        Me.ControlContainerItem3.Control = Me.Panel2
        Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        '
        'ItemPanelC
        '
        '
        '
        '
        Me.ItemPanelC.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBackground2
        Me.ItemPanelC.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanelC.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBackground
        Me.ItemPanelC.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelC.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanelC.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBorder
        Me.ItemPanelC.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelC.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanelC.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelC.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanelC.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelC.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanelC.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanelC.ContainerControlProcessDialogKey = True
        Me.ItemPanelC.Controls.Add(Me.Panel3)
        Me.ItemPanelC.DragDropSupport = True
        Me.ItemPanelC.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem4})
        Me.ItemPanelC.Location = New System.Drawing.Point(8, 345)
        Me.ItemPanelC.Name = "ItemPanelC"
        Me.ItemPanelC.Size = New System.Drawing.Size(512, 146)
        Me.ItemPanelC.TabIndex = 49
        Me.ItemPanelC.Text = "ItemPanel3"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Button10)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.TextBox10)
        Me.Panel3.Controls.Add(Me.TextBox9)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Location = New System.Drawing.Point(3, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(506, 134)
        Me.Panel3.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(220, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(197, 12)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "(付款单号或记账流水号或项目状态)"
        '
        'TextBox10
        '
        Me.TextBox10.Border.Class = "TextBoxBorder"
        Me.TextBox10.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox10.FocusHighlightEnabled = True
        Me.TextBox10.Location = New System.Drawing.Point(77, 48)
        Me.TextBox10.Multiline = True
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox10.Size = New System.Drawing.Size(421, 80)
        Me.TextBox10.TabIndex = 17
        Me.TextBox10.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBox10.WatermarkText = "入账项目描述信息"
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox9.Border.Class = "TextBoxBorder"
        Me.TextBox9.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox9.FocusHighlightEnabled = True
        Me.TextBox9.Location = New System.Drawing.Point(77, 16)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(140, 21)
        Me.TextBox9.TabIndex = 16
        Me.TextBox9.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBox9.WatermarkText = "付款单号或账项流水号"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 12)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "备注说明:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "项目单号:"
        '
        'ControlContainerItem4
        '
        Me.ControlContainerItem4.AllowItemResize = False
        Me.ControlContainerItem4.Control = Me.Panel3
        Me.ControlContainerItem4.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem4.Name = "ControlContainerItem4"
        '
        'ItemPanelB
        '
        '
        '
        '
        Me.ItemPanelB.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBackground2
        Me.ItemPanelB.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanelB.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBackground
        Me.ItemPanelB.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelB.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanelB.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBorder
        Me.ItemPanelB.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelB.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanelB.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelB.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanelB.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelB.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanelB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanelB.ContainerControlProcessDialogKey = True
        Me.ItemPanelB.Controls.Add(Me.Panel4)
        Me.ItemPanelB.DragDropSupport = True
        Me.ItemPanelB.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem5})
        Me.ItemPanelB.Location = New System.Drawing.Point(8, 251)
        Me.ItemPanelB.Name = "ItemPanelB"
        Me.ItemPanelB.Size = New System.Drawing.Size(275, 88)
        Me.ItemPanelB.TabIndex = 50
        Me.ItemPanelB.Text = "ItemPanel4"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.CheckBox3)
        Me.Panel4.Controls.Add(Me.TextBox8)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.ComboBox1)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Location = New System.Drawing.Point(3, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(264, 75)
        Me.Panel4.TabIndex = 0
        '
        'CheckBox3
        '
        Me.CheckBox3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Location = New System.Drawing.Point(189, 48)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox3.Size = New System.Drawing.Size(66, 20)
        Me.CheckBox3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox3.TabIndex = 19
        Me.CheckBox3.Text = "预授权"
        Me.CheckBox3.TextColor = System.Drawing.Color.Blue
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox8.Border.Class = "TextBoxBorder"
        Me.TextBox8.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox8.FocusHighlightEnabled = True
        Me.TextBox8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(77, 48)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(73, 23)
        Me.TextBox8.TabIndex = 18
        Me.TextBox8.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBox8.WatermarkText = "付款金额"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 12)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "付款金额:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DisplayMember = "Text"
        Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.ItemHeight = 15
        Me.ComboBox1.Location = New System.Drawing.Point(77, 16)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(176, 21)
        Me.ComboBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBox1.TabIndex = 17
        Me.ComboBox1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBox1.WatermarkText = "选择付款方式"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 12)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "付款方式:"
        '
        'ControlContainerItem5
        '
        Me.ControlContainerItem5.AllowItemResize = False
        Me.ControlContainerItem5.Control = Me.Panel4
        Me.ControlContainerItem5.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem5.Name = "ControlContainerItem5"
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'Button10
        '
        Me.Button10.CausesValidation = False
        Me.Button10.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button10.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Location = New System.Drawing.Point(429, 13)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(69, 25)
        Me.Button10.TabIndex = 51
        Me.Button10.TabStop = False
        Me.Button10.Text = "手动已结"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'frmConsumeEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(655, 501)
        Me.Controls.Add(Me.ItemPanelB)
        Me.Controls.Add(Me.ItemPanelC)
        Me.Controls.Add(Me.ItemPanelA)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Controls.Add(Me.ItemPanelD)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConsumeEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "入账操作"
        Me.ItemPanelD.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.ItemPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ItemPanelA.ResumeLayout(False)
        Me.ItemPanelC.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ItemPanelB.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private components As System.ComponentModel.IContainer
End Class
