<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomInform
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomInform))
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New HotelRoomT6.ListViewDoubleBuffered()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ToolPanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ToolPanel4 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ItemPanel4 = New DevComponents.DotNetBar.ItemPanel()
        Me.ToolPanel3 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel()
        Me.CHType1 = New DevComponents.DotNetBar.ButtonItem()
        Me.CHType2 = New DevComponents.DotNetBar.ButtonItem()
        Me.CHType3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolPanel2 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel()
        Me.RSItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.RSItem2 = New DevComponents.DotNetBar.ButtonItem()
        Me.RSItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxS1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButReport1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButReport2 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButReport3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButReport4 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButReport5 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButReport6 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonA3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonA2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonA1 = New DevComponents.DotNetBar.ButtonX()
        Me.IntegerInput1 = New DevComponents.Editors.IntegerInput()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UcWaiterFor1 = New HotelRoomT6.ucWaiterFor()
        Me.GroupBox2.SuspendLayout()
        Me.ToolPanel1.SuspendLayout()
        Me.ToolPanel4.SuspendLayout()
        Me.ToolPanel3.SuspendLayout()
        Me.ToolPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.IntegerInput1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "营销员"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "合约开始"
        Me.ColumnHeader10.Width = 75
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "挂账上限"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 75
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "挂账"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 40
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ListView1)
        Me.GroupBox2.Location = New System.Drawing.Point(123, 41)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(996, 220)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader17, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader16, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(1, 7)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(988, 168)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.StateImageList = Me.ImageList1
        Me.ListView1.TabIndex = 9
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "协议编号"
        Me.ColumnHeader1.Width = 70
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "客户名称"
        Me.ColumnHeader2.Width = 180
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "协议类型"
        Me.ColumnHeader3.Width = 75
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "状态"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 41
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "挂账金额"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 85
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "账户余额"
        Me.ColumnHeader17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader17.Width = 85
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "累计消费"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 90
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "合约结束"
        Me.ColumnHeader11.Width = 75
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "房价代码"
        Me.ColumnHeader16.Width = 80
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "联系人"
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "联系电话"
        Me.ColumnHeader13.Width = 90
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "公司电话"
        Me.ColumnHeader14.Width = 90
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "备注说明"
        Me.ColumnHeader15.Width = 200
        '
        'ToolPanel1
        '
        Me.ToolPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ToolPanel1.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.LeftToRight
        Me.ToolPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ToolPanel1.Controls.Add(Me.ToolPanel4)
        Me.ToolPanel1.Controls.Add(Me.ToolPanel3)
        Me.ToolPanel1.Controls.Add(Me.ToolPanel2)
        Me.ToolPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ToolPanel1.Location = New System.Drawing.Point(0, 47)
        Me.ToolPanel1.Name = "ToolPanel1"
        Me.ToolPanel1.Size = New System.Drawing.Size(121, 540)
        Me.ToolPanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolPanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ToolPanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ToolPanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ToolPanel1.Style.GradientAngle = 90
        Me.ToolPanel1.TabIndex = 3
        Me.ToolPanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolPanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel1.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ToolPanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ToolPanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ToolPanel1.TitleStyle.GradientAngle = 90
        Me.ToolPanel1.TitleText = "导航器"
        '
        'ToolPanel4
        '
        Me.ToolPanel4.CanvasColor = System.Drawing.SystemColors.Control
        Me.ToolPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ToolPanel4.Controls.Add(Me.ItemPanel4)
        Me.ToolPanel4.DisabledBackColor = System.Drawing.Color.Empty
        Me.ToolPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolPanel4.ExpandButtonVisible = False
        Me.ToolPanel4.Location = New System.Drawing.Point(0, 226)
        Me.ToolPanel4.Name = "ToolPanel4"
        Me.ToolPanel4.Size = New System.Drawing.Size(121, 314)
        Me.ToolPanel4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolPanel4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ToolPanel4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ToolPanel4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ToolPanel4.Style.GradientAngle = 90
        Me.ToolPanel4.TabIndex = 4
        Me.ToolPanel4.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel4.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel4.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ToolPanel4.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ToolPanel4.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ToolPanel4.TitleStyle.GradientAngle = 90
        Me.ToolPanel4.TitleText = "协议类型"
        '
        'ItemPanel4
        '
        Me.ItemPanel4.AutoScroll = True
        '
        '
        '
        Me.ItemPanel4.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel4.ContainerControlProcessDialogKey = True
        Me.ItemPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel4.DragDropSupport = True
        Me.ItemPanel4.FitButtonsToContainerWidth = True
        Me.ItemPanel4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel4.Location = New System.Drawing.Point(0, 26)
        Me.ItemPanel4.Name = "ItemPanel4"
        Me.ItemPanel4.Size = New System.Drawing.Size(121, 288)
        Me.ItemPanel4.TabIndex = 1
        Me.ItemPanel4.Text = "ItemPanel4"
        '
        'ToolPanel3
        '
        Me.ToolPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.ToolPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ToolPanel3.Controls.Add(Me.ItemPanel3)
        Me.ToolPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.ToolPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolPanel3.Location = New System.Drawing.Point(0, 126)
        Me.ToolPanel3.Name = "ToolPanel3"
        Me.ToolPanel3.Size = New System.Drawing.Size(121, 100)
        Me.ToolPanel3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolPanel3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ToolPanel3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ToolPanel3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ToolPanel3.Style.GradientAngle = 90
        Me.ToolPanel3.TabIndex = 3
        Me.ToolPanel3.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel3.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel3.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ToolPanel3.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ToolPanel3.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ToolPanel3.TitleStyle.GradientAngle = 90
        Me.ToolPanel3.TitleText = "账户类型"
        '
        'ItemPanel3
        '
        Me.ItemPanel3.AutoScroll = True
        '
        '
        '
        Me.ItemPanel3.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel3.ContainerControlProcessDialogKey = True
        Me.ItemPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel3.DragDropSupport = True
        Me.ItemPanel3.FitButtonsToContainerWidth = True
        Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CHType1, Me.CHType2, Me.CHType3})
        Me.ItemPanel3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel3.Location = New System.Drawing.Point(0, 26)
        Me.ItemPanel3.Name = "ItemPanel3"
        Me.ItemPanel3.Size = New System.Drawing.Size(121, 74)
        Me.ItemPanel3.TabIndex = 1
        Me.ItemPanel3.Text = "ItemPanel3"
        '
        'CHType1
        '
        Me.CHType1.Checked = True
        Me.CHType1.Name = "CHType1"
        Me.CHType1.OptionGroup = "CHType"
        Me.CHType1.Text = "<所有>"
        '
        'CHType2
        '
        Me.CHType2.Name = "CHType2"
        Me.CHType2.OptionGroup = "CHType"
        Me.CHType2.Text = "允许挂账"
        '
        'CHType3
        '
        Me.CHType3.Name = "CHType3"
        Me.CHType3.OptionGroup = "CHType"
        Me.CHType3.Text = "不允许挂账"
        '
        'ToolPanel2
        '
        Me.ToolPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.ToolPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ToolPanel2.Controls.Add(Me.ItemPanel2)
        Me.ToolPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.ToolPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolPanel2.Location = New System.Drawing.Point(0, 26)
        Me.ToolPanel2.Name = "ToolPanel2"
        Me.ToolPanel2.Size = New System.Drawing.Size(121, 100)
        Me.ToolPanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolPanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ToolPanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ToolPanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ToolPanel2.Style.GradientAngle = 90
        Me.ToolPanel2.TabIndex = 2
        Me.ToolPanel2.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel2.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel2.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ToolPanel2.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ToolPanel2.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ToolPanel2.TitleStyle.GradientAngle = 90
        Me.ToolPanel2.TitleText = "账户状态"
        '
        'ItemPanel2
        '
        '
        '
        '
        Me.ItemPanel2.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RSItem1, Me.RSItem2, Me.RSItem3})
        Me.ItemPanel2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel2.Location = New System.Drawing.Point(0, 26)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(121, 74)
        Me.ItemPanel2.TabIndex = 1
        '
        'RSItem1
        '
        Me.RSItem1.Checked = True
        Me.RSItem1.Name = "RSItem1"
        Me.RSItem1.OptionGroup = "CHSTATE"
        Me.RSItem1.Text = "<所有>"
        '
        'RSItem2
        '
        Me.RSItem2.Name = "RSItem2"
        Me.RSItem2.OptionGroup = "CHSTATE"
        Me.RSItem2.Text = "正常"
        '
        'RSItem3
        '
        Me.RSItem3.Name = "RSItem3"
        Me.RSItem3.OptionGroup = "CHSTATE"
        Me.RSItem3.Text = "注销"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.BackgroundImage = My.Resources.Resources.subtitle
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox1.Controls.Add(Me.ComboBoxS1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ButtonX4)
        Me.GroupBox1.Controls.Add(Me.ButtonA3)
        Me.GroupBox1.Controls.Add(Me.ButtonA2)
        Me.GroupBox1.Controls.Add(Me.ButtonA1)
        Me.GroupBox1.Controls.Add(Me.IntegerInput1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ButtonX3)
        Me.GroupBox1.Controls.Add(Me.ButtonX2)
        Me.GroupBox1.Controls.Add(Me.TextBoxX1)
        Me.GroupBox1.Controls.Add(Me.ButtonX1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(0, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1119, 53)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'ComboBoxS1
        '
        Me.ComboBoxS1.DisplayMember = "Text"
        Me.ComboBoxS1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxS1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxS1.FormattingEnabled = True
        Me.ComboBoxS1.ItemHeight = 15
        Me.ComboBoxS1.Location = New System.Drawing.Point(183, 18)
        Me.ComboBoxS1.Name = "ComboBoxS1"
        Me.ComboBoxS1.Size = New System.Drawing.Size(85, 21)
        Me.ComboBoxS1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ComboBoxS1.TabIndex = 48
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(136, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "营销员:"
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.AutoExpandOnClick = True
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX4.Image = My.Resources.Resources._20
        Me.ButtonX4.ImageFixedSize = New System.Drawing.Size(20, 20)
        Me.ButtonX4.Location = New System.Drawing.Point(857, 16)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX4.Size = New System.Drawing.Size(111, 27)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX4.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButReport1, Me.ButReport2, Me.ButReport3, Me.ButReport4, Me.ButReport5, Me.ButReport6})
        Me.ButtonX4.SubItemsExpandWidth = 30
        Me.ButtonX4.TabIndex = 33
        Me.ButtonX4.TabStop = False
        Me.ButtonX4.Text = "相关报表"
        '
        'ButReport1
        '
        Me.ButReport1.GlobalItem = False
        Me.ButReport1.Name = "ButReport1"
        Me.ButReport1.Text = "1.客户往来对账单"
        '
        'ButReport2
        '
        Me.ButReport2.BeginGroup = True
        Me.ButReport2.GlobalItem = False
        Me.ButReport2.Name = "ButReport2"
        Me.ButReport2.Text = "2.客户应收账款表"
        '
        'ButReport3
        '
        Me.ButReport3.GlobalItem = False
        Me.ButReport3.Name = "ButReport3"
        Me.ButReport3.Text = "3.客户回款明细表"
        '
        'ButReport4
        '
        Me.ButReport4.BeginGroup = True
        Me.ButReport4.GlobalItem = False
        Me.ButReport4.Name = "ButReport4"
        Me.ButReport4.Text = "4.消费统计分析表"
        '
        'ButReport5
        '
        Me.ButReport5.GlobalItem = False
        Me.ButReport5.Name = "ButReport5"
        Me.ButReport5.Text = "5.客户消费明细表"
        '
        'ButReport6
        '
        Me.ButReport6.BeginGroup = True
        Me.ButReport6.GlobalItem = False
        Me.ButReport6.Name = "ButReport6"
        Me.ButReport6.Text = "6.应收账款一览表"
        '
        'ButtonA3
        '
        Me.ButtonA3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonA3.Location = New System.Drawing.Point(691, 16)
        Me.ButtonA3.Name = "ButtonA3"
        Me.ButtonA3.Size = New System.Drawing.Size(75, 27)
        Me.ButtonA3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonA3.TabIndex = 32
        Me.ButtonA3.Text = "删除协议"
        '
        'ButtonA2
        '
        Me.ButtonA2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonA2.Location = New System.Drawing.Point(608, 16)
        Me.ButtonA2.Name = "ButtonA2"
        Me.ButtonA2.Size = New System.Drawing.Size(75, 27)
        Me.ButtonA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonA2.TabIndex = 31
        Me.ButtonA2.Text = "编辑协议"
        '
        'ButtonA1
        '
        Me.ButtonA1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonA1.Location = New System.Drawing.Point(525, 16)
        Me.ButtonA1.Name = "ButtonA1"
        Me.ButtonA1.Size = New System.Drawing.Size(75, 27)
        Me.ButtonA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonA1.TabIndex = 30
        Me.ButtonA1.Text = "添加协议"
        '
        'IntegerInput1
        '
        '
        '
        '
        Me.IntegerInput1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.IntegerInput1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IntegerInput1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.IntegerInput1.Location = New System.Drawing.Point(53, 18)
        Me.IntegerInput1.MaxValue = 21400000
        Me.IntegerInput1.MinValue = 1
        Me.IntegerInput1.Name = "IntegerInput1"
        Me.IntegerInput1.ShowUpDown = True
        Me.IntegerInput1.Size = New System.Drawing.Size(68, 21)
        Me.IntegerInput1.TabIndex = 29
        Me.IntegerInput1.Value = 100
        Me.IntegerInput1.WatermarkText = "3000所有"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(6, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "缓冲区:"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(978, 16)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(77, 27)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX3.TabIndex = 27
        Me.ButtonX3.Text = "关闭 ESC"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(774, 16)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(75, 27)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX2.TabIndex = 26
        Me.ButtonX2.Text = "打印(&P)"
        '
        'TextBoxX1
        '
        '
        '
        '
        Me.TextBoxX1.Border.Class = "TextBoxBorder"
        Me.TextBoxX1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX1.FocusHighlightEnabled = True
        Me.TextBoxX1.Location = New System.Drawing.Point(318, 18)
        Me.TextBoxX1.Name = "TextBoxX1"
        Me.TextBoxX1.Size = New System.Drawing.Size(118, 21)
        Me.TextBoxX1.TabIndex = 1
        Me.TextBoxX1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxX1.WatermarkText = "输入查找内容"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(442, 16)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(75, 27)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX1.TabIndex = 19
        Me.ButtonX1.Text = "查询(&F)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(284, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "查找:"
        '
        'UcWaiterFor1
        '
        Me.UcWaiterFor1.BackgroundImage = CType(resources.GetObject("UcWaiterFor1.BackgroundImage"), System.Drawing.Image)
        Me.UcWaiterFor1.Location = New System.Drawing.Point(295, 288)
        Me.UcWaiterFor1.Name = "UcWaiterFor1"
        Me.UcWaiterFor1.Size = New System.Drawing.Size(442, 101)
        Me.UcWaiterFor1.TabIndex = 21
        '
        'frmCustomInform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1130, 435)
        Me.Controls.Add(Me.UcWaiterFor1)
        Me.Controls.Add(Me.ToolPanel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.DoubleBuffered = True
        Me.Name = "frmCustomInform"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "协议客户管理"
        Me.GroupBox2.ResumeLayout(False)
        Me.ToolPanel1.ResumeLayout(False)
        Me.ToolPanel4.ResumeLayout(False)
        Me.ToolPanel3.ResumeLayout(False)
        Me.ToolPanel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.IntegerInput1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxX1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents UcWaiterFor1 As HotelRoomT6.ucWaiterFor
    Friend WithEvents ToolPanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ToolPanel4 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ItemPanel4 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ToolPanel3 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ItemPanel3 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ToolPanel2 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents RSItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RSItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RSItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents CHType1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents CHType2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents CHType3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents IntegerInput1 As DevComponents.Editors.IntegerInput
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonA3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonA2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonA1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButReport1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButReport2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButReport3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButReport4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButReport5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ComboBoxS1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButReport6 As DevComponents.DotNetBar.ButtonItem
End Class
