<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportPayUpEdit
    Inherits DevComponents.DotNetBar.OfficeForm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.ComboBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.LabelT5 = New System.Windows.Forms.Label()
		Me.LabelT4 = New System.Windows.Forms.Label()
		Me.LabelT3 = New System.Windows.Forms.Label()
		Me.LabelT2 = New System.Windows.Forms.Label()
		Me.LabelT1 = New System.Windows.Forms.Label()
		Me.LabelT7 = New System.Windows.Forms.Label()
		Me.LabelT6 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
		Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.LabelVA = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.LabelV9 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.LabelV8 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.LabelV7 = New System.Windows.Forms.Label()
		Me.LabelV6 = New System.Windows.Forms.Label()
		Me.LabelV5 = New System.Windows.Forms.Label()
		Me.LabelV4 = New System.Windows.Forms.Label()
		Me.LabelV3 = New System.Windows.Forms.Label()
		Me.LabelV2 = New System.Windows.Forms.Label()
		Me.LabelV1 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
		Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel()
		Me.Panel3 = New System.Windows.Forms.Panel()
		Me.TextBox1 = New DevComponents.DotNetBar.Controls.TextBoxX()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.ControlContainerItem3 = New DevComponents.DotNetBar.ControlContainerItem()
		Me.ItemPanel15 = New DevComponents.DotNetBar.ItemPanel()
		Me.Panel8 = New System.Windows.Forms.Panel()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Button3 = New DevComponents.DotNetBar.ButtonX()
		Me.Button1 = New DevComponents.DotNetBar.ButtonX()
		Me.Button2 = New DevComponents.DotNetBar.ButtonX()
		Me.ControlContainerItem4 = New DevComponents.DotNetBar.ControlContainerItem()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.ItemPanel1.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.ItemPanel2.SuspendLayout()
		Me.Panel2.SuspendLayout()
		Me.ItemPanel3.SuspendLayout()
		Me.Panel3.SuspendLayout()
		Me.ItemPanel15.SuspendLayout()
		Me.Panel8.SuspendLayout()
		Me.SuspendLayout()
		'
		'ItemPanel1
		'
		Me.ItemPanel1.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
		Me.ItemPanel1.BackgroundStyle.BackColorGradientAngle = 90
		Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
		Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
		Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
		Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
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
		Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
		Me.ItemPanel1.Location = New System.Drawing.Point(12, 12)
		Me.ItemPanel1.Name = "ItemPanel1"
		Me.ItemPanel1.Size = New System.Drawing.Size(319, 367)
		Me.ItemPanel1.TabIndex = 2
		Me.ItemPanel1.Text = "ItemPanel1"
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.Transparent
		Me.Panel1.Controls.Add(Me.ComboBox1)
		Me.Panel1.Controls.Add(Me.Label14)
		Me.Panel1.Controls.Add(Me.LabelT5)
		Me.Panel1.Controls.Add(Me.LabelT4)
		Me.Panel1.Controls.Add(Me.LabelT3)
		Me.Panel1.Controls.Add(Me.LabelT2)
		Me.Panel1.Controls.Add(Me.LabelT1)
		Me.Panel1.Controls.Add(Me.LabelT7)
		Me.Panel1.Controls.Add(Me.LabelT6)
		Me.Panel1.Controls.Add(Me.Label5)
		Me.Panel1.Controls.Add(Me.Label4)
		Me.Panel1.Controls.Add(Me.Label3)
		Me.Panel1.Controls.Add(Me.Label2)
		Me.Panel1.Controls.Add(Me.Label1)
		Me.Panel1.Controls.Add(Me.Label18)
		Me.Panel1.Controls.Add(Me.Label19)
		Me.Panel1.Location = New System.Drawing.Point(3, 2)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(308, 332)
		Me.Panel1.TabIndex = 1
		'
		'ComboBox1
		'
		Me.ComboBox1.DisplayMember = "Text"
		Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
		Me.ComboBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.ComboBox1.FormattingEnabled = True
		Me.ComboBox1.ItemHeight = 17
		Me.ComboBox1.Location = New System.Drawing.Point(104, 20)
		Me.ComboBox1.Name = "ComboBox1"
		Me.ComboBox1.Size = New System.Drawing.Size(143, 23)
		Me.ComboBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.ComboBox1.TabIndex = 18
		Me.ComboBox1.WatermarkColor = System.Drawing.SystemColors.Control
		Me.ComboBox1.WatermarkText = "营业班次"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label14.Location = New System.Drawing.Point(28, 24)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(70, 14)
		Me.Label14.TabIndex = 2
		Me.Label14.Text = "营业班次:"
		'
		'LabelT5
		'
		Me.LabelT5.AutoSize = True
		Me.LabelT5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelT5.Location = New System.Drawing.Point(103, 217)
		Me.LabelT5.Name = "LabelT5"
		Me.LabelT5.Size = New System.Drawing.Size(70, 14)
		Me.LabelT5.TabIndex = 11
		Me.LabelT5.Text = "所属班次:"
		'
		'LabelT4
		'
		Me.LabelT4.AutoSize = True
		Me.LabelT4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelT4.Location = New System.Drawing.Point(103, 180)
		Me.LabelT4.Name = "LabelT4"
		Me.LabelT4.Size = New System.Drawing.Size(70, 14)
		Me.LabelT4.TabIndex = 10
		Me.LabelT4.Text = "交款人员:"
		'
		'LabelT3
		'
		Me.LabelT3.AutoSize = True
		Me.LabelT3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelT3.Location = New System.Drawing.Point(103, 143)
		Me.LabelT3.Name = "LabelT3"
		Me.LabelT3.Size = New System.Drawing.Size(70, 14)
		Me.LabelT3.TabIndex = 9
		Me.LabelT3.Text = "营业结束:"
		'
		'LabelT2
		'
		Me.LabelT2.AutoSize = True
		Me.LabelT2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelT2.Location = New System.Drawing.Point(103, 106)
		Me.LabelT2.Name = "LabelT2"
		Me.LabelT2.Size = New System.Drawing.Size(70, 14)
		Me.LabelT2.TabIndex = 8
		Me.LabelT2.Text = "营业开始:"
		'
		'LabelT1
		'
		Me.LabelT1.AutoSize = True
		Me.LabelT1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelT1.Location = New System.Drawing.Point(103, 69)
		Me.LabelT1.Name = "LabelT1"
		Me.LabelT1.Size = New System.Drawing.Size(70, 14)
		Me.LabelT1.TabIndex = 5
		Me.LabelT1.Text = "交款时间:"
		'
		'LabelT7
		'
		Me.LabelT7.AutoSize = True
		Me.LabelT7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelT7.Location = New System.Drawing.Point(103, 291)
		Me.LabelT7.Name = "LabelT7"
		Me.LabelT7.Size = New System.Drawing.Size(70, 14)
		Me.LabelT7.TabIndex = 7
		Me.LabelT7.Text = "审 核 人:"
		'
		'LabelT6
		'
		Me.LabelT6.AutoSize = True
		Me.LabelT6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelT6.Location = New System.Drawing.Point(103, 254)
		Me.LabelT6.Name = "LabelT6"
		Me.LabelT6.Size = New System.Drawing.Size(70, 14)
		Me.LabelT6.TabIndex = 6
		Me.LabelT6.Text = "审核时间:"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label5.Location = New System.Drawing.Point(27, 217)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(70, 14)
		Me.Label5.TabIndex = 4
		Me.Label5.Text = "所属班次:"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label4.Location = New System.Drawing.Point(27, 180)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(70, 14)
		Me.Label4.TabIndex = 3
		Me.Label4.Text = "交款人员:"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label3.Location = New System.Drawing.Point(27, 143)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(70, 14)
		Me.Label3.TabIndex = 2
		Me.Label3.Text = "营业结束:"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label2.Location = New System.Drawing.Point(27, 106)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(70, 14)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "营业开始:"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label1.Location = New System.Drawing.Point(27, 69)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(70, 14)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "交款时间:"
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label18.Location = New System.Drawing.Point(27, 291)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(70, 14)
		Me.Label18.TabIndex = 1
		Me.Label18.Text = "审 核 人:"
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label19.Location = New System.Drawing.Point(27, 254)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(70, 14)
		Me.Label19.TabIndex = 0
		Me.Label19.Text = "审核时间:"
		'
		'ControlContainerItem1
		'
		Me.ControlContainerItem1.AllowItemResize = False
		Me.ControlContainerItem1.Control = Me.Panel1
		Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
		Me.ControlContainerItem1.Name = "ControlContainerItem1"
		'
		'ItemPanel2
		'
		Me.ItemPanel2.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
		Me.ItemPanel2.BackgroundStyle.BackColorGradientAngle = 90
		Me.ItemPanel2.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
		Me.ItemPanel2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
		Me.ItemPanel2.BackgroundStyle.BorderBottomWidth = 1
		Me.ItemPanel2.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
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
		Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
		Me.ItemPanel2.Location = New System.Drawing.Point(339, 12)
		Me.ItemPanel2.Name = "ItemPanel2"
		Me.ItemPanel2.Size = New System.Drawing.Size(214, 367)
		Me.ItemPanel2.TabIndex = 3
		Me.ItemPanel2.Text = "ItemPanel2"
		'
		'Panel2
		'
		Me.Panel2.BackColor = System.Drawing.Color.Transparent
		Me.Panel2.Controls.Add(Me.LabelVA)
		Me.Panel2.Controls.Add(Me.Label22)
		Me.Panel2.Controls.Add(Me.LabelV9)
		Me.Panel2.Controls.Add(Me.Label20)
		Me.Panel2.Controls.Add(Me.LabelV8)
		Me.Panel2.Controls.Add(Me.Label15)
		Me.Panel2.Controls.Add(Me.LabelV7)
		Me.Panel2.Controls.Add(Me.LabelV6)
		Me.Panel2.Controls.Add(Me.LabelV5)
		Me.Panel2.Controls.Add(Me.LabelV4)
		Me.Panel2.Controls.Add(Me.LabelV3)
		Me.Panel2.Controls.Add(Me.LabelV2)
		Me.Panel2.Controls.Add(Me.LabelV1)
		Me.Panel2.Controls.Add(Me.Label12)
		Me.Panel2.Controls.Add(Me.Label11)
		Me.Panel2.Controls.Add(Me.Label6)
		Me.Panel2.Controls.Add(Me.Label7)
		Me.Panel2.Controls.Add(Me.Label8)
		Me.Panel2.Controls.Add(Me.Label9)
		Me.Panel2.Controls.Add(Me.Label10)
		Me.Panel2.Location = New System.Drawing.Point(3, 2)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(203, 352)
		Me.Panel2.TabIndex = 1
		'
		'LabelVA
		'
		Me.LabelVA.AutoSize = True
		Me.LabelVA.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelVA.Location = New System.Drawing.Point(86, 252)
		Me.LabelVA.Name = "LabelVA"
		Me.LabelVA.Size = New System.Drawing.Size(60, 14)
		Me.LabelVA.TabIndex = 19
		Me.LabelVA.Text = "抵用券:"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label22.Location = New System.Drawing.Point(10, 252)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(70, 14)
		Me.Label22.TabIndex = 18
		Me.Label22.Text = "扫码支付:"
		'
		'LabelV9
		'
		Me.LabelV9.AutoSize = True
		Me.LabelV9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelV9.Location = New System.Drawing.Point(86, 219)
		Me.LabelV9.Name = "LabelV9"
		Me.LabelV9.Size = New System.Drawing.Size(60, 14)
		Me.LabelV9.TabIndex = 17
		Me.LabelV9.Text = "抵用券:"
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label20.Location = New System.Drawing.Point(24, 219)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(56, 14)
		Me.Label20.TabIndex = 16
		Me.Label20.Text = "支付宝:"
		'
		'LabelV8
		'
		Me.LabelV8.AutoSize = True
		Me.LabelV8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelV8.Location = New System.Drawing.Point(86, 186)
		Me.LabelV8.Name = "LabelV8"
		Me.LabelV8.Size = New System.Drawing.Size(60, 14)
		Me.LabelV8.TabIndex = 15
		Me.LabelV8.Text = "抵用券:"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label15.Location = New System.Drawing.Point(38, 186)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(42, 14)
		Me.Label15.TabIndex = 14
		Me.Label15.Text = "微信:"
		'
		'LabelV7
		'
		Me.LabelV7.AutoSize = True
		Me.LabelV7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelV7.Location = New System.Drawing.Point(84, 318)
		Me.LabelV7.Name = "LabelV7"
		Me.LabelV7.Size = New System.Drawing.Size(61, 14)
		Me.LabelV7.TabIndex = 13
		Me.LabelV7.Text = "合  计:"
		'
		'LabelV6
		'
		Me.LabelV6.AutoSize = True
		Me.LabelV6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelV6.Location = New System.Drawing.Point(85, 285)
		Me.LabelV6.Name = "LabelV6"
		Me.LabelV6.Size = New System.Drawing.Size(61, 14)
		Me.LabelV6.TabIndex = 12
		Me.LabelV6.Text = "其  他:"
		'
		'LabelV5
		'
		Me.LabelV5.AutoSize = True
		Me.LabelV5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelV5.Location = New System.Drawing.Point(85, 153)
		Me.LabelV5.Name = "LabelV5"
		Me.LabelV5.Size = New System.Drawing.Size(60, 14)
		Me.LabelV5.TabIndex = 11
		Me.LabelV5.Text = "抵用券:"
		'
		'LabelV4
		'
		Me.LabelV4.AutoSize = True
		Me.LabelV4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelV4.Location = New System.Drawing.Point(85, 120)
		Me.LabelV4.Name = "LabelV4"
		Me.LabelV4.Size = New System.Drawing.Size(61, 14)
		Me.LabelV4.TabIndex = 10
		Me.LabelV4.Text = "挂  账:"
		'
		'LabelV3
		'
		Me.LabelV3.AutoSize = True
		Me.LabelV3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelV3.Location = New System.Drawing.Point(85, 87)
		Me.LabelV3.Name = "LabelV3"
		Me.LabelV3.Size = New System.Drawing.Size(60, 14)
		Me.LabelV3.TabIndex = 9
		Me.LabelV3.Text = "会员卡:"
		'
		'LabelV2
		'
		Me.LabelV2.AutoSize = True
		Me.LabelV2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelV2.Location = New System.Drawing.Point(85, 54)
		Me.LabelV2.Name = "LabelV2"
		Me.LabelV2.Size = New System.Drawing.Size(60, 14)
		Me.LabelV2.TabIndex = 8
		Me.LabelV2.Text = "信用卡:"
		'
		'LabelV1
		'
		Me.LabelV1.AutoSize = True
		Me.LabelV1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.LabelV1.Location = New System.Drawing.Point(85, 21)
		Me.LabelV1.Name = "LabelV1"
		Me.LabelV1.Size = New System.Drawing.Size(61, 14)
		Me.LabelV1.TabIndex = 7
		Me.LabelV1.Text = "现  金:"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label12.Location = New System.Drawing.Point(24, 318)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(56, 14)
		Me.Label12.TabIndex = 6
		Me.Label12.Text = "合  计:"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label11.Location = New System.Drawing.Point(24, 285)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(56, 14)
		Me.Label11.TabIndex = 5
		Me.Label11.Text = "其  他:"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label6.Location = New System.Drawing.Point(24, 153)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(56, 14)
		Me.Label6.TabIndex = 4
		Me.Label6.Text = "抵用券:"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label7.Location = New System.Drawing.Point(24, 120)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(56, 14)
		Me.Label7.TabIndex = 3
		Me.Label7.Text = "挂  账:"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label8.Location = New System.Drawing.Point(24, 87)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(56, 14)
		Me.Label8.TabIndex = 2
		Me.Label8.Text = "会员卡:"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label9.Location = New System.Drawing.Point(24, 54)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(56, 14)
		Me.Label9.TabIndex = 1
		Me.Label9.Text = "信用卡:"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label10.Location = New System.Drawing.Point(24, 21)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(56, 14)
		Me.Label10.TabIndex = 0
		Me.Label10.Text = "现  金:"
		'
		'ControlContainerItem2
		'
		Me.ControlContainerItem2.AllowItemResize = False
		Me.ControlContainerItem2.Control = Me.Panel2
		Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
		Me.ControlContainerItem2.Name = "ControlContainerItem2"
		'
		'ItemPanel3
		'
		Me.ItemPanel3.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
		Me.ItemPanel3.BackgroundStyle.BackColorGradientAngle = 90
		Me.ItemPanel3.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
		Me.ItemPanel3.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
		Me.ItemPanel3.BackgroundStyle.BorderBottomWidth = 1
		Me.ItemPanel3.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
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
		Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem3})
		Me.ItemPanel3.Location = New System.Drawing.Point(12, 388)
		Me.ItemPanel3.Name = "ItemPanel3"
		Me.ItemPanel3.Size = New System.Drawing.Size(541, 102)
		Me.ItemPanel3.TabIndex = 1
		Me.ItemPanel3.Text = "ItemPanel3"
		'
		'Panel3
		'
		Me.Panel3.BackColor = System.Drawing.Color.Transparent
		Me.Panel3.Controls.Add(Me.TextBox1)
		Me.Panel3.Controls.Add(Me.Label17)
		Me.Panel3.Location = New System.Drawing.Point(3, 2)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(530, 88)
		Me.Panel3.TabIndex = 1
		'
		'TextBox1
		'
		Me.TextBox1.Border.Class = "TextBoxBorder"
		Me.TextBox1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.TextBox1.FocusHighlightEnabled = True
		Me.TextBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.TextBox1.Location = New System.Drawing.Point(100, 18)
		Me.TextBox1.Multiline = True
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.TextBox1.Size = New System.Drawing.Size(425, 64)
		Me.TextBox1.TabIndex = 3
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label17.Location = New System.Drawing.Point(27, 22)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(70, 14)
		Me.Label17.TabIndex = 2
		Me.Label17.Text = "备注说明:"
		'
		'ControlContainerItem3
		'
		Me.ControlContainerItem3.AllowItemResize = False
		Me.ControlContainerItem3.Control = Me.Panel3
		Me.ControlContainerItem3.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
		Me.ControlContainerItem3.Name = "ControlContainerItem3"
		'
		'ItemPanel15
		'
		Me.ItemPanel15.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
		Me.ItemPanel15.BackgroundStyle.BackColorGradientAngle = 90
		Me.ItemPanel15.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
		Me.ItemPanel15.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
		Me.ItemPanel15.BackgroundStyle.BorderBottomWidth = 1
		Me.ItemPanel15.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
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
		Me.ItemPanel15.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem4})
		Me.ItemPanel15.ItemSpacing = 15
		Me.ItemPanel15.Location = New System.Drawing.Point(559, 12)
		Me.ItemPanel15.Name = "ItemPanel15"
		Me.ItemPanel15.Size = New System.Drawing.Size(155, 478)
		Me.ItemPanel15.TabIndex = 4
		Me.ItemPanel15.Text = "ItemPanel15"
		'
		'Panel8
		'
		Me.Panel8.BackColor = System.Drawing.Color.Transparent
		Me.Panel8.Controls.Add(Me.Label13)
		Me.Panel8.Controls.Add(Me.Button3)
		Me.Panel8.Controls.Add(Me.Button1)
		Me.Panel8.Controls.Add(Me.Button2)
		Me.Panel8.Location = New System.Drawing.Point(6, 5)
		Me.Panel8.Name = "Panel8"
		Me.Panel8.Size = New System.Drawing.Size(146, 385)
		Me.Panel8.TabIndex = 3
		'
		'Label13
		'
		Me.Label13.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label13.Location = New System.Drawing.Point(8, 255)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(132, 14)
		Me.Label13.TabIndex = 5
		Me.Label13.Text = "确认等待时间 0 秒"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Button3
		'
		Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
		Me.Button3.Enabled = False
		Me.Button3.Location = New System.Drawing.Point(26, 193)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(90, 28)
		Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.Button3.TabIndex = 4
		Me.Button3.Text = "审 核"
		'
		'Button1
		'
		Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
		Me.Button1.Location = New System.Drawing.Point(26, 67)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(90, 28)
		Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.Button1.TabIndex = 1
		Me.Button1.Text = "2.确定   F1"
		'
		'Button2
		'
		Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
		Me.Button2.Location = New System.Drawing.Point(26, 18)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(90, 28)
		Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
		Me.Button2.TabIndex = 2
		Me.Button2.Text = "1.取消  ESC"
		'
		'ControlContainerItem4
		'
		Me.ControlContainerItem4.AllowItemResize = False
		Me.ControlContainerItem4.Control = Me.Panel8
		Me.ControlContainerItem4.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
		Me.ControlContainerItem4.Name = "ControlContainerItem4"
		'
		'Timer1
		'
		Me.Timer1.Interval = 1000
		'
		'frmReportPayUpEdit
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(723, 498)
		Me.Controls.Add(Me.ItemPanel15)
		Me.Controls.Add(Me.ItemPanel3)
		Me.Controls.Add(Me.ItemPanel2)
		Me.Controls.Add(Me.ItemPanel1)
		Me.DoubleBuffered = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmReportPayUpEdit"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "总台交款确认"
		Me.ItemPanel1.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.Panel1.PerformLayout()
		Me.ItemPanel2.ResumeLayout(False)
		Me.Panel2.ResumeLayout(False)
		Me.Panel2.PerformLayout()
		Me.ItemPanel3.ResumeLayout(False)
		Me.Panel3.ResumeLayout(False)
		Me.Panel3.PerformLayout()
		Me.ItemPanel15.ResumeLayout(False)
		Me.Panel8.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents ItemPanel3 As DevComponents.DotNetBar.ItemPanel
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents ControlContainerItem3 As DevComponents.DotNetBar.ControlContainerItem
	Friend WithEvents TextBox1 As DevComponents.DotNetBar.Controls.TextBoxX
	Friend WithEvents ItemPanel15 As DevComponents.DotNetBar.ItemPanel
	Friend WithEvents Panel8 As System.Windows.Forms.Panel
	Friend WithEvents Button3 As DevComponents.DotNetBar.ButtonX
	Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
	Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
	Friend WithEvents ControlContainerItem4 As DevComponents.DotNetBar.ControlContainerItem
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents LabelT5 As System.Windows.Forms.Label
	Friend WithEvents LabelT4 As System.Windows.Forms.Label
	Friend WithEvents LabelT3 As System.Windows.Forms.Label
	Friend WithEvents LabelT2 As System.Windows.Forms.Label
	Friend WithEvents LabelT1 As System.Windows.Forms.Label
	Friend WithEvents LabelT7 As System.Windows.Forms.Label
	Friend WithEvents LabelT6 As System.Windows.Forms.Label
	Friend WithEvents LabelV7 As System.Windows.Forms.Label
	Friend WithEvents LabelV6 As System.Windows.Forms.Label
	Friend WithEvents LabelV5 As System.Windows.Forms.Label
	Friend WithEvents LabelV4 As System.Windows.Forms.Label
	Friend WithEvents LabelV3 As System.Windows.Forms.Label
	Friend WithEvents LabelV2 As System.Windows.Forms.Label
	Friend WithEvents LabelV1 As System.Windows.Forms.Label
	Friend WithEvents LabelVA As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents LabelV9 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents LabelV8 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents ComboBox1 As DevComponents.DotNetBar.Controls.ComboBoxEx
#End Region

End Class
