<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoomStateViewSet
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
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.TextBoxItem1 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxItem2 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxItem3 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxItem4 = New DevComponents.DotNetBar.TextBoxItem
        Me.CheckBoxItem17 = New DevComponents.DotNetBar.CheckBoxItem
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel
        Me.CheckBoxItem1 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem2 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem3 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem4 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem5 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem8 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem11 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem12 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem6 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem7 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem9 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem10 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem13 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem14 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem15 = New DevComponents.DotNetBar.CheckBoxItem
        Me.CheckBoxItem16 = New DevComponents.DotNetBar.CheckBoxItem
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX
        Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.OptionA2 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Label1 = New System.Windows.Forms.Label
        Me.OptionA1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ItemPanel4 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ItemPanel5 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.CheckBoxX1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckFont2 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.CheckFont1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ComboBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label4 = New System.Windows.Forms.Label
        Me.ItemPanel6 = New DevComponents.DotNetBar.ItemPanel
        Me.ColorPickerDropDown1 = New DevComponents.DotNetBar.ColorPickerDropDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem
        Me.CheckBoxX2 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ItemPanel7 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ItemPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ItemPanel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemPanel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ItemPanel7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(22, 17)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(76, 27)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX2.TabIndex = 3
        Me.ButtonX2.Text = "取消 ESC"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(22, 73)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(76, 27)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 4
        Me.ButtonX1.Text = "保存 F1"
        '
        'ItemPanel1
        '
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ItemPanel1.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ItemPanel1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.BackgroundStyle.PaddingLeft = 10
        Me.ItemPanel1.BackgroundStyle.PaddingRight = 20
        Me.ItemPanel1.BackgroundStyle.PaddingTop = 15
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TextBoxItem1, Me.TextBoxItem2, Me.TextBoxItem3, Me.TextBoxItem4, Me.CheckBoxItem17})
        Me.ItemPanel1.ItemSpacing = 10
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.Location = New System.Drawing.Point(9, 9)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(196, 173)
        Me.ItemPanel1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ItemPanel1.TabIndex = 1
        '
        'TextBoxItem1
        '
        Me.TextBoxItem1.AlwaysShowCaption = True
        Me.TextBoxItem1.Caption = "单元格高度:"
        Me.TextBoxItem1.FocusHighlightEnabled = True
        Me.TextBoxItem1.Name = "TextBoxItem1"
        Me.TextBoxItem1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxItem1.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxItem2
        '
        Me.TextBoxItem2.AlwaysShowCaption = True
        Me.TextBoxItem2.Caption = "单元格宽度:"
        Me.TextBoxItem2.FocusHighlightEnabled = True
        Me.TextBoxItem2.Name = "TextBoxItem2"
        Me.TextBoxItem2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxItem2.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxItem3
        '
        Me.TextBoxItem3.AlwaysShowCaption = True
        Me.TextBoxItem3.Caption = "单元列间距:"
        Me.TextBoxItem3.FocusHighlightEnabled = True
        Me.TextBoxItem3.Name = "TextBoxItem3"
        Me.TextBoxItem3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxItem3.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxItem4
        '
        Me.TextBoxItem4.AlwaysShowCaption = True
        Me.TextBoxItem4.Caption = "单元行间距:"
        Me.TextBoxItem4.Name = "TextBoxItem4"
        Me.TextBoxItem4.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxItem4.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'CheckBoxItem17
        '
        Me.CheckBoxItem17.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Right
        Me.CheckBoxItem17.Name = "CheckBoxItem17"
        Me.CheckBoxItem17.Text = "单元格大小启用本地存储"
        '
        'ItemPanel2
        '
        '
        '
        '
        Me.ItemPanel2.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ItemPanel2.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel2.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ItemPanel2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ItemPanel2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel2.BackgroundStyle.PaddingLeft = 18
        Me.ItemPanel2.BackgroundStyle.PaddingRight = 10
        Me.ItemPanel2.BackgroundStyle.PaddingTop = 10
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxItem1, Me.CheckBoxItem2, Me.CheckBoxItem3, Me.CheckBoxItem4, Me.CheckBoxItem5, Me.CheckBoxItem8, Me.CheckBoxItem11, Me.CheckBoxItem12, Me.CheckBoxItem6, Me.CheckBoxItem7, Me.CheckBoxItem9, Me.CheckBoxItem10, Me.CheckBoxItem13, Me.CheckBoxItem14, Me.CheckBoxItem15, Me.CheckBoxItem16})
        Me.ItemPanel2.ItemSpacing = 8
        Me.ItemPanel2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel2.Location = New System.Drawing.Point(215, 9)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(148, 497)
        Me.ItemPanel2.TabIndex = 2
        '
        'CheckBoxItem1
        '
        Me.CheckBoxItem1.Name = "CheckBoxItem1"
        Me.CheckBoxItem1.Text = "显示客房类型"
        '
        'CheckBoxItem2
        '
        Me.CheckBoxItem2.Name = "CheckBoxItem2"
        Me.CheckBoxItem2.Text = "显示客房名称"
        '
        'CheckBoxItem3
        '
        Me.CheckBoxItem3.Name = "CheckBoxItem3"
        Me.CheckBoxItem3.Text = "显示客房状态"
        '
        'CheckBoxItem4
        '
        Me.CheckBoxItem4.Name = "CheckBoxItem4"
        Me.CheckBoxItem4.Text = "显示宾客名称"
        '
        'CheckBoxItem5
        '
        Me.CheckBoxItem5.Name = "CheckBoxItem5"
        Me.CheckBoxItem5.Text = "显示宾客类型"
        '
        'CheckBoxItem8
        '
        Me.CheckBoxItem8.Name = "CheckBoxItem8"
        Me.CheckBoxItem8.Text = "显示关联状态"
        '
        'CheckBoxItem11
        '
        Me.CheckBoxItem11.Name = "CheckBoxItem11"
        Me.CheckBoxItem11.Text = "显示联房标识"
        '
        'CheckBoxItem12
        '
        Me.CheckBoxItem12.Name = "CheckBoxItem12"
        Me.CheckBoxItem12.Text = "显示客房价格"
        '
        'CheckBoxItem6
        '
        Me.CheckBoxItem6.BeginGroup = True
        Me.CheckBoxItem6.Name = "CheckBoxItem6"
        Me.CheckBoxItem6.Text = "显示房态参照图"
        '
        'CheckBoxItem7
        '
        Me.CheckBoxItem7.Enabled = False
        Me.CheckBoxItem7.Name = "CheckBoxItem7"
        Me.CheckBoxItem7.Text = "显示导航栏"
        '
        'CheckBoxItem9
        '
        Me.CheckBoxItem9.Name = "CheckBoxItem9"
        Me.CheckBoxItem9.Text = "显示房数统计"
        '
        'CheckBoxItem10
        '
        Me.CheckBoxItem10.Name = "CheckBoxItem10"
        Me.CheckBoxItem10.Text = "自动排列房态"
        '
        'CheckBoxItem13
        '
        Me.CheckBoxItem13.Name = "CheckBoxItem13"
        Me.CheckBoxItem13.Text = "显示预排房状态"
        '
        'CheckBoxItem14
        '
        Me.CheckBoxItem14.BeginGroup = True
        Me.CheckBoxItem14.Name = "CheckBoxItem14"
        Me.CheckBoxItem14.Text = "显示客房信息"
        '
        'CheckBoxItem15
        '
        Me.CheckBoxItem15.Name = "CheckBoxItem15"
        Me.CheckBoxItem15.Text = "显示账户余额"
        '
        'CheckBoxItem16
        '
        Me.CheckBoxItem16.Name = "CheckBoxItem16"
        Me.CheckBoxItem16.Text = "显示入住人数"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(22, 152)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(76, 27)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.TabIndex = 5
        Me.ButtonX3.Text = "更新房态"
        '
        'ItemPanel3
        '
        '
        '
        '
        Me.ItemPanel3.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ItemPanel3.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel3.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ItemPanel3.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel3.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ItemPanel3.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel3.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel3.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel3.ContainerControlProcessDialogKey = True
        Me.ItemPanel3.Controls.Add(Me.Panel1)
        Me.ItemPanel3.DragDropSupport = True
        Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
        Me.ItemPanel3.Location = New System.Drawing.Point(9, 389)
        Me.ItemPanel3.Name = "ItemPanel3"
        Me.ItemPanel3.Size = New System.Drawing.Size(196, 117)
        Me.ItemPanel3.TabIndex = 6
        Me.ItemPanel3.Text = "ItemPanel3"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.OptionA2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.OptionA1)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(190, 96)
        Me.Panel1.TabIndex = 7
        '
        'OptionA2
        '
        '
        '
        '
        Me.OptionA2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionA2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptionA2.Location = New System.Drawing.Point(12, 62)
        Me.OptionA2.Name = "OptionA2"
        Me.OptionA2.Size = New System.Drawing.Size(127, 23)
        Me.OptionA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.OptionA2.TabIndex = 2
        Me.OptionA2.Text = "进入账务处理界面"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "房态图中住房房双击鼠标左键"
        '
        'OptionA1
        '
        '
        '
        '
        Me.OptionA1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionA1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.OptionA1.Location = New System.Drawing.Point(12, 33)
        Me.OptionA1.Name = "OptionA1"
        Me.OptionA1.Size = New System.Drawing.Size(127, 23)
        Me.OptionA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.OptionA1.TabIndex = 0
        Me.OptionA1.Text = "进入宾客资料界面"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel1
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'ItemPanel4
        '
        '
        '
        '
        Me.ItemPanel4.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ItemPanel4.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel4.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ItemPanel4.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel4.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel4.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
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
        Me.ItemPanel4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
        Me.ItemPanel4.Location = New System.Drawing.Point(373, 9)
        Me.ItemPanel4.Name = "ItemPanel4"
        Me.ItemPanel4.Size = New System.Drawing.Size(128, 497)
        Me.ItemPanel4.TabIndex = 7
        Me.ItemPanel4.Text = "ItemPanel4"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.ButtonX2)
        Me.Panel2.Controls.Add(Me.ButtonX1)
        Me.Panel2.Controls.Add(Me.ButtonX3)
        Me.Panel2.Location = New System.Drawing.Point(3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(122, 437)
        Me.Panel2.TabIndex = 8
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = False
        Me.ControlContainerItem2.Control = Me.Panel2
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(16, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(79, 27)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'ItemPanel5
        '
        '
        '
        '
        Me.ItemPanel5.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ItemPanel5.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel5.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ItemPanel5.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ItemPanel5.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel5.ContainerControlProcessDialogKey = True
        Me.ItemPanel5.Controls.Add(Me.Panel3)
        Me.ItemPanel5.DragDropSupport = True
        Me.ItemPanel5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem3})
        Me.ItemPanel5.Location = New System.Drawing.Point(9, 192)
        Me.ItemPanel5.Name = "ItemPanel5"
        Me.ItemPanel5.Size = New System.Drawing.Size(196, 187)
        Me.ItemPanel5.TabIndex = 8
        Me.ItemPanel5.Text = "ItemPanel5"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.CheckBoxX1)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.ComboBox1)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.ItemPanel6)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Location = New System.Drawing.Point(3, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(190, 173)
        Me.Panel3.TabIndex = 9
        '
        'CheckBoxX1
        '
        '
        '
        '
        Me.CheckBoxX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX1.Location = New System.Drawing.Point(16, 141)
        Me.CheckBoxX1.Name = "CheckBoxX1"
        Me.CheckBoxX1.Size = New System.Drawing.Size(162, 22)
        Me.CheckBoxX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.CheckBoxX1.TabIndex = 8
        Me.CheckBoxX1.Text = "空房字体颜色和房号一致"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckFont2)
        Me.GroupBox1.Controls.Add(Me.CheckFont1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(162, 41)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'CheckFont2
        '
        '
        '
        '
        Me.CheckFont2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckFont2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.CheckFont2.Location = New System.Drawing.Point(86, 14)
        Me.CheckFont2.Name = "CheckFont2"
        Me.CheckFont2.Size = New System.Drawing.Size(74, 19)
        Me.CheckFont2.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.CheckFont2.TabIndex = 7
        Me.CheckFont2.Text = "大号字体"
        '
        'CheckFont1
        '
        '
        '
        '
        Me.CheckFont1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckFont1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.CheckFont1.Location = New System.Drawing.Point(8, 14)
        Me.CheckFont1.Name = "CheckFont1"
        Me.CheckFont1.Size = New System.Drawing.Size(74, 19)
        Me.CheckFont1.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.CheckFont1.TabIndex = 6
        Me.CheckFont1.Text = "小号字体"
        '
        'ComboBox1
        '
        Me.ComboBox1.DisplayMember = "Text"
        Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.ItemHeight = 17
        Me.ComboBox1.Location = New System.Drawing.Point(96, 65)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(82, 23)
        Me.ComboBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.ComboBox1.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "房态自动刷新"
        '
        'ItemPanel6
        '
        '
        '
        '
        Me.ItemPanel6.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel6.ContainerControlProcessDialogKey = True
        Me.ItemPanel6.DragDropSupport = True
        Me.ItemPanel6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ColorPickerDropDown1})
        Me.ItemPanel6.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel6.Location = New System.Drawing.Point(96, 27)
        Me.ItemPanel6.Name = "ItemPanel6"
        Me.ItemPanel6.Size = New System.Drawing.Size(82, 27)
        Me.ItemPanel6.TabIndex = 10
        Me.ItemPanel6.Text = "ItemPanel6"
        '
        'ColorPickerDropDown1
        '
        Me.ColorPickerDropDown1.Name = "ColorPickerDropDown1"
        Me.ColorPickerDropDown1.SubItemsExpandWidth = 20
        Me.ColorPickerDropDown1.Text = "设置颜色"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(37, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "未设置"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "房态图背景色"
        '
        'ControlContainerItem3
        '
        Me.ControlContainerItem3.AllowItemResize = False
        Me.ControlContainerItem3.Control = Me.Panel3
        Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        '
        'CheckBoxX2
        '
        '
        '
        '
        Me.CheckBoxX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxX2.Location = New System.Drawing.Point(16, 12)
        Me.CheckBoxX2.Name = "CheckBoxX2"
        Me.CheckBoxX2.Size = New System.Drawing.Size(404, 23)
        Me.CheckBoxX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.CheckBoxX2.TabIndex = 9
        Me.CheckBoxX2.Text = "打开实时房态界面时自动关闭所有已打开的窗体界面"
        '
        'ItemPanel7
        '
        '
        '
        '
        Me.ItemPanel7.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ItemPanel7.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel7.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ItemPanel7.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel7.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel7.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ItemPanel7.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel7.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel7.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel7.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel7.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel7.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel7.ContainerControlProcessDialogKey = True
        Me.ItemPanel7.Controls.Add(Me.Panel4)
        Me.ItemPanel7.DragDropSupport = True
        Me.ItemPanel7.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem4})
        Me.ItemPanel7.Location = New System.Drawing.Point(9, 512)
        Me.ItemPanel7.Name = "ItemPanel7"
        Me.ItemPanel7.Size = New System.Drawing.Size(492, 53)
        Me.ItemPanel7.TabIndex = 10
        Me.ItemPanel7.Text = "ItemPanel7"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.CheckBoxX2)
        Me.Panel4.Location = New System.Drawing.Point(3, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(470, 45)
        Me.Panel4.TabIndex = 7
        '
        'ControlContainerItem4
        '
        Me.ControlContainerItem4.AllowItemResize = False
        Me.ControlContainerItem4.Control = Me.Panel4
        Me.ControlContainerItem4.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem4.Name = "ControlContainerItem4"
        '
        'frmRoomStateViewSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 570)
        Me.Controls.Add(Me.ItemPanel7)
        Me.Controls.Add(Me.ItemPanel5)
        Me.Controls.Add(Me.ItemPanel4)
        Me.Controls.Add(Me.ItemPanel3)
        Me.Controls.Add(Me.ItemPanel2)
        Me.Controls.Add(Me.ItemPanel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRoomStateViewSet"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "房态图参数设置"
        Me.ItemPanel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ItemPanel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ItemPanel7.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents TextBoxItem1 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxItem2 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxItem3 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents CheckBoxItem1 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxItem2 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxItem3 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxItem4 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxItem5 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxItem6 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxItem7 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxItem4 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents CheckBoxItem8 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemPanel3 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents OptionA2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OptionA1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ItemPanel4 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents CheckBoxItem9 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ItemPanel5 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ControlContainerItem3 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ItemPanel6 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ColorPickerDropDown1 As DevComponents.DotNetBar.ColorPickerDropDown
    Friend WithEvents CheckBoxItem10 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxItem11 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxItem12 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxItem13 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ComboBox1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxItem14 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxItem15 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckFont2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckFont1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxItem16 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxItem17 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBoxX2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ItemPanel7 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ControlContainerItem4 As DevComponents.DotNetBar.ControlContainerItem
End Class
