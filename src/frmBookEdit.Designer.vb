Partial Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBookEdit))
        Me.TextBoxMB5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.ButtonR0 = New DevComponents.DotNetBar.ButtonX()
        Me.Button9 = New DevComponents.DotNetBar.ButtonX()
        Me.Button8 = New DevComponents.DotNetBar.ButtonX()
        Me.Button6 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonR1 = New DevComponents.DotNetBar.ButtonX()
        Me.Button4 = New DevComponents.DotNetBar.ButtonX()
        Me.Button3 = New DevComponents.DotNetBar.ButtonX()
        Me.Button5 = New DevComponents.DotNetBar.ButtonX()
        Me.Button1 = New DevComponents.DotNetBar.ButtonX()
        Me.Button2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonR6 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonR5 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonR4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonR3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonR2 = New DevComponents.DotNetBar.ButtonX()
        Me.ItemPanel15 = New DevComponents.DotNetBar.ItemPanel()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LabelF1 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.LabelT4 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelT3 = New System.Windows.Forms.Label()
        Me.LabelT2 = New System.Windows.Forms.Label()
        Me.LabelT1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TextBoxMB7 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonSMS2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonSMS1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX()
        Me.ComboBoxS1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxMB1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxMB4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ItemPanel12 = New DevComponents.DotNetBar.ItemPanel()
        Me.ComboBoxMB1 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboBoxMB2 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboBoxMB3 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBoxMB2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.IntInputMB2 = New DevComponents.Editors.IntegerInput()
        Me.TextBoxMB3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.IntInputMB1 = New DevComponents.Editors.IntegerInput()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ItemPanel20 = New DevComponents.DotNetBar.ItemPanel()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.DateTimeMB2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.DateTimeMB1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ItemPanel13 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.TextBoxMB6 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.LabelX4 = New System.Windows.Forms.Label()
        Me.LabelX3 = New System.Windows.Forms.Label()
        Me.LabelX2 = New System.Windows.Forms.Label()
        Me.LabelX1 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ControlContainerItem5 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.LabelV4 = New System.Windows.Forms.Label()
        Me.LabelV3 = New System.Windows.Forms.Label()
        Me.LabelV2 = New System.Windows.Forms.Label()
        Me.LabelV1 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.DateTimeMB3 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.ButtonT1 = New DevComponents.DotNetBar.ButtonX()
        Me.ItemPanel4 = New DevComponents.DotNetBar.ItemPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonT2 = New DevComponents.DotNetBar.ButtonX()
        Me.TextBoxP1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ControlContainerItem6 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupBoxA2 = New System.Windows.Forms.GroupBox()
        Me.ListViewA2 = New HotelRoomT6.ListViewDoubleBuffered()
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupBoxA1 = New System.Windows.Forms.GroupBox()
        Me.ListViewA1 = New HotelRoomT6.ListViewDoubleBuffered()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.GroupBoxA3 = New System.Windows.Forms.GroupBox()
        Me.ListViewA3 = New HotelRoomT6.ListViewDoubleBuffered()
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader29 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader30 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader31 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader32 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ItemPanel5 = New DevComponents.DotNetBar.ItemPanel()
        Me.LabelR2 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelR3 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelR4 = New DevComponents.DotNetBar.LabelItem()
        Me.ItemPanel6 = New DevComponents.DotNetBar.ItemPanel()
        Me.ListView1 = New HotelRoomT6.ListViewDoubleBuffered()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader33 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ControlContainerItem7 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel8.SuspendLayout()
        Me.ItemPanel15.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.IntInputMB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IntInputMB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemPanel20.SuspendLayout()
        Me.ItemPanel1.SuspendLayout()
        CType(Me.DateTimeMB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimeMB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemPanel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.ItemPanel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.DateTimeMB3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemPanel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.GroupBoxA2.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.GroupBoxA1.SuspendLayout()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.GroupBoxA3.SuspendLayout()
        Me.ItemPanel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        'TextBoxMB5
        Me.TextBoxMB5.Border.Class = "TextBoxBorder"
        Me.TextBoxMB5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB5.FocusHighlightEnabled = True
        Me.TextBoxMB5.Location = New System.Drawing.Point(73, 189)
        Me.TextBoxMB5.Multiline = True
        Me.TextBoxMB5.Name = "TextBoxMB5"
        Me.TextBoxMB5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxMB5.Size = New System.Drawing.Size(354, 49)
        Me.TextBoxMB5.TabIndex = 5
        Me.TextBoxMB5.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxMB5.WatermarkText = "主单备注描述"
        'Panel8
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me.ButtonR0)
        Me.Panel8.Controls.Add(Me.Button9)
        Me.Panel8.Controls.Add(Me.Button8)
        Me.Panel8.Controls.Add(Me.Button6)
        Me.Panel8.Controls.Add(Me.ButtonR1)
        Me.Panel8.Controls.Add(Me.Button4)
        Me.Panel8.Controls.Add(Me.Button3)
        Me.Panel8.Controls.Add(Me.Button5)
        Me.Panel8.Controls.Add(Me.Button1)
        Me.Panel8.Controls.Add(Me.Button2)
        Me.Panel8.Location = New System.Drawing.Point(6, 5)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(109, 684)
        Me.Panel8.TabIndex = 3
        'ButtonR0
        Me.ButtonR0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR0.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonR0.Enabled = False
        Me.ButtonR0.Location = New System.Drawing.Point(14, 314)
        Me.ButtonR0.Name = "ButtonR0"
        Me.ButtonR0.Size = New System.Drawing.Size(81, 26)
        Me.ButtonR0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonR0.TabIndex = 21
        Me.ButtonR0.Text = "正式排房"
        Me.ButtonR0.TextColor = System.Drawing.Color.Blue
        'Button9
        Me.Button9.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button9.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.Button9.Enabled = False
        Me.Button9.Location = New System.Drawing.Point(14, 567)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(81, 26)
        Me.Button9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button9.TabIndex = 20
        Me.Button9.Text = "预订单打印"
        'Button8
        Me.Button8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button8.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.Button8.Enabled = False
        Me.Button8.Location = New System.Drawing.Point(14, 208)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(81, 26)
        Me.Button8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button8.TabIndex = 17
        Me.Button8.Text = "5.选择协议"
        'Button6
        Me.Button6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button6.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(14, 169)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(81, 26)
        Me.Button6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button6.TabIndex = 16
        Me.Button6.Text = "4.读会员卡"
        'ButtonR1
        Me.ButtonR1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonR1.Enabled = False
        Me.ButtonR1.Location = New System.Drawing.Point(14, 275)
        Me.ButtonR1.Name = "ButtonR1"
        Me.ButtonR1.Size = New System.Drawing.Size(81, 26)
        Me.ButtonR1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonR1.TabIndex = 12
        Me.ButtonR1.Text = "远期排房"
        'Button4
        Me.Button4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button4.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(14, 130)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(81, 26)
        Me.Button4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "3.预订押金"
        'Button3
        Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(14, 91)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 26)
        Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "2.房型预订"
        'Button5
        Me.Button5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button5.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(14, 607)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(81, 26)
        Me.Button5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "取消单据"
        'Button1
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.Button1.Location = New System.Drawing.Point(14, 52)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 26)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "1.保存  F1"
        'Button2
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.Button2.Location = New System.Drawing.Point(14, 13)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 26)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "关闭  ESC"
        'ButtonX1
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX1.Enabled = False
        Me.ButtonX1.Location = New System.Drawing.Point(9, 211)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(76, 25)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 22
        Me.ButtonX1.Text = "制房卡"
        'ButtonR6
        Me.ButtonR6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR6.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonR6.Enabled = False
        Me.ButtonR6.Location = New System.Drawing.Point(9, 131)
        Me.ButtonR6.Name = "ButtonR6"
        Me.ButtonR6.Size = New System.Drawing.Size(76, 26)
        Me.ButtonR6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonR6.TabIndex = 19
        Me.ButtonR6.Text = "预订接待"
        Me.ButtonR6.TextColor = System.Drawing.Color.Red
        Me.ButtonR6.Tooltip = "将勾选的客房接待入住"
        'ButtonR5
        Me.ButtonR5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR5.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonR5.Enabled = False
        Me.ButtonR5.Location = New System.Drawing.Point(9, 171)
        Me.ButtonR5.Name = "ButtonR5"
        Me.ButtonR5.Size = New System.Drawing.Size(76, 26)
        Me.ButtonR5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonR5.TabIndex = 18
        Me.ButtonR5.Text = "反 选"
        'ButtonR4
        Me.ButtonR4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR4.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonR4.Enabled = False
        Me.ButtonR4.Location = New System.Drawing.Point(9, 91)
        Me.ButtonR4.Name = "ButtonR4"
        Me.ButtonR4.Size = New System.Drawing.Size(76, 26)
        Me.ButtonR4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonR4.TabIndex = 15
        Me.ButtonR4.Text = "转正式排房"
        Me.ButtonR4.Tooltip = "将勾选的预排房转为正式排房"
        'ButtonR3
        Me.ButtonR3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR3.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonR3.Enabled = False
        Me.ButtonR3.Location = New System.Drawing.Point(9, 51)
        Me.ButtonR3.Name = "ButtonR3"
        Me.ButtonR3.Size = New System.Drawing.Size(76, 26)
        Me.ButtonR3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonR3.TabIndex = 14
        Me.ButtonR3.Text = "删除排房"
        Me.ButtonR3.Tooltip = "删除勾选行的排房信息"
        'ButtonR2
        Me.ButtonR2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonR2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonR2.Enabled = False
        Me.ButtonR2.Location = New System.Drawing.Point(9, 11)
        Me.ButtonR2.Name = "ButtonR2"
        Me.ButtonR2.Size = New System.Drawing.Size(76, 26)
        Me.ButtonR2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonR2.TabIndex = 13
        Me.ButtonR2.Text = "编辑排房"
        Me.ButtonR2.Tooltip = "编辑选择行的排房信息"
        'ItemPanel15
        Me.ItemPanel15.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel15.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel15.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel15.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel15.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel15.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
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
        Me.ItemPanel15.Location = New System.Drawing.Point(895, 4)
        Me.ItemPanel15.Name = "ItemPanel15"
        Me.ItemPanel15.Size = New System.Drawing.Size(120, 697)
        Me.ItemPanel15.TabIndex = 4
        Me.ItemPanel15.Text = "ItemPanel15"
        'ControlContainerItem1
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel8
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        'ControlContainerItem4
        Me.ControlContainerItem4.AllowItemResize = False
        Me.ControlContainerItem4.Control = Me.Panel3
        Me.ControlContainerItem4.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem4.Name = "ControlContainerItem4"
        'Panel3
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.ButtonX4)
        Me.Panel3.Controls.Add(Me.LabelF1)
        Me.Panel3.Controls.Add(Me.Label40)
        Me.Panel3.Controls.Add(Me.LabelT4)
        Me.Panel3.Controls.Add(Me.CheckBox1)
        Me.Panel3.Controls.Add(Me.LabelT3)
        Me.Panel3.Controls.Add(Me.LabelT2)
        Me.Panel3.Controls.Add(Me.LabelT1)
        Me.Panel3.Location = New System.Drawing.Point(3, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(158, 125)
        Me.Panel3.TabIndex = 36
        'LabelF1
        Me.LabelF1.AutoSize = True
        Me.LabelF1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelF1.Location = New System.Drawing.Point(120, 76)
        Me.LabelF1.Name = "LabelF1"
        Me.LabelF1.Size = New System.Drawing.Size(35, 14)
        Me.LabelF1.TabIndex = 120
        Me.LabelF1.Text = "字体"
        Me.LabelF1.Visible = False
        'Label40
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(7, 32)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(35, 12)
        Me.Label40.TabIndex = 38
        Me.Label40.Text = "状态:"
        'LabelT4
        Me.LabelT4.AutoSize = True
        Me.LabelT4.Location = New System.Drawing.Point(7, 78)
        Me.LabelT4.Name = "LabelT4"
        Me.LabelT4.Size = New System.Drawing.Size(77, 12)
        Me.LabelT4.TabIndex = 37
        Me.LabelT4.Text = "接待: 操作员"
        'CheckBox1
        Me.CheckBox1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.Location = New System.Drawing.Point(8, 99)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(76, 23)
        Me.CheckBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox1.TabIndex = 119
        Me.CheckBox1.Text = "担保订单"
        Me.CheckBox1.TextColor = System.Drawing.Color.Red
        'LabelT3
        Me.LabelT3.AutoSize = True
        Me.LabelT3.Location = New System.Drawing.Point(7, 55)
        Me.LabelT3.Name = "LabelT3"
        Me.LabelT3.Size = New System.Drawing.Size(137, 12)
        Me.LabelT3.TabIndex = 36
        Me.LabelT3.Text = "登记: 2013-09-05 13:26"
        'LabelT2
        Me.LabelT2.AutoSize = True
        Me.LabelT2.Location = New System.Drawing.Point(43, 32)
        Me.LabelT2.Name = "LabelT2"
        Me.LabelT2.Size = New System.Drawing.Size(35, 12)
        Me.LabelT2.TabIndex = 35
        Me.LabelT2.Text = "状态:"
        'LabelT1
        Me.LabelT1.AutoSize = True
        Me.LabelT1.Location = New System.Drawing.Point(7, 10)
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Size = New System.Drawing.Size(131, 12)
        Me.LabelT1.TabIndex = 34
        Me.LabelT1.Text = "单号: D00120130905001"
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ButtonX3)
        Me.Panel1.Controls.Add(Me.Label50)
        Me.Panel1.Controls.Add(Me.TextBoxMB7)
        Me.Panel1.Controls.Add(Me.ButtonX2)
        Me.Panel1.Controls.Add(Me.ButtonSMS2)
        Me.Panel1.Controls.Add(Me.ButtonSMS1)
        Me.Panel1.Controls.Add(Me.ButtonX5)
        Me.Panel1.Controls.Add(Me.ComboBoxS1)
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Controls.Add(Me.TextBoxMB5)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.TextBoxMB1)
        Me.Panel1.Controls.Add(Me.TextBoxMB4)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.ItemPanel12)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.TextBoxMB2)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.IntInputMB2)
        Me.Panel1.Controls.Add(Me.TextBoxMB3)
        Me.Panel1.Controls.Add(Me.IntInputMB1)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(436, 241)
        Me.Panel1.TabIndex = 94
        'ButtonX3
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(335, 159)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(92, 26)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.TabIndex = 126
        Me.ButtonX3.Text = "网站订单信息"
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label50.Location = New System.Drawing.Point(14, 167)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(59, 12)
        Me.Label50.TabIndex = 125
        Me.Label50.Text = "网站单号:"
        'TextBoxMB7
        Me.TextBoxMB7.Border.Class = "TextBoxBorder"
        Me.TextBoxMB7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB7.FocusHighlightEnabled = True
        Me.TextBoxMB7.Location = New System.Drawing.Point(73, 162)
        Me.TextBoxMB7.Name = "TextBoxMB7"
        Me.TextBoxMB7.Size = New System.Drawing.Size(175, 21)
        Me.TextBoxMB7.TabIndex = 124
        Me.TextBoxMB7.WatermarkColor = System.Drawing.SystemColors.ControlLight
        Me.TextBoxMB7.WatermarkText = "网站订单编号"
        'ButtonX2
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(253, 159)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX2.TabIndex = 123
        Me.ButtonX2.Text = "单号检查"
        'ButtonSMS2
        Me.ButtonSMS2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonSMS2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonSMS2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonSMS2.Enabled = False
        Me.ButtonSMS2.Location = New System.Drawing.Point(165, 103)
        Me.ButtonSMS2.Name = "ButtonSMS2"
        Me.ButtonSMS2.Size = New System.Drawing.Size(83, 25)
        Me.ButtonSMS2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonSMS2.TabIndex = 121
        Me.ButtonSMS2.Text = "订房取消短信"
        'ButtonSMS1
        Me.ButtonSMS1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonSMS1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonSMS1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonSMS1.Enabled = False
        Me.ButtonSMS1.Location = New System.Drawing.Point(73, 103)
        Me.ButtonSMS1.Name = "ButtonSMS1"
        Me.ButtonSMS1.Size = New System.Drawing.Size(86, 25)
        Me.ButtonSMS1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonSMS1.TabIndex = 120
        Me.ButtonSMS1.Text = "订房成功短信"
        'ButtonX5
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX5.Enabled = False
        Me.ButtonX5.Location = New System.Drawing.Point(192, 11)
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Size = New System.Drawing.Size(56, 24)
        Me.ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX5.TabIndex = 118
        Me.ButtonX5.Text = "客史 F6"
        'ComboBoxS1
        Me.ComboBoxS1.DisplayMember = "Text"
        Me.ComboBoxS1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxS1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxS1.FormattingEnabled = True
        Me.ComboBoxS1.ItemHeight = 15
        Me.ComboBoxS1.Location = New System.Drawing.Point(335, 104)
        Me.ComboBoxS1.Name = "ComboBoxS1"
        Me.ComboBoxS1.Size = New System.Drawing.Size(92, 21)
        Me.ComboBoxS1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBoxS1.TabIndex = 117
        'Label48
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(272, 108)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 12)
        Me.Label48.TabIndex = 116
        Me.Label48.Text = "营销人员:"
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(14, 192)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 12)
        Me.Label23.TabIndex = 93
        Me.Label23.Text = "备注说明:"
        'TextBoxMB1
        Me.TextBoxMB1.Border.Class = "TextBoxBorder"
        Me.TextBoxMB1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB1.FocusHighlightEnabled = True
        Me.TextBoxMB1.Location = New System.Drawing.Point(74, 12)
        Me.TextBoxMB1.Name = "TextBoxMB1"
        Me.TextBoxMB1.Size = New System.Drawing.Size(115, 21)
        Me.TextBoxMB1.TabIndex = 1
        Me.TextBoxMB1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxMB1.WatermarkText = "主单名称"
        'TextBoxMB4
        Me.TextBoxMB4.Border.Class = "TextBoxBorder"
        Me.TextBoxMB4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB4.FocusHighlightEnabled = True
        Me.TextBoxMB4.Location = New System.Drawing.Point(335, 135)
        Me.TextBoxMB4.Name = "TextBoxMB4"
        Me.TextBoxMB4.Size = New System.Drawing.Size(92, 21)
        Me.TextBoxMB4.TabIndex = 4
        Me.TextBoxMB4.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxMB4.WatermarkText = "公司/单位名称"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(273, 139)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 87
        Me.Label13.Text = "单位名称:"
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(14, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 85
        Me.Label11.Text = "宾客名称:"
        'ItemPanel12
        Me.ItemPanel12.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ItemPanel12.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel12.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel12.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel12.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel12.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel12.ContainerControlProcessDialogKey = True
        Me.ItemPanel12.DragDropSupport = True
        Me.ItemPanel12.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ComboBoxMB1, Me.ComboBoxMB2, Me.ComboBoxMB3})
        Me.ItemPanel12.ItemSpacing = 7
        Me.ItemPanel12.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel12.Location = New System.Drawing.Point(264, 9)
        Me.ItemPanel12.Name = "ItemPanel12"
        Me.ItemPanel12.Size = New System.Drawing.Size(166, 93)
        Me.ItemPanel12.TabIndex = 111
        Me.ItemPanel12.Text = "ItemPanel12"
        'ComboBoxMB1
        Me.ComboBoxMB1.AlwaysShowCaption = True
        Me.ComboBoxMB1.Caption = "预订方式:"
        Me.ComboBoxMB1.ComboWidth = 50
        Me.ComboBoxMB1.DropDownHeight = 106
        Me.ComboBoxMB1.ItemHeight = 16
        Me.ComboBoxMB1.Name = "ComboBoxMB1"
        Me.ComboBoxMB1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBoxMB1.WatermarkText = "预订方式"
        'ComboBoxMB2
        Me.ComboBoxMB2.AlwaysShowCaption = True
        Me.ComboBoxMB2.Caption = "客源类型:"
        Me.ComboBoxMB2.ComboWidth = 50
        Me.ComboBoxMB2.DropDownHeight = 106
        Me.ComboBoxMB2.ItemHeight = 16
        Me.ComboBoxMB2.Name = "ComboBoxMB2"
        Me.ComboBoxMB2.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBoxMB2.WatermarkText = "选择客源类型"
        'ComboBoxMB3
        Me.ComboBoxMB3.AlwaysShowCaption = True
        Me.ComboBoxMB3.Caption = "客源渠道:"
        Me.ComboBoxMB3.DropDownHeight = 106
        Me.ComboBoxMB3.ItemHeight = 16
        Me.ComboBoxMB3.Name = "ComboBoxMB3"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(14, 139)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 12)
        Me.Label25.TabIndex = 114
        Me.Label25.Text = "男宾人数:"
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(14, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 12)
        Me.Label15.TabIndex = 89
        Me.Label15.Text = "联 系 人:"
        'TextBoxMB2
        Me.TextBoxMB2.Border.Class = "TextBoxBorder"
        Me.TextBoxMB2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB2.FocusHighlightEnabled = True
        Me.TextBoxMB2.Location = New System.Drawing.Point(74, 44)
        Me.TextBoxMB2.Name = "TextBoxMB2"
        Me.TextBoxMB2.Size = New System.Drawing.Size(174, 21)
        Me.TextBoxMB2.TabIndex = 2
        Me.TextBoxMB2.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxMB2.WatermarkText = "预订联系人"
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(14, 79)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 12)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "联系电话:"
        'IntInputMB2
        Me.IntInputMB2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.IntInputMB2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IntInputMB2.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.IntInputMB2.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.IntInputMB2.Location = New System.Drawing.Point(196, 135)
        Me.IntInputMB2.Name = "IntInputMB2"
        Me.IntInputMB2.ShowUpDown = True
        Me.IntInputMB2.Size = New System.Drawing.Size(52, 21)
        Me.IntInputMB2.TabIndex = 113
        'TextBoxMB3
        Me.TextBoxMB3.Border.Class = "TextBoxBorder"
        Me.TextBoxMB3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB3.FocusHighlightEnabled = True
        Me.TextBoxMB3.Location = New System.Drawing.Point(74, 75)
        Me.TextBoxMB3.Name = "TextBoxMB3"
        Me.TextBoxMB3.Size = New System.Drawing.Size(174, 21)
        Me.TextBoxMB3.TabIndex = 3
        Me.TextBoxMB3.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxMB3.WatermarkText = "预订联系电话"
        'IntInputMB1
        Me.IntInputMB1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.IntInputMB1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IntInputMB1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.IntInputMB1.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.IntInputMB1.Location = New System.Drawing.Point(73, 135)
        Me.IntInputMB1.Name = "IntInputMB1"
        Me.IntInputMB1.ShowUpDown = True
        Me.IntInputMB1.Size = New System.Drawing.Size(55, 21)
        Me.IntInputMB1.TabIndex = 112
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(137, 139)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(59, 12)
        Me.Label33.TabIndex = 115
        Me.Label33.Text = "女宾人数:"
        'ItemPanel20
        Me.ItemPanel20.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel20.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel20.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel20.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel20.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel20.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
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
        Me.ItemPanel20.Location = New System.Drawing.Point(725, 4)
        Me.ItemPanel20.Name = "ItemPanel20"
        Me.ItemPanel20.Size = New System.Drawing.Size(164, 132)
        Me.ItemPanel20.TabIndex = 91
        Me.ItemPanel20.Text = "ItemPanel20"
        'ItemPanel1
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
        Me.ItemPanel1.Location = New System.Drawing.Point(3, 4)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(442, 248)
        Me.ItemPanel1.TabIndex = 3
        Me.ItemPanel1.Text = "ItemPanel1"
        'ControlContainerItem2
        Me.ControlContainerItem2.AllowItemResize = False
        Me.ControlContainerItem2.Control = Me.Panel1
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        'DateTimeMB2
        Me.DateTimeMB2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeMB2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeMB2.ButtonDropDown.Visible = True
        Me.DateTimeMB2.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTimeMB2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimeMB2.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeMB2.IsInputReadOnly = True
        Me.DateTimeMB2.IsPopupCalendarOpen = False
        Me.DateTimeMB2.Location = New System.Drawing.Point(69, 37)
        Me.DateTimeMB2.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.DateTimeMB2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeMB2.MonthCalendar.ClearButtonVisible = True
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeMB2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB2.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeMB2.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTimeMB2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeMB2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        Me.DateTimeMB2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeMB2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeMB2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeMB2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB2.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeMB2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeMB2.Name = "DateTimeMB2"
        Me.DateTimeMB2.Size = New System.Drawing.Size(187, 23)
        Me.DateTimeMB2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTimeMB2.TabIndex = 110
        Me.DateTimeMB2.Value = New Date(2001, 1, 1, 12, 0, 0, 0)
        'DateTimeMB1
        Me.DateTimeMB1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeMB1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeMB1.ButtonDropDown.Visible = True
        Me.DateTimeMB1.CustomFormat = "yyyy-MM-dd"
        Me.DateTimeMB1.DisabledBackColor = System.Drawing.Color.White
        Me.DateTimeMB1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimeMB1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeMB1.IsPopupCalendarOpen = False
        Me.DateTimeMB1.Location = New System.Drawing.Point(69, 8)
        Me.DateTimeMB1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.DateTimeMB1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeMB1.MonthCalendar.ClearButtonVisible = True
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeMB1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB1.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeMB1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTimeMB1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeMB1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        Me.DateTimeMB1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeMB1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeMB1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeMB1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB1.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeMB1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeMB1.Name = "DateTimeMB1"
        Me.DateTimeMB1.Size = New System.Drawing.Size(116, 23)
        Me.DateTimeMB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTimeMB1.TabIndex = 109
        Me.DateTimeMB1.Value = New Date(2001, 1, 1, 12, 0, 0, 0)
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(9, 41)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(59, 12)
        Me.Label38.TabIndex = 108
        Me.Label38.Text = "预离日期:"
        'Label39
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(9, 12)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(59, 12)
        Me.Label39.TabIndex = 107
        Me.Label39.Text = "抵店日期:"
        'ItemPanel13
        Me.ItemPanel13.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel13.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel13.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel13.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel13.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel13.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel13.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel13.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel13.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel13.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel13.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel13.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel13.BackgroundStyle.PaddingLeft = 7
        Me.ItemPanel13.BackgroundStyle.PaddingTop = 4
        Me.ItemPanel13.ContainerControlProcessDialogKey = True
        Me.ItemPanel13.DragDropSupport = True
        Me.ItemPanel13.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem2})
        Me.ItemPanel13.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel13.Location = New System.Drawing.Point(126, 67)
        Me.ItemPanel13.Name = "ItemPanel13"
        Me.ItemPanel13.Size = New System.Drawing.Size(32, 26)
        Me.ItemPanel13.TabIndex = 118
        Me.ItemPanel13.Text = "ItemPanel13"
        'LabelItem2
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.Text = "天"
        'TextBoxMB6
        Me.TextBoxMB6.BackColor = System.Drawing.Color.White
        Me.TextBoxMB6.Border.Class = "TextBoxBorder"
        Me.TextBoxMB6.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxMB6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxMB6.Location = New System.Drawing.Point(69, 67)
        Me.TextBoxMB6.Name = "TextBoxMB6"
        Me.TextBoxMB6.Size = New System.Drawing.Size(58, 26)
        Me.TextBoxMB6.TabIndex = 117
        Me.TextBoxMB6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(9, 74)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(59, 12)
        Me.Label37.TabIndex = 116
        Me.Label37.Text = "预住天数:"
        'ItemPanel3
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
        Me.ItemPanel3.Controls.Add(Me.Panel7)
        Me.ItemPanel3.DragDropSupport = True
        Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem5})
        Me.ItemPanel3.Location = New System.Drawing.Point(209, 257)
        Me.ItemPanel3.Name = "ItemPanel3"
        Me.ItemPanel3.Size = New System.Drawing.Size(236, 107)
        Me.ItemPanel3.TabIndex = 120
        Me.ItemPanel3.Text = "ItemPanel3"
        'Panel7
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.LabelX4)
        Me.Panel7.Controls.Add(Me.LabelX3)
        Me.Panel7.Controls.Add(Me.LabelX2)
        Me.Panel7.Controls.Add(Me.LabelX1)
        Me.Panel7.Controls.Add(Me.Label41)
        Me.Panel7.Controls.Add(Me.Label34)
        Me.Panel7.Controls.Add(Me.Label35)
        Me.Panel7.Controls.Add(Me.Label36)
        Me.Panel7.Location = New System.Drawing.Point(3, 2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(229, 99)
        Me.Panel7.TabIndex = 51
        'LabelX4
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Location = New System.Drawing.Point(67, 80)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(59, 12)
        Me.LabelX4.TabIndex = 37
        Me.LabelX4.Text = "信誉额度:"
        'LabelX3
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Location = New System.Drawing.Point(67, 57)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(59, 12)
        Me.LabelX3.TabIndex = 36
        Me.LabelX3.Text = "客户类型:"
        'LabelX2
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Location = New System.Drawing.Point(67, 34)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(59, 12)
        Me.LabelX2.TabIndex = 35
        Me.LabelX2.Text = "客户名称:"
        'LabelX1
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Location = New System.Drawing.Point(67, 11)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(59, 12)
        Me.LabelX1.TabIndex = 34
        Me.LabelX1.Text = "客户编号:"
        'Label41
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(9, 80)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(59, 12)
        Me.Label41.TabIndex = 33
        Me.Label41.Text = "信誉额度:"
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(9, 57)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(59, 12)
        Me.Label34.TabIndex = 32
        Me.Label34.Text = "客户类型:"
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(9, 34)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(59, 12)
        Me.Label35.TabIndex = 31
        Me.Label35.Text = "客户名称:"
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(9, 11)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(59, 12)
        Me.Label36.TabIndex = 30
        Me.Label36.Text = "客户编号:"
        'ControlContainerItem5
        Me.ControlContainerItem5.AllowItemResize = False
        Me.ControlContainerItem5.Control = Me.Panel7
        Me.ControlContainerItem5.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem5.Name = "ControlContainerItem5"
        'ItemPanel2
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
        Me.ItemPanel2.Controls.Add(Me.Panel6)
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem3})
        Me.ItemPanel2.Location = New System.Drawing.Point(3, 257)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(199, 107)
        Me.ItemPanel2.TabIndex = 119
        Me.ItemPanel2.Text = "ItemPanel2"
        'Panel6
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.LabelV4)
        Me.Panel6.Controls.Add(Me.LabelV3)
        Me.Panel6.Controls.Add(Me.LabelV2)
        Me.Panel6.Controls.Add(Me.LabelV1)
        Me.Panel6.Controls.Add(Me.Label32)
        Me.Panel6.Controls.Add(Me.Label31)
        Me.Panel6.Controls.Add(Me.Label30)
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Location = New System.Drawing.Point(3, 2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(192, 99)
        Me.Panel6.TabIndex = 50
        'LabelV4
        Me.LabelV4.AutoSize = True
        Me.LabelV4.Location = New System.Drawing.Point(72, 80)
        Me.LabelV4.Name = "LabelV4"
        Me.LabelV4.Size = New System.Drawing.Size(59, 12)
        Me.LabelV4.TabIndex = 37
        Me.LabelV4.Text = "当前余额:"
        'LabelV3
        Me.LabelV3.AutoSize = True
        Me.LabelV3.Location = New System.Drawing.Point(72, 57)
        Me.LabelV3.Name = "LabelV3"
        Me.LabelV3.Size = New System.Drawing.Size(59, 12)
        Me.LabelV3.TabIndex = 36
        Me.LabelV3.Text = "会员类型:"
        'LabelV2
        Me.LabelV2.AutoSize = True
        Me.LabelV2.Location = New System.Drawing.Point(72, 34)
        Me.LabelV2.Name = "LabelV2"
        Me.LabelV2.Size = New System.Drawing.Size(59, 12)
        Me.LabelV2.TabIndex = 35
        Me.LabelV2.Text = "会员名称:"
        'LabelV1
        Me.LabelV1.AutoSize = True
        Me.LabelV1.Location = New System.Drawing.Point(72, 11)
        Me.LabelV1.Name = "LabelV1"
        Me.LabelV1.Size = New System.Drawing.Size(59, 12)
        Me.LabelV1.TabIndex = 34
        Me.LabelV1.Text = "会员编号:"
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(14, 80)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 12)
        Me.Label32.TabIndex = 33
        Me.Label32.Text = "当前余额:"
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(14, 57)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(59, 12)
        Me.Label31.TabIndex = 32
        Me.Label31.Text = "会员类型:"
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(14, 34)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 12)
        Me.Label30.TabIndex = 31
        Me.Label30.Text = "会员名称:"
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(14, 11)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 12)
        Me.Label29.TabIndex = 30
        Me.Label29.Text = "会员编号:"
        'ControlContainerItem3
        Me.ControlContainerItem3.AllowItemResize = False
        Me.ControlContainerItem3.Control = Me.Panel6
        Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        'DateTimeMB3
        Me.DateTimeMB3.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimeMB3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB3.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimeMB3.ButtonDropDown.Visible = True
        Me.DateTimeMB3.CustomFormat = "HH:mm"
        Me.DateTimeMB3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimeMB3.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimeMB3.IsPopupCalendarOpen = False
        Me.DateTimeMB3.Location = New System.Drawing.Point(184, 8)
        Me.DateTimeMB3.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        Me.DateTimeMB3.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB3.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimeMB3.MonthCalendar.ClearButtonVisible = True
        Me.DateTimeMB3.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimeMB3.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeMB3.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimeMB3.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimeMB3.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimeMB3.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimeMB3.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB3.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimeMB3.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTimeMB3.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimeMB3.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        Me.DateTimeMB3.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimeMB3.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimeMB3.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimeMB3.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimeMB3.MonthCalendar.TodayButtonVisible = True
        Me.DateTimeMB3.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimeMB3.Name = "DateTimeMB3"
        Me.DateTimeMB3.Size = New System.Drawing.Size(72, 23)
        Me.DateTimeMB3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTimeMB3.TabIndex = 121
        Me.DateTimeMB3.Value = New Date(2001, 1, 1, 12, 0, 0, 0)
        'ButtonT1
        Me.ButtonT1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonT1.BackColor = System.Drawing.Color.Tan
        Me.ButtonT1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonT1.Location = New System.Drawing.Point(164, 67)
        Me.ButtonT1.Name = "ButtonT1"
        Me.ButtonT1.Size = New System.Drawing.Size(92, 26)
        Me.ButtonT1.TabIndex = 122
        Me.ButtonT1.Text = "查询房源 F5"
        'ItemPanel4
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
        Me.ItemPanel4.Controls.Add(Me.Panel2)
        Me.ItemPanel4.DragDropSupport = True
        Me.ItemPanel4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem6})
        Me.ItemPanel4.Location = New System.Drawing.Point(451, 4)
        Me.ItemPanel4.Name = "ItemPanel4"
        Me.ItemPanel4.Size = New System.Drawing.Size(268, 132)
        Me.ItemPanel4.TabIndex = 123
        Me.ItemPanel4.Text = "ItemPanel4"
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.ButtonT2)
        Me.Panel2.Controls.Add(Me.DateTimeMB1)
        Me.Panel2.Controls.Add(Me.TextBoxP1)
        Me.Panel2.Controls.Add(Me.ButtonT1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.DateTimeMB3)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.DateTimeMB2)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.ItemPanel13)
        Me.Panel2.Controls.Add(Me.TextBoxMB6)
        Me.Panel2.Location = New System.Drawing.Point(3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(261, 128)
        Me.Panel2.TabIndex = 51
        'ButtonT2
        Me.ButtonT2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonT2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonT2.Enabled = False
        Me.ButtonT2.Location = New System.Drawing.Point(184, 98)
        Me.ButtonT2.Name = "ButtonT2"
        Me.ButtonT2.Size = New System.Drawing.Size(72, 25)
        Me.ButtonT2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonT2.TabIndex = 124
        Me.ButtonT2.Text = "房价代码"
        'TextBoxP1
        Me.TextBoxP1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxP1.Border.Class = "TextBoxBorder"
        Me.TextBoxP1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxP1.Enabled = False
        Me.TextBoxP1.FocusHighlightEnabled = True
        Me.TextBoxP1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxP1.Location = New System.Drawing.Point(69, 99)
        Me.TextBoxP1.Name = "TextBoxP1"
        Me.TextBoxP1.Size = New System.Drawing.Size(112, 23)
        Me.TextBoxP1.TabIndex = 123
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(9, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 122
        Me.Label1.Text = "房价代码:"
        'ControlContainerItem6
        Me.ControlContainerItem6.AllowItemResize = False
        Me.ControlContainerItem6.Control = Me.Panel2
        Me.ControlContainerItem6.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem6.Name = "ControlContainerItem6"
        'ImageList1
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "RowM.png")
        'SuperTabControl1
        Me.SuperTabControl1.BackColor = System.Drawing.Color.Transparent
        Me.SuperTabControl1.ControlBox.CloseBox.Name = ""
        Me.SuperTabControl1.ControlBox.MenuBox.Name = ""
        Me.SuperTabControl1.ControlBox.Name = ""
        Me.SuperTabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabControl1.ControlBox.MenuBox, Me.SuperTabControl1.ControlBox.CloseBox})
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel3)
        Me.SuperTabControl1.FixedTabSize = New System.Drawing.Size(110, 26)
        Me.SuperTabControl1.Location = New System.Drawing.Point(3, 406)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(788, 295)
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SuperTabControl1.TabIndex = 125
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2, Me.SuperTabItem3})
        Me.SuperTabControl1.Text = "SuperTabControl1"
        Me.SuperTabControl1.TextAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        'SuperTabControlPanel2
        Me.SuperTabControlPanel2.Controls.Add(Me.GroupBoxA2)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(788, 267)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
        'GroupBoxA2
        Me.GroupBoxA2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxA2.Controls.Add(Me.ListViewA2)
        Me.GroupBoxA2.Location = New System.Drawing.Point(1, -5)
        Me.GroupBoxA2.Name = "GroupBoxA2"
        Me.GroupBoxA2.Size = New System.Drawing.Size(636, 269)
        Me.GroupBoxA2.TabIndex = 102
        Me.GroupBoxA2.TabStop = False
        'ListViewA2
        Me.ListViewA2.BackColor = System.Drawing.Color.White
        Me.ListViewA2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewA2.CheckBoxes = True
        Me.ListViewA2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23})
        Me.ListViewA2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewA2.FullRowSelect = True
        Me.ListViewA2.GridLines = True
        Me.ListViewA2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewA2.HideSelection = False
        Me.ListViewA2.Location = New System.Drawing.Point(0, 8)
        Me.ListViewA2.MultiSelect = False
        Me.ListViewA2.Name = "ListViewA2"
        Me.ListViewA2.Size = New System.Drawing.Size(583, 243)
        Me.ListViewA2.SmallImageList = Me.ImageList1
        Me.ListViewA2.TabIndex = 9
        Me.ListViewA2.UseCompatibleStateImageBehavior = False
        Me.ListViewA2.View = System.Windows.Forms.View.Details
        'ColumnHeader15
        Me.ColumnHeader15.Text = "房号"
        Me.ColumnHeader15.Width = 70
        'ColumnHeader16
        Me.ColumnHeader16.Text = "姓名"
        Me.ColumnHeader16.Width = 80
        'ColumnHeader17
        Me.ColumnHeader17.Text = "入住时间"
        Me.ColumnHeader17.Width = 110
        'ColumnHeader18
        Me.ColumnHeader18.Text = "退房时间"
        Me.ColumnHeader18.Width = 110
        'ColumnHeader19
        Me.ColumnHeader19.Text = "天数"
        Me.ColumnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader19.Width = 40
        'ColumnHeader20
        Me.ColumnHeader20.Text = "状态"
        Me.ColumnHeader20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader20.Width = 40
        'ColumnHeader21
        Me.ColumnHeader21.Text = "房价"
        Me.ColumnHeader21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader21.Width = 50
        'ColumnHeader22
        Me.ColumnHeader22.Text = "方式"
        Me.ColumnHeader22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader22.Width = 40
        'ColumnHeader23
        Me.ColumnHeader23.Text = "房型"
        Me.ColumnHeader23.Width = 100
        'SuperTabItem2
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "2.正式排房信息"
        'SuperTabControlPanel1
        Me.SuperTabControlPanel1.Controls.Add(Me.GroupBoxA1)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(788, 267)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        'GroupBoxA1
        Me.GroupBoxA1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxA1.Controls.Add(Me.ListViewA1)
        Me.GroupBoxA1.Location = New System.Drawing.Point(1, -5)
        Me.GroupBoxA1.Name = "GroupBoxA1"
        Me.GroupBoxA1.Size = New System.Drawing.Size(783, 270)
        Me.GroupBoxA1.TabIndex = 102
        Me.GroupBoxA1.TabStop = False
        'ListViewA1
        Me.ListViewA1.BackColor = System.Drawing.Color.White
        Me.ListViewA1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewA1.CheckBoxes = True
        Me.ListViewA1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader2})
        Me.ListViewA1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewA1.FullRowSelect = True
        Me.ListViewA1.GridLines = True
        Me.ListViewA1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewA1.HideSelection = False
        Me.ListViewA1.Location = New System.Drawing.Point(0, 8)
        Me.ListViewA1.MultiSelect = False
        Me.ListViewA1.Name = "ListViewA1"
        Me.ListViewA1.Size = New System.Drawing.Size(781, 259)
        Me.ListViewA1.SmallImageList = Me.ImageList1
        Me.ListViewA1.TabIndex = 9
        Me.ListViewA1.UseCompatibleStateImageBehavior = False
        Me.ListViewA1.View = System.Windows.Forms.View.Details
        'ColumnHeader1
        Me.ColumnHeader1.Text = "房号"
        Me.ColumnHeader1.Width = 70
        'ColumnHeader3
        Me.ColumnHeader3.Text = "姓名"
        Me.ColumnHeader3.Width = 80
        'ColumnHeader4
        Me.ColumnHeader4.Text = "入住时间"
        Me.ColumnHeader4.Width = 110
        'ColumnHeader5
        Me.ColumnHeader5.Text = "退房时间"
        Me.ColumnHeader5.Width = 110
        'ColumnHeader6
        Me.ColumnHeader6.Text = "天数"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 40
        'ColumnHeader7
        Me.ColumnHeader7.Text = "状态"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 40
        'ColumnHeader8
        Me.ColumnHeader8.Text = "房价"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 50
        'ColumnHeader9
        Me.ColumnHeader9.Text = "方式"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader9.Width = 40
        'ColumnHeader2
        Me.ColumnHeader2.Text = "房型"
        Me.ColumnHeader2.Width = 100
        'SuperTabItem1
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.CanCustomize = False
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "1.预排房信息"
        'SuperTabControlPanel3
        Me.SuperTabControlPanel3.Controls.Add(Me.GroupBoxA3)
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(886, 267)
        Me.SuperTabControlPanel3.TabIndex = 0
        Me.SuperTabControlPanel3.TabItem = Me.SuperTabItem3
        'GroupBoxA3
        Me.GroupBoxA3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxA3.Controls.Add(Me.ListViewA3)
        Me.GroupBoxA3.Location = New System.Drawing.Point(1, -5)
        Me.GroupBoxA3.Name = "GroupBoxA3"
        Me.GroupBoxA3.Size = New System.Drawing.Size(881, 271)
        Me.GroupBoxA3.TabIndex = 103
        Me.GroupBoxA3.TabStop = False
        'ListViewA3
        Me.ListViewA3.AllowColumnReorder = True
        Me.ListViewA3.BackColor = System.Drawing.Color.White
        Me.ListViewA3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewA3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32})
        Me.ListViewA3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewA3.FullRowSelect = True
        Me.ListViewA3.GridLines = True
        Me.ListViewA3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewA3.HideSelection = False
        Me.ListViewA3.Location = New System.Drawing.Point(0, 8)
        Me.ListViewA3.MultiSelect = False
        Me.ListViewA3.Name = "ListViewA3"
        Me.ListViewA3.Size = New System.Drawing.Size(880, 204)
        Me.ListViewA3.SmallImageList = Me.ImageList1
        Me.ListViewA3.TabIndex = 9
        Me.ListViewA3.UseCompatibleStateImageBehavior = False
        Me.ListViewA3.View = System.Windows.Forms.View.Details
        'ColumnHeader24
        Me.ColumnHeader24.Text = "日期时间"
        Me.ColumnHeader24.Width = 114
        'ColumnHeader25
        Me.ColumnHeader25.Text = "账目名称"
        Me.ColumnHeader25.Width = 85
        'ColumnHeader26
        Me.ColumnHeader26.Text = "费用金额"
        Me.ColumnHeader26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader26.Width = 62
        'ColumnHeader27
        Me.ColumnHeader27.Text = "付款金额"
        Me.ColumnHeader27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader27.Width = 62
        'ColumnHeader28
        Me.ColumnHeader28.Text = "付款方式"
        Me.ColumnHeader28.Width = 62
        'ColumnHeader29
        Me.ColumnHeader29.Text = "账目单号"
        Me.ColumnHeader29.Width = 80
        'ColumnHeader30
        Me.ColumnHeader30.Text = "房号"
        Me.ColumnHeader30.Width = 45
        'ColumnHeader31
        Me.ColumnHeader31.Text = "操作员"
        'ColumnHeader32
        Me.ColumnHeader32.Text = "备注说明"
        Me.ColumnHeader32.Width = 280
        'SuperTabItem3
        Me.SuperTabItem3.AttachedControl = Me.SuperTabControlPanel3
        Me.SuperTabItem3.GlobalItem = False
        Me.SuperTabItem3.Name = "SuperTabItem3"
        Me.SuperTabItem3.Text = "3.预订押金明细"
        'Timer1
        Me.Timer1.Interval = 10
        'ItemPanel5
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
        Me.ItemPanel5.BackgroundStyle.PaddingLeft = 15
        Me.ItemPanel5.BackgroundStyle.PaddingRight = 10
        Me.ItemPanel5.BackgroundStyle.PaddingTop = 8
        Me.ItemPanel5.ContainerControlProcessDialogKey = True
        Me.ItemPanel5.DragDropSupport = True
        Me.ItemPanel5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelR2, Me.LabelR3, Me.LabelR4})
        Me.ItemPanel5.Location = New System.Drawing.Point(3, 370)
        Me.ItemPanel5.Name = "ItemPanel5"
        Me.ItemPanel5.Size = New System.Drawing.Size(442, 30)
        Me.ItemPanel5.TabIndex = 126
        Me.ItemPanel5.Text = "ItemPanel5"
        'LabelR2
        Me.LabelR2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelR2.Name = "LabelR2"
        Me.LabelR2.Text = "预排:"
        Me.LabelR2.Width = 100
        'LabelR3
        Me.LabelR3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelR3.Name = "LabelR3"
        Me.LabelR3.Text = "预订:"
        Me.LabelR3.Width = 100
        'LabelR4
        Me.LabelR4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelR4.Name = "LabelR4"
        Me.LabelR4.Text = "接待:"
        Me.LabelR4.Width = 100
        'ItemPanel6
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
        Me.ItemPanel6.Controls.Add(Me.ListView1)
        Me.ItemPanel6.DragDropSupport = True
        Me.ItemPanel6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem7})
        Me.ItemPanel6.Location = New System.Drawing.Point(451, 140)
        Me.ItemPanel6.Name = "ItemPanel6"
        Me.ItemPanel6.Size = New System.Drawing.Size(438, 284)
        Me.ItemPanel6.TabIndex = 127
        Me.ItemPanel6.Text = "ItemPanel6"
        'ListView1
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader33})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(3, 2)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(433, 280)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 10
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        'ColumnHeader10
        Me.ColumnHeader10.Text = "客房类型"
        Me.ColumnHeader10.Width = 124
        'ColumnHeader11
        Me.ColumnHeader11.Text = "门市价"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader11.Width = 50
        'ColumnHeader12
        Me.ColumnHeader12.Text = "当前价"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader12.Width = 56
        'ColumnHeader13
        Me.ColumnHeader13.Text = "可用房数"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'ColumnHeader14
        Me.ColumnHeader14.Text = "订房数"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader14.Width = 55
        'ColumnHeader33
        Me.ColumnHeader33.Text = "房间总数"
        Me.ColumnHeader33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'ControlContainerItem7
        Me.ControlContainerItem7.AllowItemResize = False
        Me.ControlContainerItem7.Control = Me.ListView1
        Me.ControlContainerItem7.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem7.Name = "ControlContainerItem7"
        'Panel4
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Location = New System.Drawing.Point(794, 432)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel4.Size = New System.Drawing.Size(95, 269)
        Me.Panel4.TabIndex = 128
        'Panel5
        Me.Panel5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel5.Controls.Add(Me.ButtonR2)
        Me.Panel5.Controls.Add(Me.ButtonX1)
        Me.Panel5.Controls.Add(Me.ButtonR6)
        Me.Panel5.Controls.Add(Me.ButtonR5)
        Me.Panel5.Controls.Add(Me.ButtonR4)
        Me.Panel5.Controls.Add(Me.ButtonR3)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(1, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(93, 267)
        Me.Panel5.TabIndex = 23
        'ButtonX4
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX4.Enabled = False
        Me.ButtonX4.Location = New System.Drawing.Point(90, 99)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(64, 22)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX4.TabIndex = 121
        Me.ButtonX4.Text = "主单接待"
        Me.ButtonX4.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        'frmBookEdit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 705)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Controls.Add(Me.ItemPanel6)
        Me.Controls.Add(Me.ItemPanel5)
        Me.Controls.Add(Me.ItemPanel4)
        Me.Controls.Add(Me.ItemPanel3)
        Me.Controls.Add(Me.ItemPanel2)
        Me.Controls.Add(Me.ItemPanel20)
        Me.Controls.Add(Me.ItemPanel15)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.Controls.Add(Me.Panel4)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBookEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "预订登记"
        Me.Panel8.ResumeLayout(False)
        Me.ItemPanel15.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.IntInputMB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IntInputMB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel20.ResumeLayout(False)
        Me.ItemPanel1.ResumeLayout(False)
        CType(Me.DateTimeMB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeMB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel3.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ItemPanel2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.DateTimeMB3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.GroupBoxA2.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.GroupBoxA1.ResumeLayout(False)
        Me.SuperTabControlPanel3.ResumeLayout(False)
        Me.GroupBoxA3.ResumeLayout(False)
        Me.ItemPanel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
