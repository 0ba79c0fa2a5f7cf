<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelfRoomView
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
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RoomView1 = New TRoomView.RoomView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ItemPanel4 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.LabelR5 = New System.Windows.Forms.Label
        Me.LabelR4 = New System.Windows.Forms.Label
        Me.LabelR3 = New System.Windows.Forms.Label
        Me.LabelR2 = New System.Windows.Forms.Label
        Me.LabelR1 = New System.Windows.Forms.Label
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ButtonT2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonT1 = New DevComponents.DotNetBar.ButtonX
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel
        Me.BTItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.BTItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.BTItem3 = New DevComponents.DotNetBar.ButtonItem
        Me.BTItem4 = New DevComponents.DotNetBar.ButtonItem
        Me.BTItem5 = New DevComponents.DotNetBar.ButtonItem
        Me.BTItem6 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonF2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonF1 = New DevComponents.DotNetBar.ButtonX
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.BFItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.BFItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.BFItem3 = New DevComponents.DotNetBar.ButtonItem
        Me.BFItem4 = New DevComponents.DotNetBar.ButtonItem
        Me.BFItem5 = New DevComponents.DotNetBar.ButtonItem
        Me.BFItem6 = New DevComponents.DotNetBar.ButtonItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox0 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBoxb = New System.Windows.Forms.GroupBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ItemPanel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ItemPanel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox0.SuspendLayout()
        Me.GroupBoxb.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonX1.Location = New System.Drawing.Point(512, 8)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.ButtonX1.Size = New System.Drawing.Size(84, 39)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 0
        Me.ButtonX1.Text = "退出系统"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RoomView1)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(483, 516)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'RoomView1
        '
        Me.RoomView1.AutoScroll = True
        Me.RoomView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.RoomView1.CausesValidation = False
        Me.RoomView1.Location = New System.Drawing.Point(1, 7)
        Me.RoomView1.MyPopupMenu = Nothing
        Me.RoomView1.Name = "RoomView1"
        Me.RoomView1.Size = New System.Drawing.Size(451, 324)
        Me.RoomView1.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.ItemPanel4)
        Me.GroupBox2.Controls.Add(Me.ItemPanel3)
        Me.GroupBox2.Controls.Add(Me.ButtonT2)
        Me.GroupBox2.Controls.Add(Me.ButtonT1)
        Me.GroupBox2.Controls.Add(Me.ItemPanel2)
        Me.GroupBox2.Controls.Add(Me.ButtonF2)
        Me.GroupBox2.Controls.Add(Me.ButtonF1)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.ItemPanel1)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Location = New System.Drawing.Point(491, 50)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(612, 522)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'ItemPanel4
        '
        '
        '
        '
        Me.ItemPanel4.BackgroundStyle.BackColor = System.Drawing.Color.White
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
        Me.ItemPanel4.Controls.Add(Me.Panel3)
        Me.ItemPanel4.DragDropSupport = True
        Me.ItemPanel4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
        Me.ItemPanel4.Location = New System.Drawing.Point(3, 223)
        Me.ItemPanel4.Name = "ItemPanel4"
        Me.ItemPanel4.Size = New System.Drawing.Size(605, 75)
        Me.ItemPanel4.TabIndex = 16
        Me.ItemPanel4.Text = "ItemPanel4"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.LabelR5)
        Me.Panel3.Controls.Add(Me.LabelR4)
        Me.Panel3.Controls.Add(Me.LabelR3)
        Me.Panel3.Controls.Add(Me.LabelR2)
        Me.Panel3.Controls.Add(Me.LabelR1)
        Me.Panel3.Location = New System.Drawing.Point(3, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(599, 68)
        Me.Panel3.TabIndex = 16
        '
        'LabelR5
        '
        Me.LabelR5.AutoSize = True
        Me.LabelR5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelR5.Location = New System.Drawing.Point(109, 42)
        Me.LabelR5.Name = "LabelR5"
        Me.LabelR5.Size = New System.Drawing.Size(56, 16)
        Me.LabelR5.TabIndex = 4
        Me.LabelR5.Text = "属性："
        '
        'LabelR4
        '
        Me.LabelR4.AutoSize = True
        Me.LabelR4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelR4.Location = New System.Drawing.Point(503, 13)
        Me.LabelR4.Name = "LabelR4"
        Me.LabelR4.Size = New System.Drawing.Size(56, 16)
        Me.LabelR4.TabIndex = 3
        Me.LabelR4.Text = "楼层："
        '
        'LabelR3
        '
        Me.LabelR3.AutoSize = True
        Me.LabelR3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelR3.Location = New System.Drawing.Point(338, 13)
        Me.LabelR3.Name = "LabelR3"
        Me.LabelR3.Size = New System.Drawing.Size(56, 16)
        Me.LabelR3.TabIndex = 2
        Me.LabelR3.Text = "房价："
        '
        'LabelR2
        '
        Me.LabelR2.AutoSize = True
        Me.LabelR2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelR2.Location = New System.Drawing.Point(109, 13)
        Me.LabelR2.Name = "LabelR2"
        Me.LabelR2.Size = New System.Drawing.Size(56, 16)
        Me.LabelR2.TabIndex = 1
        Me.LabelR2.Text = "房型："
        '
        'LabelR1
        '
        Me.LabelR1.AutoSize = True
        Me.LabelR1.Font = New System.Drawing.Font("宋体", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelR1.Location = New System.Drawing.Point(8, 16)
        Me.LabelR1.Name = "LabelR1"
        Me.LabelR1.Size = New System.Drawing.Size(114, 33)
        Me.LabelR1.TabIndex = 0
        Me.LabelR1.Text = "房号："
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = False
        Me.ControlContainerItem2.Control = Me.Panel3
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        '
        'ItemPanel3
        '
        '
        '
        '
        Me.ItemPanel3.BackgroundStyle.BackColor = System.Drawing.Color.White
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
        Me.ItemPanel3.Controls.Add(Me.Panel2)
        Me.ItemPanel3.DragDropSupport = True
        Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
        Me.ItemPanel3.Location = New System.Drawing.Point(3, 164)
        Me.ItemPanel3.Name = "ItemPanel3"
        Me.ItemPanel3.Size = New System.Drawing.Size(605, 60)
        Me.ItemPanel3.TabIndex = 15
        Me.ItemPanel3.Text = "ItemPanel3"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.ButtonX3)
        Me.Panel2.Controls.Add(Me.ButtonX2)
        Me.Panel2.Controls.Add(Me.ButtonX1)
        Me.Panel2.Location = New System.Drawing.Point(3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(599, 56)
        Me.Panel2.TabIndex = 16
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonX3.Location = New System.Drawing.Point(237, 8)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.ButtonX3.Size = New System.Drawing.Size(91, 39)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.TabIndex = 2
        Me.ButtonX3.Text = "确认选房"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonX2.Location = New System.Drawing.Point(8, 8)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(8)
        Me.ButtonX2.Size = New System.Drawing.Size(91, 39)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX2.TabIndex = 1
        Me.ButtonX2.Text = "查看大图"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel2
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'ButtonT2
        '
        Me.ButtonT2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonT2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonT2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonT2.Image = Global.HotelRoomT6.My.Resources.Resources.right
        Me.ButtonT2.Location = New System.Drawing.Point(566, 86)
        Me.ButtonT2.Name = "ButtonT2"
        Me.ButtonT2.Size = New System.Drawing.Size(42, 62)
        Me.ButtonT2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonT2.TabIndex = 12
        '
        'ButtonT1
        '
        Me.ButtonT1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonT1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonT1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonT1.Image = Global.HotelRoomT6.My.Resources.Resources.left
        Me.ButtonT1.Location = New System.Drawing.Point(3, 86)
        Me.ButtonT1.Name = "ButtonT1"
        Me.ButtonT1.Size = New System.Drawing.Size(42, 62)
        Me.ButtonT1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonT1.TabIndex = 11
        '
        'ItemPanel2
        '
        '
        '
        '
        Me.ItemPanel2.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ItemPanel2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel2.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel2.BackgroundStyle.PaddingLeft = 10
        Me.ItemPanel2.BackgroundStyle.PaddingRight = 10
        Me.ItemPanel2.BackgroundStyle.PaddingTop = 5
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.BTItem1, Me.BTItem2, Me.BTItem3, Me.BTItem4, Me.BTItem5, Me.BTItem6})
        Me.ItemPanel2.ItemSpacing = 4
        Me.ItemPanel2.Location = New System.Drawing.Point(45, 86)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(521, 62)
        Me.ItemPanel2.TabIndex = 13
        Me.ItemPanel2.Text = "ItemPanel2"
        '
        'BTItem1
        '
        Me.BTItem1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.BTItem1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BTItem1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTItem1.FixedSize = New System.Drawing.Size(80, 50)
        Me.BTItem1.Name = "BTItem1"
        Me.BTItem1.OptionGroup = "RoomFloor"
        Me.BTItem1.Text = "ButtonItem1"
        Me.BTItem1.Visible = False
        '
        'BTItem2
        '
        Me.BTItem2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.BTItem2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BTItem2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTItem2.FixedSize = New System.Drawing.Size(80, 50)
        Me.BTItem2.Name = "BTItem2"
        Me.BTItem2.OptionGroup = "RoomFloor"
        Me.BTItem2.Text = "ButtonItem2"
        Me.BTItem2.Visible = False
        '
        'BTItem3
        '
        Me.BTItem3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.BTItem3.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BTItem3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTItem3.FixedSize = New System.Drawing.Size(80, 50)
        Me.BTItem3.Name = "BTItem3"
        Me.BTItem3.OptionGroup = "RoomFloor"
        Me.BTItem3.Text = "ButtonItem3"
        Me.BTItem3.Visible = False
        '
        'BTItem4
        '
        Me.BTItem4.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.BTItem4.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BTItem4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTItem4.FixedSize = New System.Drawing.Size(80, 50)
        Me.BTItem4.Name = "BTItem4"
        Me.BTItem4.OptionGroup = "RoomFloor"
        Me.BTItem4.Text = "ButtonItem4"
        Me.BTItem4.Visible = False
        '
        'BTItem5
        '
        Me.BTItem5.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.BTItem5.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BTItem5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTItem5.FixedSize = New System.Drawing.Size(80, 50)
        Me.BTItem5.Name = "BTItem5"
        Me.BTItem5.OptionGroup = "RoomFloor"
        Me.BTItem5.Text = "ButtonItem5"
        Me.BTItem5.Visible = False
        '
        'BTItem6
        '
        Me.BTItem6.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.BTItem6.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BTItem6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BTItem6.FixedSize = New System.Drawing.Size(80, 50)
        Me.BTItem6.Name = "BTItem6"
        Me.BTItem6.OptionGroup = "RoomFloor"
        Me.BTItem6.Text = "ButtonItem6"
        Me.BTItem6.Visible = False
        '
        'ButtonF2
        '
        Me.ButtonF2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonF2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonF2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonF2.Image = Global.HotelRoomT6.My.Resources.Resources.right
        Me.ButtonF2.Location = New System.Drawing.Point(566, 9)
        Me.ButtonF2.Name = "ButtonF2"
        Me.ButtonF2.Size = New System.Drawing.Size(42, 62)
        Me.ButtonF2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonF2.TabIndex = 9
        '
        'ButtonF1
        '
        Me.ButtonF1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonF1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonF1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonF1.Image = Global.HotelRoomT6.My.Resources.Resources.left
        Me.ButtonF1.Location = New System.Drawing.Point(3, 9)
        Me.ButtonF1.Name = "ButtonF1"
        Me.ButtonF1.Size = New System.Drawing.Size(42, 62)
        Me.ButtonF1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonF1.TabIndex = 8
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(3, 302)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(603, 207)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'ItemPanel1
        '
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.BackgroundStyle.PaddingLeft = 10
        Me.ItemPanel1.BackgroundStyle.PaddingRight = 10
        Me.ItemPanel1.BackgroundStyle.PaddingTop = 5
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.BFItem1, Me.BFItem2, Me.BFItem3, Me.BFItem4, Me.BFItem5, Me.BFItem6})
        Me.ItemPanel1.ItemSpacing = 4
        Me.ItemPanel1.Location = New System.Drawing.Point(45, 9)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(521, 62)
        Me.ItemPanel1.TabIndex = 10
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'BFItem1
        '
        Me.BFItem1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.BFItem1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BFItem1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BFItem1.FixedSize = New System.Drawing.Size(80, 50)
        Me.BFItem1.Name = "BFItem1"
        Me.BFItem1.OptionGroup = "RoomFloor"
        Me.BFItem1.Text = "2"
        Me.BFItem1.Visible = False
        '
        'BFItem2
        '
        Me.BFItem2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.BFItem2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BFItem2.FixedSize = New System.Drawing.Size(80, 50)
        Me.BFItem2.Name = "BFItem2"
        Me.BFItem2.OptionGroup = "RoomFloor"
        Me.BFItem2.Text = "2"
        Me.BFItem2.Visible = False
        '
        'BFItem3
        '
        Me.BFItem3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.BFItem3.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BFItem3.FixedSize = New System.Drawing.Size(80, 50)
        Me.BFItem3.Name = "BFItem3"
        Me.BFItem3.OptionGroup = "RoomFloor"
        Me.BFItem3.Text = "2"
        Me.BFItem3.Visible = False
        '
        'BFItem4
        '
        Me.BFItem4.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.BFItem4.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BFItem4.FixedSize = New System.Drawing.Size(80, 50)
        Me.BFItem4.Name = "BFItem4"
        Me.BFItem4.OptionGroup = "RoomFloor"
        Me.BFItem4.Text = "2"
        Me.BFItem4.Visible = False
        '
        'BFItem5
        '
        Me.BFItem5.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.BFItem5.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BFItem5.FixedSize = New System.Drawing.Size(80, 50)
        Me.BFItem5.Name = "BFItem5"
        Me.BFItem5.OptionGroup = "RoomFloor"
        Me.BFItem5.Text = "2"
        Me.BFItem5.Visible = False
        '
        'BFItem6
        '
        Me.BFItem6.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.BFItem6.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BFItem6.FixedSize = New System.Drawing.Size(80, 50)
        Me.BFItem6.Name = "BFItem6"
        Me.BFItem6.OptionGroup = "RoomFloor"
        Me.BFItem6.Text = "2"
        Me.BFItem6.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(1, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(77, 72)
        Me.Panel1.TabIndex = 14
        '
        'GroupBox0
        '
        Me.GroupBox0.Controls.Add(Me.Label1)
        Me.GroupBox0.Location = New System.Drawing.Point(2, -4)
        Me.GroupBox0.Name = "GroupBox0"
        Me.GroupBox0.Size = New System.Drawing.Size(1142, 50)
        Me.GroupBox0.TabIndex = 5
        Me.GroupBox0.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "自助选房系统"
        '
        'GroupBoxb
        '
        Me.GroupBoxb.Controls.Add(Me.ProgressBar1)
        Me.GroupBoxb.Location = New System.Drawing.Point(2, 653)
        Me.GroupBoxb.Name = "GroupBoxb"
        Me.GroupBoxb.Size = New System.Drawing.Size(653, 19)
        Me.GroupBoxb.TabIndex = 6
        Me.GroupBoxb.TabStop = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Goldenrod
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 6)
        Me.ProgressBar1.Maximum = 10
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(149, 11)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmSelfRoomView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1156, 734)
        Me.Controls.Add(Me.GroupBox0)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxb)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSelfRoomView"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "自助选房系统"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ItemPanel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ItemPanel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox0.ResumeLayout(False)
        Me.GroupBox0.PerformLayout()
        Me.GroupBoxb.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox0 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxb As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RoomView1 As TRoomView.RoomView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ButtonF1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonF2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents BFItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BFItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BFItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BFItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BFItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BFItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonT2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonT1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents BTItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BTItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BTItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BTItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BTItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BTItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ItemPanel3 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemPanel4 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents LabelR5 As System.Windows.Forms.Label
    Friend WithEvents LabelR4 As System.Windows.Forms.Label
    Friend WithEvents LabelR3 As System.Windows.Forms.Label
    Friend WithEvents LabelR2 As System.Windows.Forms.Label
    Friend WithEvents LabelR1 As System.Windows.Forms.Label
End Class
