<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoomTypeEdit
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
        Me.Button1 = New DevComponents.DotNetBar.ButtonX
        Me.Button2 = New DevComponents.DotNetBar.ButtonX
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel
        Me.TextBoxV1 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxV2 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxV3 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxV4 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxV5 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxV6 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxV7 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxV8 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxVB = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxVC = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxVD = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxV9 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxVA = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxVE = New DevComponents.DotNetBar.TextBoxItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.ItemPanel5 = New DevComponents.DotNetBar.ItemPanel
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TextBoxX2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxX3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ItemPanel6 = New DevComponents.DotNetBar.ItemPanel
        Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TextBoxZ2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxZ1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CheckBoxZ1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ListView1 = New HotelRoomT6.ListViewDoubleBuffered
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.Panel1.SuspendLayout()
        Me.ItemPanel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ItemPanel6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ItemPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.Button1.Location = New System.Drawing.Point(23, 27)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 26)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "1.确定 F1"
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.Button2.Location = New System.Drawing.Point(23, 78)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 26)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "2.取消 ESC"
        '
        'ItemPanel2
        '
        '
        '
        '
        Me.ItemPanel2.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ItemPanel2.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel2.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ItemPanel2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel2.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ItemPanel2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel2.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel2.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel2.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel2.BackgroundStyle.PaddingLeft = 20
        Me.ItemPanel2.BackgroundStyle.PaddingRight = 20
        Me.ItemPanel2.BackgroundStyle.PaddingTop = 20
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TextBoxV1, Me.TextBoxV2, Me.TextBoxV3, Me.TextBoxV4, Me.TextBoxV5, Me.TextBoxV6, Me.TextBoxV7, Me.TextBoxV8, Me.TextBoxVB, Me.TextBoxVC, Me.TextBoxVD, Me.TextBoxV9, Me.TextBoxVA, Me.TextBoxVE})
        Me.ItemPanel2.ItemSpacing = 10
        Me.ItemPanel2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel2.Location = New System.Drawing.Point(390, 8)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(212, 465)
        Me.ItemPanel2.TabIndex = 6
        Me.ItemPanel2.Text = "ItemPanel2"
        '
        'TextBoxV1
        '
        Me.TextBoxV1.AlwaysShowCaption = True
        Me.TextBoxV1.Caption = "门市价格:"
        Me.TextBoxV1.FocusHighlightEnabled = True
        Me.TextBoxV1.Name = "TextBoxV1"
        Me.TextBoxV1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxV1.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxV2
        '
        Me.TextBoxV2.AlwaysShowCaption = True
        Me.TextBoxV2.Caption = "钟点房价:"
        Me.TextBoxV2.FocusHighlightEnabled = True
        Me.TextBoxV2.Name = "TextBoxV2"
        Me.TextBoxV2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxV2.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxV3
        '
        Me.TextBoxV3.AlwaysShowCaption = True
        Me.TextBoxV3.Caption = "散客价格:"
        Me.TextBoxV3.FocusHighlightEnabled = True
        Me.TextBoxV3.Name = "TextBoxV3"
        Me.TextBoxV3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxV3.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxV4
        '
        Me.TextBoxV4.AlwaysShowCaption = True
        Me.TextBoxV4.Caption = "凌晨房价:"
        Me.TextBoxV4.FocusHighlightEnabled = True
        Me.TextBoxV4.Name = "TextBoxV4"
        Me.TextBoxV4.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxV4.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxV5
        '
        Me.TextBoxV5.AlwaysShowCaption = True
        Me.TextBoxV5.Caption = "最低房价:"
        Me.TextBoxV5.FocusHighlightEnabled = True
        Me.TextBoxV5.Name = "TextBoxV5"
        Me.TextBoxV5.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxV5.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxV6
        '
        Me.TextBoxV6.AlwaysShowCaption = True
        Me.TextBoxV6.Caption = "服 务 费:"
        Me.TextBoxV6.FocusHighlightEnabled = True
        Me.TextBoxV6.Name = "TextBoxV6"
        Me.TextBoxV6.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxV6.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxV7
        '
        Me.TextBoxV7.AlwaysShowCaption = True
        Me.TextBoxV7.Caption = "超额预订:"
        Me.TextBoxV7.FocusHighlightEnabled = True
        Me.TextBoxV7.Name = "TextBoxV7"
        Me.TextBoxV7.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxV7.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxV8
        '
        Me.TextBoxV8.AlwaysShowCaption = True
        Me.TextBoxV8.Caption = "清扫金额:"
        Me.TextBoxV8.FocusHighlightEnabled = True
        Me.TextBoxV8.Name = "TextBoxV8"
        Me.TextBoxV8.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxV8.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxVB
        '
        Me.TextBoxVB.AlwaysShowCaption = True
        Me.TextBoxVB.Caption = "续住清扫:"
        Me.TextBoxVB.FocusHighlightEnabled = True
        Me.TextBoxVB.Name = "TextBoxVB"
        Me.TextBoxVB.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxVB.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxVC
        '
        Me.TextBoxVC.AlwaysShowCaption = True
        Me.TextBoxVC.Caption = "钟点清扫:"
        Me.TextBoxVC.FocusHighlightEnabled = True
        Me.TextBoxVC.Name = "TextBoxVC"
        Me.TextBoxVC.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxVC.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxVD
        '
        Me.TextBoxVD.AlwaysShowCaption = True
        Me.TextBoxVD.Caption = "抹尘清扫:"
        Me.TextBoxVD.Name = "TextBoxVD"
        Me.TextBoxVD.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxVD.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxV9
        '
        Me.TextBoxV9.AlwaysShowCaption = True
        Me.TextBoxV9.Caption = "床 位 数:"
        Me.TextBoxV9.FocusHighlightEnabled = True
        Me.TextBoxV9.Name = "TextBoxV9"
        Me.TextBoxV9.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxV9.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxVA
        '
        Me.TextBoxVA.AlwaysShowCaption = True
        Me.TextBoxVA.Caption = "入住押金:"
        Me.TextBoxVA.Name = "TextBoxVA"
        Me.TextBoxVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxVA.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxVE
        '
        Me.TextBoxVE.AlwaysShowCaption = True
        Me.TextBoxVE.Caption = "抹尘天数:"
        Me.TextBoxVE.Name = "TextBoxVE"
        Me.TextBoxVE.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxVE.WatermarkColor = System.Drawing.SystemColors.GrayText
        Me.TextBoxVE.WatermarkText = "0表示不使用"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ButtonX3)
        Me.Panel1.Controls.Add(Me.ButtonX1)
        Me.Panel1.Controls.Add(Me.ButtonX2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(121, 437)
        Me.Panel1.TabIndex = 10
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX3.Location = New System.Drawing.Point(23, 395)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.TabIndex = 4
        Me.ButtonX3.Text = "删除钟点"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX1.Location = New System.Drawing.Point(23, 301)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 3
        Me.ButtonX1.Text = "添加钟点"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX2.Location = New System.Drawing.Point(23, 348)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(75, 26)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX2.TabIndex = 2
        Me.ButtonX2.Text = "编辑钟点"
        '
        'ItemPanel5
        '
        '
        '
        '
        Me.ItemPanel5.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ItemPanel5.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel5.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ItemPanel5.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel5.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ItemPanel5.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel5.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel5.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel5.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel5.ContainerControlProcessDialogKey = True
        Me.ItemPanel5.Controls.Add(Me.Panel1)
        Me.ItemPanel5.DragDropSupport = True
        Me.ItemPanel5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
        Me.ItemPanel5.Location = New System.Drawing.Point(610, 8)
        Me.ItemPanel5.Name = "ItemPanel5"
        Me.ItemPanel5.Size = New System.Drawing.Size(127, 465)
        Me.ItemPanel5.TabIndex = 10
        Me.ItemPanel5.Text = "ItemPanel3"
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
        Me.Panel2.Controls.Add(Me.TextBoxX2)
        Me.Panel2.Controls.Add(Me.TextBoxX1)
        Me.Panel2.Controls.Add(Me.TextBoxX3)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(357, 129)
        Me.Panel2.TabIndex = 12
        '
        'TextBoxX2
        '
        '
        '
        '
        Me.TextBoxX2.Border.Class = "TextBoxBorder"
        Me.TextBoxX2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX2.FocusHighlightEnabled = True
        Me.TextBoxX2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxX2.Location = New System.Drawing.Point(71, 47)
        Me.TextBoxX2.Name = "TextBoxX2"
        Me.TextBoxX2.Size = New System.Drawing.Size(133, 21)
        Me.TextBoxX2.TabIndex = 5
        '
        'TextBoxX1
        '
        '
        '
        '
        Me.TextBoxX1.Border.Class = "TextBoxBorder"
        Me.TextBoxX1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX1.FocusHighlightEnabled = True
        Me.TextBoxX1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxX1.Location = New System.Drawing.Point(71, 13)
        Me.TextBoxX1.Name = "TextBoxX1"
        Me.TextBoxX1.Size = New System.Drawing.Size(133, 21)
        Me.TextBoxX1.TabIndex = 4
        '
        'TextBoxX3
        '
        '
        '
        '
        Me.TextBoxX3.Border.Class = "TextBoxBorder"
        Me.TextBoxX3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX3.FocusHighlightEnabled = True
        Me.TextBoxX3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxX3.Location = New System.Drawing.Point(71, 81)
        Me.TextBoxX3.Multiline = True
        Me.TextBoxX3.Name = "TextBoxX3"
        Me.TextBoxX3.Size = New System.Drawing.Size(283, 37)
        Me.TextBoxX3.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "房型说明:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "房型简码:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "客房类型:"
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'ItemPanel6
        '
        '
        '
        '
        Me.ItemPanel6.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ItemPanel6.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel6.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ItemPanel6.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel6.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel6.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ItemPanel6.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel6.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel6.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel6.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel6.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel6.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel6.ContainerControlProcessDialogKey = True
        Me.ItemPanel6.Controls.Add(Me.Panel2)
        Me.ItemPanel6.DragDropSupport = True
        Me.ItemPanel6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem3})
        Me.ItemPanel6.Location = New System.Drawing.Point(9, 8)
        Me.ItemPanel6.Name = "ItemPanel6"
        Me.ItemPanel6.Size = New System.Drawing.Size(371, 139)
        Me.ItemPanel6.TabIndex = 1
        Me.ItemPanel6.Text = "ItemPanel6"
        '
        'ControlContainerItem3
        '
        Me.ControlContainerItem3.AllowItemResize = False
        Me.ControlContainerItem3.Control = Me.Panel2
        Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem3.Name = "ControlContainerItem3"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListView1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 266)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(372, 207)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.CheckBoxZ1)
        Me.Panel3.Controls.Add(Me.TextBoxZ2)
        Me.Panel3.Controls.Add(Me.TextBoxZ1)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Location = New System.Drawing.Point(3, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(312, 101)
        Me.Panel3.TabIndex = 12
        '
        'TextBoxZ2
        '
        '
        '
        '
        Me.TextBoxZ2.Border.Class = "TextBoxBorder"
        Me.TextBoxZ2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxZ2.FocusHighlightEnabled = True
        Me.TextBoxZ2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxZ2.Location = New System.Drawing.Point(145, 46)
        Me.TextBoxZ2.Name = "TextBoxZ2"
        Me.TextBoxZ2.Size = New System.Drawing.Size(85, 21)
        Me.TextBoxZ2.TabIndex = 15
        '
        'TextBoxZ1
        '
        '
        '
        '
        Me.TextBoxZ1.Border.Class = "TextBoxBorder"
        Me.TextBoxZ1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxZ1.FocusHighlightEnabled = True
        Me.TextBoxZ1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxZ1.Location = New System.Drawing.Point(145, 13)
        Me.TextBoxZ1.Name = "TextBoxZ1"
        Me.TextBoxZ1.Size = New System.Drawing.Size(85, 21)
        Me.TextBoxZ1.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 12)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "每超一个小时加收费用:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 12)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "钟点房起租时间(小时):"
        '
        'CheckBoxZ1
        '
        '
        '
        '
        Me.CheckBoxZ1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxZ1.Location = New System.Drawing.Point(14, 75)
        Me.CheckBoxZ1.Name = "CheckBoxZ1"
        Me.CheckBoxZ1.Size = New System.Drawing.Size(175, 20)
        Me.CheckBoxZ1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxZ1.TabIndex = 18
        Me.CheckBoxZ1.Text = "启用本房型钟点房计算参数"
        '
        'ItemPanel1
        '
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ItemPanel1.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ItemPanel1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Controls.Add(Me.Panel3)
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
        Me.ItemPanel1.Location = New System.Drawing.Point(9, 156)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(371, 110)
        Me.ItemPanel1.TabIndex = 13
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel3
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(3, 10)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(366, 195)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 10
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "钟点名称"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "起租价格"
        Me.ColumnHeader4.Width = 62
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "起租时间*小时"
        Me.ColumnHeader1.Width = 95
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "每小时加收"
        Me.ColumnHeader2.Width = 80
        '
        'frmRoomTypeEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 482)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ItemPanel6)
        Me.Controls.Add(Me.ItemPanel5)
        Me.Controls.Add(Me.ItemPanel2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRoomTypeEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "编辑客房类型"
        Me.Panel1.ResumeLayout(False)
        Me.ItemPanel5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ItemPanel6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ItemPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents TextBoxV1 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxV2 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxV3 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxV4 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxV5 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxV6 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxV7 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxV8 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxV9 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxVA As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ItemPanel5 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBoxVB As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxVC As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxX2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ItemPanel6 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ControlContainerItem3 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxVD As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxVE As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView1 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxZ2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxZ1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxZ1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
End Class
