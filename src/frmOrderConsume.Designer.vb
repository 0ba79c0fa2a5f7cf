Imports DevComponents.DotNetBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrderConsume
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrderConsume))
        Me.ItemPanelD = New DevComponents.DotNetBar.ItemPanel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.CheckBoxD = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ButtonF5 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonF4 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB0 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonF2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonF1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB10 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB7 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB9 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB8 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB4 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB6 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB5 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB2 = New DevComponents.DotNetBar.ButtonX
        Me.Button3 = New DevComponents.DotNetBar.ButtonX
        Me.Button2 = New DevComponents.DotNetBar.ButtonX
        Me.Button1 = New DevComponents.DotNetBar.ButtonX
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LabelA7 = New System.Windows.Forms.Label
        Me.LabelA3 = New System.Windows.Forms.Label
        Me.LabelA2 = New System.Windows.Forms.Label
        Me.LabelA1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem
        Me.Label3 = New System.Windows.Forms.Label
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ButtonT3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonT2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonT1 = New DevComponents.DotNetBar.ButtonX
        Me.TextBoxA2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxA1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.ListViewT1 = New ListViewDoubleBuffered
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.ListViewT2 = New ListViewDoubleBuffered
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.ListViewT0 = New ListViewDoubleBuffered
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader
        Me.SuperTabItem5 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel6 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.ListViewT3 = New ListViewDoubleBuffered
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader50 = New System.Windows.Forms.ColumnHeader
        Me.SuperTabItem6 = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.ListViewT5 = New ListViewDoubleBuffered
        Me.ColumnHeader55 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader56 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader57 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader58 = New System.Windows.Forms.ColumnHeader
        Me.ItemPanel6 = New DevComponents.DotNetBar.ItemPanel
        Me.ListViewT4 = New ListViewDoubleBuffered
        Me.ColumnHeader51 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader52 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader53 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader54 = New System.Windows.Forms.ColumnHeader
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem
        Me.CheckBox1 = New DevComponents.DotNetBar.CheckBoxItem
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonSub1 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonSub2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonSub3 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonSub4 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonSub5 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItemP = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonSelA = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonSelB = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItemZZ = New DevComponents.DotNetBar.ButtonItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ListView1 = New ListViewDoubleBuffered
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ButtonR6 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonR4 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonR3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonR2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonR1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonR5 = New DevComponents.DotNetBar.ButtonX
        Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem
        Me.TextBoxA3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.ItemPanel4 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.ButtonV1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonF3 = New DevComponents.DotNetBar.ButtonX
        Me.LabelA4 = New System.Windows.Forms.Label
        Me.LabelA6 = New System.Windows.Forms.Label
        Me.LabelA5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ControlContainerItem5 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ItemPanel5 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.LabelT3 = New System.Windows.Forms.Label
        Me.LabelT2 = New System.Windows.Forms.Label
        Me.LabelT1 = New System.Windows.Forms.Label
        Me.ControlContainerItem6 = New DevComponents.DotNetBar.ControlContainerItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ItemPaneTX = New DevComponents.DotNetBar.ItemPanel
        Me.PanelTX = New System.Windows.Forms.Panel
        Me.LabelTX = New System.Windows.Forms.Label
        Me.ButtonTX = New DevComponents.DotNetBar.ButtonX
        Me.Label5 = New System.Windows.Forms.Label
        Me.ControlContainerItem7 = New DevComponents.DotNetBar.ControlContainerItem
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolDay = New DevComponents.DotNetBar.ExpandablePanel
        Me.ListViewD = New ListViewDoubleBuffered
        Me.ColumnHeader59 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader60 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader61 = New System.Windows.Forms.ColumnHeader
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.ItemPanelD.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.ItemPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ItemPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.SuperTabControlPanel5.SuspendLayout()
        Me.SuperTabControlPanel6.SuspendLayout()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ItemPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ItemPanel4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.ItemPanel5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ItemPaneTX.SuspendLayout()
        Me.PanelTX.SuspendLayout()
        Me.ToolDay.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemPanelD
        '
        '
        '
        '
        Me.ItemPanelD.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanelD.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanelD.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanelD.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanelD.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanelD.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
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
        Me.ItemPanelD.Location = New System.Drawing.Point(906, 4)
        Me.ItemPanelD.Name = "ItemPanelD"
        Me.ItemPanelD.Size = New System.Drawing.Size(111, 702)
        Me.ItemPanelD.TabIndex = 46
        Me.ItemPanelD.Text = "ItemPanelD"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me.CheckBoxD)
        Me.Panel8.Controls.Add(Me.ButtonF5)
        Me.Panel8.Controls.Add(Me.ButtonF4)
        Me.Panel8.Controls.Add(Me.ButtonB0)
        Me.Panel8.Controls.Add(Me.ButtonF2)
        Me.Panel8.Controls.Add(Me.ButtonF1)
        Me.Panel8.Controls.Add(Me.ButtonB10)
        Me.Panel8.Controls.Add(Me.ButtonB7)
        Me.Panel8.Controls.Add(Me.ButtonB9)
        Me.Panel8.Controls.Add(Me.ButtonB8)
        Me.Panel8.Controls.Add(Me.ButtonB4)
        Me.Panel8.Controls.Add(Me.ButtonB6)
        Me.Panel8.Controls.Add(Me.ButtonB5)
        Me.Panel8.Controls.Add(Me.ButtonB3)
        Me.Panel8.Controls.Add(Me.ButtonB1)
        Me.Panel8.Controls.Add(Me.ButtonB2)
        Me.Panel8.Controls.Add(Me.Button3)
        Me.Panel8.Controls.Add(Me.Button2)
        Me.Panel8.Controls.Add(Me.Button1)
        Me.Panel8.Location = New System.Drawing.Point(6, 5)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(101, 693)
        Me.Panel8.TabIndex = 3
        '
        'CheckBoxD
        '
        Me.CheckBoxD.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxD.Enabled = False
        Me.CheckBoxD.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBoxD.Location = New System.Drawing.Point(12, 662)
        Me.CheckBoxD.Name = "CheckBoxD"
        Me.CheckBoxD.Size = New System.Drawing.Size(79, 20)
        Me.CheckBoxD.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.CheckBoxD.TabIndex = 20
        Me.CheckBoxD.Text = "日期统计"
        Me.CheckBoxD.TextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'ButtonF5
        '
        Me.ButtonF5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonF5.AutoExpandOnClick = True
        Me.ButtonF5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonF5.Enabled = False
        Me.ButtonF5.Location = New System.Drawing.Point(13, 192)
        Me.ButtonF5.Name = "ButtonF5"
        Me.ButtonF5.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonF5.Size = New System.Drawing.Size(75, 26)
        Me.ButtonF5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonF5.TabIndex = 19
        Me.ButtonF5.Text = "恢复取消"
        Me.ButtonF5.TextColor = System.Drawing.Color.Red
        Me.ButtonF5.Visible = False
        '
        'ButtonF4
        '
        Me.ButtonF4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonF4.AutoExpandOnClick = True
        Me.ButtonF4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonF4.Enabled = False
        Me.ButtonF4.Location = New System.Drawing.Point(13, 214)
        Me.ButtonF4.Name = "ButtonF4"
        Me.ButtonF4.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonF4.Size = New System.Drawing.Size(75, 26)
        Me.ButtonF4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonF4.TabIndex = 18
        Me.ButtonF4.Text = "结账补单"
        Me.ButtonF4.TextColor = System.Drawing.Color.Red
        '
        'ButtonB0
        '
        Me.ButtonB0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB0.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB0.Enabled = False
        Me.ButtonB0.Location = New System.Drawing.Point(13, 307)
        Me.ButtonB0.Name = "ButtonB0"
        Me.ButtonB0.Size = New System.Drawing.Size(75, 26)
        Me.ButtonB0.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB0.TabIndex = 17
        Me.ButtonB0.Text = "批量入账"
        '
        'ButtonF2
        '
        Me.ButtonF2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonF2.AutoExpandOnClick = True
        Me.ButtonF2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonF2.Enabled = False
        Me.ButtonF2.Location = New System.Drawing.Point(13, 178)
        Me.ButtonF2.Name = "ButtonF2"
        Me.ButtonF2.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonF2.Size = New System.Drawing.Size(75, 26)
        Me.ButtonF2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonF2.TabIndex = 15
        Me.ButtonF2.Text = "付款调整"
        Me.ButtonF2.TextColor = System.Drawing.Color.Red
        '
        'ButtonF1
        '
        Me.ButtonF1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonF1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonF1.Enabled = False
        Me.ButtonF1.Location = New System.Drawing.Point(13, 142)
        Me.ButtonF1.Name = "ButtonF1"
        Me.ButtonF1.Size = New System.Drawing.Size(75, 26)
        Me.ButtonF1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonF1.TabIndex = 14
        Me.ButtonF1.Text = "结账返单"
        Me.ButtonF1.TextColor = System.Drawing.Color.Red
        '
        'ButtonB10
        '
        Me.ButtonB10.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB10.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB10.Enabled = False
        Me.ButtonB10.Location = New System.Drawing.Point(13, 623)
        Me.ButtonB10.Name = "ButtonB10"
        Me.ButtonB10.Size = New System.Drawing.Size(75, 26)
        Me.ButtonB10.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB10.TabIndex = 13
        Me.ButtonB10.Text = "部分结账"
        Me.ButtonB10.TextColor = System.Drawing.Color.Red
        Me.ButtonB10.Tooltip = "将已勾选的账目部分结账"
        Me.ButtonB10.Visible = False
        '
        'ButtonB7
        '
        Me.ButtonB7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB7.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB7.Enabled = False
        Me.ButtonB7.Location = New System.Drawing.Point(13, 519)
        Me.ButtonB7.Name = "ButtonB7"
        Me.ButtonB7.Size = New System.Drawing.Size(75, 26)
        Me.ButtonB7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB7.TabIndex = 12
        Me.ButtonB7.Text = "转 账"
        Me.ButtonB7.Tooltip = "将已勾选的账目转账"
        '
        'ButtonB9
        '
        Me.ButtonB9.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB9.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB9.Location = New System.Drawing.Point(13, 589)
        Me.ButtonB9.Name = "ButtonB9"
        Me.ButtonB9.Size = New System.Drawing.Size(75, 26)
        Me.ButtonB9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB9.TabIndex = 11
        Me.ButtonB9.Text = "查看明细"
        '
        'ButtonB8
        '
        Me.ButtonB8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB8.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB8.Location = New System.Drawing.Point(13, 554)
        Me.ButtonB8.Name = "ButtonB8"
        Me.ButtonB8.Size = New System.Drawing.Size(75, 26)
        Me.ButtonB8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB8.TabIndex = 10
        Me.ButtonB8.Text = "查看账项"
        '
        'ButtonB4
        '
        Me.ButtonB4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB4.Enabled = False
        Me.ButtonB4.Location = New System.Drawing.Point(13, 414)
        Me.ButtonB4.Name = "ButtonB4"
        Me.ButtonB4.Size = New System.Drawing.Size(75, 26)
        Me.ButtonB4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB4.TabIndex = 9
        Me.ButtonB4.Text = "拆分账项"
        Me.ButtonB4.Tooltip = "将选择行的账目拆分"
        '
        'ButtonB6
        '
        Me.ButtonB6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB6.Enabled = False
        Me.ButtonB6.Location = New System.Drawing.Point(13, 484)
        Me.ButtonB6.Name = "ButtonB6"
        Me.ButtonB6.Size = New System.Drawing.Size(75, 26)
        Me.ButtonB6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB6.TabIndex = 8
        Me.ButtonB6.Text = "删 除"
        Me.ButtonB6.TextColor = System.Drawing.Color.Red
        Me.ButtonB6.Tooltip = "删除选择行的账目"
        '
        'ButtonB5
        '
        Me.ButtonB5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB5.Enabled = False
        Me.ButtonB5.Location = New System.Drawing.Point(13, 449)
        Me.ButtonB5.Name = "ButtonB5"
        Me.ButtonB5.Size = New System.Drawing.Size(75, 26)
        Me.ButtonB5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB5.TabIndex = 7
        Me.ButtonB5.Text = "冲 账"
        Me.ButtonB5.TextColor = System.Drawing.Color.Red
        Me.ButtonB5.Tooltip = "选择行的账目冲账"
        '
        'ButtonB3
        '
        Me.ButtonB3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB3.Enabled = False
        Me.ButtonB3.Location = New System.Drawing.Point(13, 379)
        Me.ButtonB3.Name = "ButtonB3"
        Me.ButtonB3.Size = New System.Drawing.Size(75, 26)
        Me.ButtonB3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB3.TabIndex = 6
        Me.ButtonB3.Text = " 现付入账"
        '
        'ButtonB1
        '
        Me.ButtonB1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB1.Enabled = False
        Me.ButtonB1.Location = New System.Drawing.Point(13, 271)
        Me.ButtonB1.Name = "ButtonB1"
        Me.ButtonB1.Size = New System.Drawing.Size(75, 26)
        Me.ButtonB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB1.TabIndex = 5
        Me.ButtonB1.Text = "费用入账"
        '
        'ButtonB2
        '
        Me.ButtonB2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB2.Enabled = False
        Me.ButtonB2.Location = New System.Drawing.Point(13, 343)
        Me.ButtonB2.Name = "ButtonB2"
        Me.ButtonB2.Size = New System.Drawing.Size(75, 26)
        Me.ButtonB2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonB2.TabIndex = 4
        Me.ButtonB2.Text = "预付款 F2"
        '
        'Button3
        '
        Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button3.Location = New System.Drawing.Point(13, 91)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 26)
        Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "3.结账凭证"
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(13, 52)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 26)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "2.离店结账"
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button1.Location = New System.Drawing.Point(13, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 26)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "1.关闭 ESC"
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
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
        Me.ItemPanel1.Location = New System.Drawing.Point(2, 3)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(212, 70)
        Me.ItemPanel1.TabIndex = 47
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.LabelA7)
        Me.Panel1.Controls.Add(Me.LabelA3)
        Me.Panel1.Controls.Add(Me.LabelA2)
        Me.Panel1.Controls.Add(Me.LabelA1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(206, 65)
        Me.Panel1.TabIndex = 48
        '
        'LabelA7
        '
        Me.LabelA7.AutoSize = True
        Me.LabelA7.Location = New System.Drawing.Point(124, 27)
        Me.LabelA7.Name = "LabelA7"
        Me.LabelA7.Size = New System.Drawing.Size(35, 12)
        Me.LabelA7.TabIndex = 8
        Me.LabelA7.Text = "状态:"
        '
        'LabelA3
        '
        Me.LabelA3.AutoSize = True
        Me.LabelA3.Location = New System.Drawing.Point(40, 47)
        Me.LabelA3.Name = "LabelA3"
        Me.LabelA3.Size = New System.Drawing.Size(35, 12)
        Me.LabelA3.TabIndex = 7
        Me.LabelA3.Text = "宾客:"
        '
        'LabelA2
        '
        Me.LabelA2.AutoSize = True
        Me.LabelA2.Location = New System.Drawing.Point(40, 27)
        Me.LabelA2.Name = "LabelA2"
        Me.LabelA2.Size = New System.Drawing.Size(35, 12)
        Me.LabelA2.TabIndex = 3
        Me.LabelA2.Text = "状态:"
        '
        'LabelA1
        '
        Me.LabelA1.AutoSize = True
        Me.LabelA1.Location = New System.Drawing.Point(40, 9)
        Me.LabelA1.Name = "LabelA1"
        Me.LabelA1.Size = New System.Drawing.Size(29, 12)
        Me.LabelA1.TabIndex = 2
        Me.LabelA1.Text = "单号"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "状态:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "单号:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "宾客:"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = False
        Me.ControlContainerItem2.Control = Me.Panel1
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "客源:"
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
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem3})
        Me.ItemPanel2.Location = New System.Drawing.Point(651, 3)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(250, 70)
        Me.ItemPanel2.TabIndex = 48
        Me.ItemPanel2.Text = "ItemPanel2"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.ButtonT3)
        Me.Panel2.Controls.Add(Me.ButtonT2)
        Me.Panel2.Controls.Add(Me.ButtonT1)
        Me.Panel2.Controls.Add(Me.TextBoxA2)
        Me.Panel2.Controls.Add(Me.TextBoxA1)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Location = New System.Drawing.Point(3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(243, 64)
        Me.Panel2.TabIndex = 48
        '
        'ButtonT3
        '
        Me.ButtonT3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonT3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonT3.Location = New System.Drawing.Point(110, 36)
        Me.ButtonT3.Name = "ButtonT3"
        Me.ButtonT3.Size = New System.Drawing.Size(128, 26)
        Me.ButtonT3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonT3.TabIndex = 6
        Me.ButtonT3.Text = "预授权明细查询"
        '
        'ButtonT2
        '
        Me.ButtonT2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonT2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonT2.Location = New System.Drawing.Point(176, 5)
        Me.ButtonT2.Name = "ButtonT2"
        Me.ButtonT2.Size = New System.Drawing.Size(62, 26)
        Me.ButtonT2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonT2.TabIndex = 5
        Me.ButtonT2.Text = "开票明细"
        '
        'ButtonT1
        '
        Me.ButtonT1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonT1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonT1.Location = New System.Drawing.Point(110, 5)
        Me.ButtonT1.Name = "ButtonT1"
        Me.ButtonT1.Size = New System.Drawing.Size(62, 26)
        Me.ButtonT1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonT1.TabIndex = 4
        Me.ButtonT1.Text = "新开发票"
        '
        'TextBoxA2
        '
        Me.TextBoxA2.BackColor = System.Drawing.Color.WhiteSmoke
        '
        '
        '
        Me.TextBoxA2.Border.Class = "TextBoxBorder"
        Me.TextBoxA2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxA2.Location = New System.Drawing.Point(53, 38)
        Me.TextBoxA2.Name = "TextBoxA2"
        Me.TextBoxA2.ReadOnly = True
        Me.TextBoxA2.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxA2.TabIndex = 3
        '
        'TextBoxA1
        '
        Me.TextBoxA1.BackColor = System.Drawing.Color.WhiteSmoke
        '
        '
        '
        Me.TextBoxA1.Border.Class = "TextBoxBorder"
        Me.TextBoxA1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxA1.Location = New System.Drawing.Point(53, 7)
        Me.TextBoxA1.Name = "TextBoxA1"
        Me.TextBoxA1.ReadOnly = True
        Me.TextBoxA1.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxA1.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(5, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "预授权:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(5, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "已开票:"
        '
        'ControlContainerItem3
        '
        Me.ControlContainerItem3.AllowItemResize = False
        Me.ControlContainerItem3.Control = Me.Panel2
        Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        '
        'SuperTabControl1
        '
        Me.SuperTabControl1.BackColor = System.Drawing.Color.Transparent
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
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel5)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel6)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel3)
        Me.SuperTabControl1.Location = New System.Drawing.Point(2, 285)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = False
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(899, 420)
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SuperTabControl1.TabIndex = 49
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2, Me.SuperTabItem3, Me.SuperTabItem6, Me.SuperTabItem5, Me.CheckBox1, Me.ButtonItem3, Me.ButtonItemP, Me.ButtonSelA, Me.ButtonSelB, Me.ButtonItemZZ})
        Me.SuperTabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.BoldDocument
        Me.SuperTabControl1.TabVerticalSpacing = 5
        Me.SuperTabControl1.Text = "SuperTabControl1"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.ListViewT1)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(899, 392)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        '
        'ListViewT1
        '
        Me.ListViewT1.AllowColumnReorder = True
        Me.ListViewT1.BackColor = System.Drawing.Color.White
        Me.ListViewT1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewT1.CheckBoxes = True
        Me.ListViewT1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader17, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader18, Me.ColumnHeader20, Me.ColumnHeader19})
        Me.ListViewT1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewT1.FullRowSelect = True
        Me.ListViewT1.GridLines = True
        Me.ListViewT1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewT1.HideSelection = False
        Me.ListViewT1.Location = New System.Drawing.Point(1, 1)
        Me.ListViewT1.MultiSelect = False
        Me.ListViewT1.Name = "ListViewT1"
        Me.ListViewT1.Size = New System.Drawing.Size(897, 389)
        Me.ListViewT1.SmallImageList = Me.ImageList1
        Me.ListViewT1.TabIndex = 10
        Me.ListViewT1.UseCompatibleStateImageBehavior = False
        Me.ListViewT1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "日期时间"
        Me.ColumnHeader11.Width = 135
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "房号"
        Me.ColumnHeader17.Width = 45
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "账目名称"
        Me.ColumnHeader12.Width = 90
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "费用金额"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 64
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "付款金额"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader14.Width = 64
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "付款方式"
        Me.ColumnHeader15.Width = 74
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "账目单号"
        Me.ColumnHeader16.Width = 72
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "操作员"
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "V"
        Me.ColumnHeader20.Width = 22
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "备注说明"
        Me.ColumnHeader19.Width = 250
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "RowM.png")
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "账目明细"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.ListViewT2)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(899, 392)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
        '
        'ListViewT2
        '
        Me.ListViewT2.AllowColumnReorder = True
        Me.ListViewT2.BackColor = System.Drawing.Color.White
        Me.ListViewT2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewT2.CheckBoxes = True
        Me.ListViewT2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader39, Me.ColumnHeader40})
        Me.ListViewT2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewT2.FullRowSelect = True
        Me.ListViewT2.GridLines = True
        Me.ListViewT2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewT2.HideSelection = False
        Me.ListViewT2.Location = New System.Drawing.Point(1, 1)
        Me.ListViewT2.MultiSelect = False
        Me.ListViewT2.Name = "ListViewT2"
        Me.ListViewT2.Size = New System.Drawing.Size(897, 389)
        Me.ListViewT2.SmallImageList = Me.ImageList1
        Me.ListViewT2.TabIndex = 11
        Me.ListViewT2.UseCompatibleStateImageBehavior = False
        Me.ListViewT2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "日期时间"
        Me.ColumnHeader31.Width = 135
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "房号"
        Me.ColumnHeader32.Width = 45
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "账目名称"
        Me.ColumnHeader33.Width = 90
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "费用金额"
        Me.ColumnHeader34.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader34.Width = 64
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "付款金额"
        Me.ColumnHeader35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader35.Width = 64
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "付款方式"
        Me.ColumnHeader36.Width = 64
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "账目单号"
        Me.ColumnHeader37.Width = 72
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "操作员"
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "V"
        Me.ColumnHeader39.Width = 22
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "备注说明"
        Me.ColumnHeader40.Width = 260
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "已结账目"
        '
        'SuperTabControlPanel5
        '
        Me.SuperTabControlPanel5.Controls.Add(Me.ListViewT0)
        Me.SuperTabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel5.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        Me.SuperTabControlPanel5.Size = New System.Drawing.Size(899, 420)
        Me.SuperTabControlPanel5.TabIndex = 0
        Me.SuperTabControlPanel5.TabItem = Me.SuperTabItem5
        '
        'ListViewT0
        '
        Me.ListViewT0.AllowColumnReorder = True
        Me.ListViewT0.BackColor = System.Drawing.Color.White
        Me.ListViewT0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewT0.CheckBoxes = True
        Me.ListViewT0.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21, Me.ColumnHeader27, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30})
        Me.ListViewT0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewT0.FullRowSelect = True
        Me.ListViewT0.GridLines = True
        Me.ListViewT0.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewT0.HideSelection = False
        Me.ListViewT0.Location = New System.Drawing.Point(1, 1)
        Me.ListViewT0.MultiSelect = False
        Me.ListViewT0.Name = "ListViewT0"
        Me.ListViewT0.Size = New System.Drawing.Size(897, 389)
        Me.ListViewT0.SmallImageList = Me.ImageList1
        Me.ListViewT0.TabIndex = 11
        Me.ListViewT0.UseCompatibleStateImageBehavior = False
        Me.ListViewT0.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "日期时间"
        Me.ColumnHeader21.Width = 135
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "房号"
        Me.ColumnHeader27.Width = 45
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "账目名称"
        Me.ColumnHeader22.Width = 90
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "费用金额"
        Me.ColumnHeader23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader23.Width = 64
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "付款金额"
        Me.ColumnHeader24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader24.Width = 64
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "付款方式"
        Me.ColumnHeader25.Width = 64
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "账目单号"
        Me.ColumnHeader26.Width = 72
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "操作员"
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "V"
        Me.ColumnHeader29.Width = 22
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "备注说明"
        Me.ColumnHeader30.Width = 260
        '
        'SuperTabItem5
        '
        Me.SuperTabItem5.AttachedControl = Me.SuperTabControlPanel5
        Me.SuperTabItem5.GlobalItem = False
        Me.SuperTabItem5.Name = "SuperTabItem5"
        Me.SuperTabItem5.Text = "所有明细"
        '
        'SuperTabControlPanel6
        '
        Me.SuperTabControlPanel6.Controls.Add(Me.ListViewT3)
        Me.SuperTabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel6.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel6.Name = "SuperTabControlPanel6"
        Me.SuperTabControlPanel6.Size = New System.Drawing.Size(899, 420)
        Me.SuperTabControlPanel6.TabIndex = 0
        Me.SuperTabControlPanel6.TabItem = Me.SuperTabItem6
        '
        'ListViewT3
        '
        Me.ListViewT3.AllowColumnReorder = True
        Me.ListViewT3.BackColor = System.Drawing.Color.White
        Me.ListViewT3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewT3.CheckBoxes = True
        Me.ListViewT3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader41, Me.ColumnHeader42, Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader47, Me.ColumnHeader48, Me.ColumnHeader49, Me.ColumnHeader50})
        Me.ListViewT3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewT3.FullRowSelect = True
        Me.ListViewT3.GridLines = True
        Me.ListViewT3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewT3.HideSelection = False
        Me.ListViewT3.Location = New System.Drawing.Point(1, 1)
        Me.ListViewT3.MultiSelect = False
        Me.ListViewT3.Name = "ListViewT3"
        Me.ListViewT3.Size = New System.Drawing.Size(897, 389)
        Me.ListViewT3.SmallImageList = Me.ImageList1
        Me.ListViewT3.TabIndex = 11
        Me.ListViewT3.UseCompatibleStateImageBehavior = False
        Me.ListViewT3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "日期时间"
        Me.ColumnHeader41.Width = 135
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "房号"
        Me.ColumnHeader42.Width = 45
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "账目名称"
        Me.ColumnHeader43.Width = 90
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "费用金额"
        Me.ColumnHeader44.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader44.Width = 64
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "付款金额"
        Me.ColumnHeader45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader45.Width = 64
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "付款方式"
        Me.ColumnHeader46.Width = 64
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "账目单号"
        Me.ColumnHeader47.Width = 72
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "操作员"
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "V"
        Me.ColumnHeader49.Width = 22
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "备注说明"
        Me.ColumnHeader50.Width = 260
        '
        'SuperTabItem6
        '
        Me.SuperTabItem6.AttachedControl = Me.SuperTabControlPanel6
        Me.SuperTabItem6.GlobalItem = False
        Me.SuperTabItem6.Name = "SuperTabItem6"
        Me.SuperTabItem6.Text = "付款明细"
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Controls.Add(Me.ListViewT5)
        Me.SuperTabControlPanel3.Controls.Add(Me.ItemPanel6)
        Me.SuperTabControlPanel3.Controls.Add(Me.ListViewT4)
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(899, 420)
        Me.SuperTabControlPanel3.TabIndex = 0
        Me.SuperTabControlPanel3.TabItem = Me.SuperTabItem3
        '
        'ListViewT5
        '
        Me.ListViewT5.AllowColumnReorder = True
        Me.ListViewT5.BackColor = System.Drawing.Color.White
        Me.ListViewT5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewT5.CheckBoxes = True
        Me.ListViewT5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader55, Me.ColumnHeader56, Me.ColumnHeader57, Me.ColumnHeader58})
        Me.ListViewT5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewT5.FullRowSelect = True
        Me.ListViewT5.GridLines = True
        Me.ListViewT5.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewT5.HideSelection = False
        Me.ListViewT5.Location = New System.Drawing.Point(373, 1)
        Me.ListViewT5.MultiSelect = False
        Me.ListViewT5.Name = "ListViewT5"
        Me.ListViewT5.Size = New System.Drawing.Size(525, 389)
        Me.ListViewT5.SmallImageList = Me.ImageList1
        Me.ListViewT5.TabIndex = 14
        Me.ListViewT5.UseCompatibleStateImageBehavior = False
        Me.ListViewT5.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "项目名称"
        Me.ColumnHeader55.Width = 145
        '
        'ColumnHeader56
        '
        Me.ColumnHeader56.Text = "数量"
        Me.ColumnHeader56.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader56.Width = 50
        '
        'ColumnHeader57
        '
        Me.ColumnHeader57.Text = "费用金额"
        Me.ColumnHeader57.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader57.Width = 70
        '
        'ColumnHeader58
        '
        Me.ColumnHeader58.Text = "付款金额"
        Me.ColumnHeader58.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader58.Width = 70
        '
        'ItemPanel6
        '
        '
        '
        '
        Me.ItemPanel6.BackgroundStyle.BackColor = System.Drawing.Color.White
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
        Me.ItemPanel6.DragDropSupport = True
        Me.ItemPanel6.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel6.Location = New System.Drawing.Point(358, -1)
        Me.ItemPanel6.Name = "ItemPanel6"
        Me.ItemPanel6.Size = New System.Drawing.Size(14, 419)
        Me.ItemPanel6.TabIndex = 13
        Me.ItemPanel6.Text = "ItemPanel6"
        '
        'ListViewT4
        '
        Me.ListViewT4.AllowColumnReorder = True
        Me.ListViewT4.BackColor = System.Drawing.Color.White
        Me.ListViewT4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewT4.CheckBoxes = True
        Me.ListViewT4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader51, Me.ColumnHeader52, Me.ColumnHeader53, Me.ColumnHeader54})
        Me.ListViewT4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewT4.FullRowSelect = True
        Me.ListViewT4.GridLines = True
        Me.ListViewT4.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewT4.HideSelection = False
        Me.ListViewT4.Location = New System.Drawing.Point(1, 1)
        Me.ListViewT4.MultiSelect = False
        Me.ListViewT4.Name = "ListViewT4"
        Me.ListViewT4.Size = New System.Drawing.Size(356, 389)
        Me.ListViewT4.SmallImageList = Me.ImageList1
        Me.ListViewT4.TabIndex = 12
        Me.ListViewT4.UseCompatibleStateImageBehavior = False
        Me.ListViewT4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader51
        '
        Me.ColumnHeader51.Text = "项目类型"
        Me.ColumnHeader51.Width = 138
        '
        'ColumnHeader52
        '
        Me.ColumnHeader52.Text = "数量"
        Me.ColumnHeader52.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader52.Width = 50
        '
        'ColumnHeader53
        '
        Me.ColumnHeader53.Text = "费用金额"
        Me.ColumnHeader53.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader53.Width = 70
        '
        'ColumnHeader54
        '
        Me.ColumnHeader54.Text = "付款金额"
        Me.ColumnHeader54.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader54.Width = 70
        '
        'SuperTabItem3
        '
        Me.SuperTabItem3.AttachedControl = Me.SuperTabControlPanel3
        Me.SuperTabItem3.GlobalItem = False
        Me.SuperTabItem3.Name = "SuperTabItem3"
        Me.SuperTabItem3.Text = "项目统计"
        '
        'CheckBox1
        '
        Me.CheckBox1.BeginGroup = True
        Me.CheckBox1.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "仅显示当前选择客房的账目列表"
        Me.CheckBox1.TextColor = System.Drawing.Color.Blue
        '
        'ButtonItem3
        '
        Me.ButtonItem3.BeginGroup = True
        Me.ButtonItem3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonSub1, Me.ButtonSub2, Me.ButtonSub3, Me.ButtonSub4, Me.ButtonSub5})
        Me.ButtonItem3.SubItemsExpandWidth = 20
        Me.ButtonItem3.Text = "排序"
        '
        'ButtonSub1
        '
        Me.ButtonSub1.Checked = True
        Me.ButtonSub1.Name = "ButtonSub1"
        Me.ButtonSub1.OptionGroup = "LVPX"
        Me.ButtonSub1.Text = "流水排序"
        '
        'ButtonSub2
        '
        Me.ButtonSub2.Name = "ButtonSub2"
        Me.ButtonSub2.OptionGroup = "LVPX"
        Me.ButtonSub2.Text = "日期排序"
        '
        'ButtonSub3
        '
        Me.ButtonSub3.Name = "ButtonSub3"
        Me.ButtonSub3.OptionGroup = "LVPX"
        Me.ButtonSub3.Text = "房号排序"
        '
        'ButtonSub4
        '
        Me.ButtonSub4.Name = "ButtonSub4"
        Me.ButtonSub4.OptionGroup = "LVPX"
        Me.ButtonSub4.Text = "项目名称"
        '
        'ButtonSub5
        '
        Me.ButtonSub5.Name = "ButtonSub5"
        Me.ButtonSub5.OptionGroup = "LVPX"
        Me.ButtonSub5.Text = "项目类别"
        '
        'ButtonItemP
        '
        Me.ButtonItemP.ForeColor = System.Drawing.Color.Red
        Me.ButtonItemP.Name = "ButtonItemP"
        Me.ButtonItemP.Text = "在住房价"
        '
        'ButtonSelA
        '
        Me.ButtonSelA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonSelA.FixedSize = New System.Drawing.Size(45, 0)
        Me.ButtonSelA.Name = "ButtonSelA"
        Me.ButtonSelA.Text = " 全选 "
        '
        'ButtonSelB
        '
        Me.ButtonSelB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonSelB.FixedSize = New System.Drawing.Size(45, 0)
        Me.ButtonSelB.Name = "ButtonSelB"
        Me.ButtonSelB.Text = " 反选"
        '
        'ButtonItemZZ
        '
        Me.ButtonItemZZ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonItemZZ.ForeColor = System.Drawing.Color.Red
        Me.ButtonItemZZ.Name = "ButtonItemZZ"
        Me.ButtonItemZZ.Text = " 账目转出"
        Me.ButtonItemZZ.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListView1)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 109)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(801, 170)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader2, Me.ColumnHeader10})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(2, 8)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(797, 160)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 10
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "房号"
        Me.ColumnHeader1.Width = 65
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "姓名"
        Me.ColumnHeader3.Width = 70
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "入住时间"
        Me.ColumnHeader4.Width = 82
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "退房时间"
        Me.ColumnHeader5.Width = 82
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "天数"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 50
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "状态"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 40
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "房价"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 55
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "方式"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader9.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "房型"
        Me.ColumnHeader2.Width = 99
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "提醒"
        Me.ColumnHeader10.Width = 189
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
        Me.ItemPanel3.DragDropSupport = True
        Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem4})
        Me.ItemPanel3.Location = New System.Drawing.Point(808, 115)
        Me.ItemPanel3.Name = "ItemPanel3"
        Me.ItemPanel3.Size = New System.Drawing.Size(93, 163)
        Me.ItemPanel3.TabIndex = 51
        Me.ItemPanel3.Text = "ItemPanel3"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.ButtonR6)
        Me.Panel3.Controls.Add(Me.ButtonR4)
        Me.Panel3.Controls.Add(Me.ButtonR3)
        Me.Panel3.Controls.Add(Me.ButtonR2)
        Me.Panel3.Controls.Add(Me.ButtonR1)
        Me.Panel3.Controls.Add(Me.ButtonR5)
        Me.Panel3.Location = New System.Drawing.Point(3, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(87, 158)
        Me.Panel3.TabIndex = 48
        '
        'ButtonR6
        '
        Me.ButtonR6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonR6.Location = New System.Drawing.Point(6, 96)
        Me.ButtonR6.Name = "ButtonR6"
        Me.ButtonR6.Size = New System.Drawing.Size(75, 26)
        Me.ButtonR6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonR6.TabIndex = 18
        Me.ButtonR6.Text = "客房凭证"
        '
        'ButtonR4
        '
        Me.ButtonR4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonR4.Enabled = False
        Me.ButtonR4.Location = New System.Drawing.Point(6, 126)
        Me.ButtonR4.Name = "ButtonR4"
        Me.ButtonR4.Size = New System.Drawing.Size(75, 26)
        Me.ButtonR4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonR4.TabIndex = 5
        Me.ButtonR4.Text = " 拆分联房"
        Me.ButtonR4.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        Me.ButtonR4.Tooltip = "将已勾选的房间拆分联房"
        '
        'ButtonR3
        '
        Me.ButtonR3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonR3.Enabled = False
        Me.ButtonR3.Location = New System.Drawing.Point(6, 66)
        Me.ButtonR3.Name = "ButtonR3"
        Me.ButtonR3.Size = New System.Drawing.Size(75, 26)
        Me.ButtonR3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonR3.TabIndex = 4
        Me.ButtonR3.Text = " 3.资 料"
        Me.ButtonR3.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ButtonR2
        '
        Me.ButtonR2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonR2.Enabled = False
        Me.ButtonR2.Location = New System.Drawing.Point(6, 36)
        Me.ButtonR2.Name = "ButtonR2"
        Me.ButtonR2.Size = New System.Drawing.Size(75, 26)
        Me.ButtonR2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonR2.TabIndex = 3
        Me.ButtonR2.Text = " 2.全 退"
        Me.ButtonR2.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ButtonR1
        '
        Me.ButtonR1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonR1.Enabled = False
        Me.ButtonR1.Location = New System.Drawing.Point(6, 6)
        Me.ButtonR1.Name = "ButtonR1"
        Me.ButtonR1.Size = New System.Drawing.Size(75, 26)
        Me.ButtonR1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonR1.TabIndex = 2
        Me.ButtonR1.Text = " 1.退 房"
        Me.ButtonR1.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left
        '
        'ButtonR5
        '
        Me.ButtonR5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonR5.Location = New System.Drawing.Point(6, 30)
        Me.ButtonR5.Name = "ButtonR5"
        Me.ButtonR5.Size = New System.Drawing.Size(75, 26)
        Me.ButtonR5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonR5.TabIndex = 6
        Me.ButtonR5.Text = "恢复入住"
        Me.ButtonR5.TextColor = System.Drawing.Color.Blue
        Me.ButtonR5.Visible = False
        '
        'ControlContainerItem4
        '
        Me.ControlContainerItem4.AllowItemResize = False
        Me.ControlContainerItem4.Control = Me.Panel3
        Me.ControlContainerItem4.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem4.Name = "ControlContainerItem4"
        '
        'TextBoxA3
        '
        Me.TextBoxA3.BackColor = System.Drawing.Color.WhiteSmoke
        '
        '
        '
        Me.TextBoxA3.Border.Class = "TextBoxBorder"
        Me.TextBoxA3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA3.Location = New System.Drawing.Point(220, 77)
        Me.TextBoxA3.Multiline = True
        Me.TextBoxA3.Name = "TextBoxA3"
        Me.TextBoxA3.ReadOnly = True
        Me.TextBoxA3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxA3.Size = New System.Drawing.Size(642, 34)
        Me.TextBoxA3.TabIndex = 3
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
        Me.ItemPanel4.DragDropSupport = True
        Me.ItemPanel4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem5})
        Me.ItemPanel4.Location = New System.Drawing.Point(220, 3)
        Me.ItemPanel4.Name = "ItemPanel4"
        Me.ItemPanel4.Size = New System.Drawing.Size(425, 70)
        Me.ItemPanel4.TabIndex = 52
        Me.ItemPanel4.Text = "ItemPanel4"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.ButtonV1)
        Me.Panel4.Controls.Add(Me.ButtonX1)
        Me.Panel4.Controls.Add(Me.ButtonF3)
        Me.Panel4.Controls.Add(Me.LabelA4)
        Me.Panel4.Controls.Add(Me.LabelA6)
        Me.Panel4.Controls.Add(Me.LabelA5)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Location = New System.Drawing.Point(3, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(417, 65)
        Me.Panel4.TabIndex = 48
        '
        'ButtonV1
        '
        Me.ButtonV1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonV1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonV1.Location = New System.Drawing.Point(348, 39)
        Me.ButtonV1.Name = "ButtonV1"
        Me.ButtonV1.Size = New System.Drawing.Size(69, 24)
        Me.ButtonV1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonV1.TabIndex = 18
        Me.ButtonV1.Text = "会员充值"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Enabled = False
        Me.ButtonX1.Location = New System.Drawing.Point(303, 2)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(114, 22)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX1.TabIndex = 16
        Me.ButtonX1.Text = "应到未到 NoShow"
        Me.ButtonX1.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonX1.Visible = False
        '
        'ButtonF3
        '
        Me.ButtonF3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonF3.Location = New System.Drawing.Point(342, 38)
        Me.ButtonF3.Name = "ButtonF3"
        Me.ButtonF3.Size = New System.Drawing.Size(75, 26)
        Me.ButtonF3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonF3.TabIndex = 15
        Me.ButtonF3.Text = "保存备注"
        Me.ButtonF3.TextColor = System.Drawing.Color.Red
        Me.ButtonF3.Visible = False
        '
        'LabelA4
        '
        Me.LabelA4.AutoSize = True
        Me.LabelA4.Location = New System.Drawing.Point(42, 7)
        Me.LabelA4.Name = "LabelA4"
        Me.LabelA4.Size = New System.Drawing.Size(35, 12)
        Me.LabelA4.TabIndex = 6
        Me.LabelA4.Text = "客源:"
        '
        'LabelA6
        '
        Me.LabelA6.AutoSize = True
        Me.LabelA6.Location = New System.Drawing.Point(42, 47)
        Me.LabelA6.Name = "LabelA6"
        Me.LabelA6.Size = New System.Drawing.Size(35, 12)
        Me.LabelA6.TabIndex = 9
        Me.LabelA6.Text = "协议:"
        '
        'LabelA5
        '
        Me.LabelA5.AutoSize = True
        Me.LabelA5.Location = New System.Drawing.Point(42, 27)
        Me.LabelA5.Name = "LabelA5"
        Me.LabelA5.Size = New System.Drawing.Size(35, 12)
        Me.LabelA5.TabIndex = 8
        Me.LabelA5.Text = "会员:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 12)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "协议:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "会员:"
        '
        'ControlContainerItem5
        '
        Me.ControlContainerItem5.AllowItemResize = False
        Me.ControlContainerItem5.Control = Me.Panel4
        Me.ControlContainerItem5.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem5.Name = "ControlContainerItem5"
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
        Me.ItemPanel5.DragDropSupport = True
        Me.ItemPanel5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem6})
        Me.ItemPanel5.Location = New System.Drawing.Point(2, 77)
        Me.ItemPanel5.Name = "ItemPanel5"
        Me.ItemPanel5.Size = New System.Drawing.Size(212, 34)
        Me.ItemPanel5.TabIndex = 53
        Me.ItemPanel5.Text = "ItemPanel5"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.LabelT3)
        Me.Panel5.Controls.Add(Me.LabelT2)
        Me.Panel5.Controls.Add(Me.LabelT1)
        Me.Panel5.Location = New System.Drawing.Point(3, 2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(206, 27)
        Me.Panel5.TabIndex = 48
        '
        'LabelT3
        '
        Me.LabelT3.AutoSize = True
        Me.LabelT3.Location = New System.Drawing.Point(146, 9)
        Me.LabelT3.Name = "LabelT3"
        Me.LabelT3.Size = New System.Drawing.Size(35, 12)
        Me.LabelT3.TabIndex = 2
        Me.LabelT3.Text = "已退:"
        '
        'LabelT2
        '
        Me.LabelT2.AutoSize = True
        Me.LabelT2.Location = New System.Drawing.Point(76, 9)
        Me.LabelT2.Name = "LabelT2"
        Me.LabelT2.Size = New System.Drawing.Size(47, 12)
        Me.LabelT2.TabIndex = 1
        Me.LabelT2.Text = "总房数:"
        '
        'LabelT1
        '
        Me.LabelT1.AutoSize = True
        Me.LabelT1.Location = New System.Drawing.Point(5, 9)
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Size = New System.Drawing.Size(35, 12)
        Me.LabelT1.TabIndex = 0
        Me.LabelT1.Text = "主付:"
        '
        'ControlContainerItem6
        '
        Me.ControlContainerItem6.AllowItemResize = False
        Me.ControlContainerItem6.Control = Me.Panel5
        Me.ControlContainerItem6.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem6.Name = "ControlContainerItem6"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'ItemPaneTX
        '
        Me.ItemPaneTX.BackColor = System.Drawing.Color.MediumBlue
        '
        '
        '
        Me.ItemPaneTX.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPaneTX.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPaneTX.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPaneTX.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPaneTX.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPaneTX.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPaneTX.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPaneTX.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPaneTX.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPaneTX.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPaneTX.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPaneTX.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPaneTX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPaneTX.ContainerControlProcessDialogKey = True
        Me.ItemPaneTX.Controls.Add(Me.PanelTX)
        Me.ItemPaneTX.DragDropSupport = True
        Me.ItemPaneTX.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem7})
        Me.ItemPaneTX.Location = New System.Drawing.Point(220, 2)
        Me.ItemPaneTX.Name = "ItemPaneTX"
        Me.ItemPaneTX.Size = New System.Drawing.Size(425, 10)
        Me.ItemPaneTX.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPaneTX.TabIndex = 54
        Me.ItemPaneTX.Text = "ItemPaneTX"
        Me.ItemPaneTX.Visible = False
        '
        'PanelTX
        '
        Me.PanelTX.BackColor = System.Drawing.Color.PeachPuff
        Me.PanelTX.Controls.Add(Me.LabelTX)
        Me.PanelTX.Controls.Add(Me.ButtonTX)
        Me.PanelTX.Controls.Add(Me.Label5)
        Me.PanelTX.Location = New System.Drawing.Point(3, 2)
        Me.PanelTX.Name = "PanelTX"
        Me.PanelTX.Size = New System.Drawing.Size(415, 66)
        Me.PanelTX.TabIndex = 0
        '
        'LabelTX
        '
        Me.LabelTX.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTX.ForeColor = System.Drawing.Color.Navy
        Me.LabelTX.Location = New System.Drawing.Point(9, 30)
        Me.LabelTX.Name = "LabelTX"
        Me.LabelTX.Size = New System.Drawing.Size(398, 31)
        Me.LabelTX.TabIndex = 3
        Me.LabelTX.Text = "退房提醒:"
        '
        'ButtonTX
        '
        Me.ButtonTX.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonTX.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonTX.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonTX.Location = New System.Drawing.Point(384, 3)
        Me.ButtonTX.Name = "ButtonTX"
        Me.ButtonTX.Size = New System.Drawing.Size(33, 23)
        Me.ButtonTX.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonTX.Symbol = ChrW(&HF00D)
        Me.ButtonTX.SymbolSize = 11.0!
        Me.ButtonTX.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(9, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 14)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "退房提醒:"
        '
        'ControlContainerItem7
        '
        Me.ControlContainerItem7.AllowItemResize = False
        Me.ControlContainerItem7.Control = Me.PanelTX
        Me.ControlContainerItem7.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem7.Name = "ControlContainerItem7"
        '
        'Timer2
        '
        Me.Timer2.Interval = 10
        '
        'ToolDay
        '
        Me.ToolDay.CanvasColor = System.Drawing.SystemColors.Control
        Me.ToolDay.CausesValidation = False
        Me.ToolDay.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ToolDay.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ToolDay.Controls.Add(Me.ListViewD)
        Me.ToolDay.DisabledBackColor = System.Drawing.Color.Empty
        Me.ToolDay.Location = New System.Drawing.Point(651, 337)
        Me.ToolDay.Name = "ToolDay"
        Me.ToolDay.Size = New System.Drawing.Size(230, 351)
        Me.ToolDay.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolDay.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolDay.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolDay.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ToolDay.Style.BorderColor.Color = System.Drawing.Color.Green
        Me.ToolDay.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ToolDay.Style.GradientAngle = 90
        Me.ToolDay.TabIndex = 56
        Me.ToolDay.TitleHeight = 28
        Me.ToolDay.TitleStyle.BackColor1.Color = System.Drawing.Color.AntiqueWhite
        Me.ToolDay.TitleStyle.BackColor2.Color = System.Drawing.Color.Cyan
        Me.ToolDay.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ToolDay.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ToolDay.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ToolDay.TitleStyle.GradientAngle = 90
        Me.ToolDay.TitleText = "∑日期统计账目"
        Me.ToolDay.Visible = False
        '
        'ListViewD
        '
        Me.ListViewD.BackColor = System.Drawing.Color.FloralWhite
        Me.ListViewD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewD.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader59, Me.ColumnHeader60, Me.ColumnHeader61})
        Me.ListViewD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewD.FullRowSelect = True
        Me.ListViewD.GridLines = True
        Me.ListViewD.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewD.HideSelection = False
        Me.ListViewD.Location = New System.Drawing.Point(2, 28)
        Me.ListViewD.MultiSelect = False
        Me.ListViewD.Name = "ListViewD"
        Me.ListViewD.Size = New System.Drawing.Size(225, 319)
        Me.ListViewD.SmallImageList = Me.ImageList1
        Me.ListViewD.TabIndex = 11
        Me.ListViewD.UseCompatibleStateImageBehavior = False
        Me.ListViewD.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader59
        '
        Me.ColumnHeader59.Text = "日期"
        Me.ColumnHeader59.Width = 75
        '
        'ColumnHeader60
        '
        Me.ColumnHeader60.Text = "费用金额"
        Me.ColumnHeader60.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader60.Width = 64
        '
        'ColumnHeader61
        '
        Me.ColumnHeader61.Text = "付款金额"
        Me.ColumnHeader61.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader61.Width = 64
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(863, 77)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonX2.Size = New System.Drawing.Size(38, 34)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX2.TabIndex = 57
        Me.ButtonX2.Text = "备注详情"
        Me.ButtonX2.TextColor = System.Drawing.Color.Blue
        '
        'frmOrderConsume
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 709)
        Me.Controls.Add(Me.ButtonX2)
        Me.Controls.Add(Me.ToolDay)
        Me.Controls.Add(Me.ItemPaneTX)
        Me.Controls.Add(Me.TextBoxA3)
        Me.Controls.Add(Me.ItemPanel5)
        Me.Controls.Add(Me.ItemPanel4)
        Me.Controls.Add(Me.ItemPanel3)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.Controls.Add(Me.ItemPanel2)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Controls.Add(Me.ItemPanelD)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrderConsume"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "账务处理"
        Me.ItemPanelD.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.ItemPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ItemPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.SuperTabControlPanel5.ResumeLayout(False)
        Me.SuperTabControlPanel6.ResumeLayout(False)
        Me.SuperTabControlPanel3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ItemPanel3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ItemPanel4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ItemPanel5.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ItemPaneTX.ResumeLayout(False)
        Me.PanelTX.ResumeLayout(False)
        Me.PanelTX.PerformLayout()
        Me.ToolDay.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader35 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader36 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader37 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader38 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SuperTabControlPanel6 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents ColumnHeader41 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader49 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader50 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SuperTabItem6 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabItem3 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents ButtonSub1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonSub2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonSub3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonSelA As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonSelB As DevComponents.DotNetBar.ButtonItem
End Class
