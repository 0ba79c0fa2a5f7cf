<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSqlFind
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.TextBox1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TabControl1 = New DevComponents.DotNetBar.SuperTabControl
        Me.TabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.Button1B = New DevComponents.DotNetBar.ButtonX
        Me.Button1A = New DevComponents.DotNetBar.ButtonX
        Me.TabItem1 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel6 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.Button6B = New DevComponents.DotNetBar.ButtonX
        Me.Button6A = New DevComponents.DotNetBar.ButtonX
        Me.TextBox6 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.DataGridView6 = New System.Windows.Forms.DataGridView
        Me.TabItem6 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.Button5B = New DevComponents.DotNetBar.ButtonX
        Me.Button5A = New DevComponents.DotNetBar.ButtonX
        Me.TextBox5 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.DataGridView5 = New System.Windows.Forms.DataGridView
        Me.TabItem5 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.Button4B = New DevComponents.DotNetBar.ButtonX
        Me.Button4A = New DevComponents.DotNetBar.ButtonX
        Me.TextBox4 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.TabItem4 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.Button3B = New DevComponents.DotNetBar.ButtonX
        Me.Button3A = New DevComponents.DotNetBar.ButtonX
        Me.TextBox3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.TabItem3 = New DevComponents.DotNetBar.SuperTabItem
        Me.TabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.Button2B = New DevComponents.DotNetBar.ButtonX
        Me.Button2A = New DevComponents.DotNetBar.ButtonX
        Me.TextBox2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.TabItem2 = New DevComponents.DotNetBar.SuperTabItem
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.TabControlPanel6.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1144, 505)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(2, 8)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 20
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(475, 426)
        Me.DataGridView1.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.Border.Class = "TextBoxBorder"
        Me.TextBox1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox1.FocusHighlightEnabled = True
        Me.TextBox1.Location = New System.Drawing.Point(157, 6)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(931, 41)
        Me.TextBox1.TabIndex = 0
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
        Me.TabControl1.Controls.Add(Me.TabControlPanel6)
        Me.TabControl1.Controls.Add(Me.TabControlPanel5)
        Me.TabControl1.Controls.Add(Me.TabControlPanel4)
        Me.TabControl1.Controls.Add(Me.TabControlPanel3)
        Me.TabControl1.Controls.Add(Me.TabControlPanel2)
        Me.TabControl1.FixedTabSize = New System.Drawing.Size(100, 0)
        Me.TabControl1.Location = New System.Drawing.Point(5, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.ReorderTabsEnabled = True
        Me.TabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.SelectedTabIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1200, 650)
        Me.TabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TabItem1, Me.TabItem2, Me.TabItem3, Me.TabItem4, Me.TabItem5, Me.TabItem6, Me.ButtonItem1})
        Me.TabControl1.Text = "SuperTabControl1"
        Me.TabControl1.TextAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.Button1B)
        Me.TabControlPanel1.Controls.Add(Me.Button1A)
        Me.TabControlPanel1.Controls.Add(Me.TextBox1)
        Me.TabControlPanel1.Controls.Add(Me.GroupBox1)
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 28)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Size = New System.Drawing.Size(1200, 622)
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem1
        '
        'Button1B
        '
        Me.Button1B.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1B.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button1B.Location = New System.Drawing.Point(82, 6)
        Me.Button1B.Name = "Button1B"
        Me.Button1B.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.Button1B.Size = New System.Drawing.Size(69, 41)
        Me.Button1B.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button1B.TabIndex = 94
        Me.Button1B.Text = "执行查询"
        '
        'Button1A
        '
        Me.Button1A.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1A.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button1A.Location = New System.Drawing.Point(7, 6)
        Me.Button1A.Name = "Button1A"
        Me.Button1A.Size = New System.Drawing.Size(69, 41)
        Me.Button1A.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button1A.TabIndex = 93
        Me.Button1A.Text = "执行命令"
        '
        'TabItem1
        '
        Me.TabItem1.AttachedControl = Me.TabControlPanel1
        Me.TabItem1.GlobalItem = False
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "查询视图1"
        '
        'TabControlPanel6
        '
        Me.TabControlPanel6.Controls.Add(Me.Button6B)
        Me.TabControlPanel6.Controls.Add(Me.Button6A)
        Me.TabControlPanel6.Controls.Add(Me.TextBox6)
        Me.TabControlPanel6.Controls.Add(Me.GroupBox6)
        Me.TabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel6.Name = "TabControlPanel6"
        Me.TabControlPanel6.Size = New System.Drawing.Size(1200, 650)
        Me.TabControlPanel6.TabIndex = 0
        Me.TabControlPanel6.TabItem = Me.TabItem6
        '
        'Button6B
        '
        Me.Button6B.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button6B.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button6B.Location = New System.Drawing.Point(82, 6)
        Me.Button6B.Name = "Button6B"
        Me.Button6B.Size = New System.Drawing.Size(69, 41)
        Me.Button6B.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button6B.TabIndex = 98
        Me.Button6B.Text = "执行查询"
        '
        'Button6A
        '
        Me.Button6A.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button6A.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button6A.Location = New System.Drawing.Point(7, 6)
        Me.Button6A.Name = "Button6A"
        Me.Button6A.Size = New System.Drawing.Size(69, 41)
        Me.Button6A.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button6A.TabIndex = 97
        Me.Button6A.Text = "执行命令"
        '
        'TextBox6
        '
        Me.TextBox6.Border.Class = "TextBoxBorder"
        Me.TextBox6.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox6.FocusHighlightEnabled = True
        Me.TextBox6.Location = New System.Drawing.Point(157, 6)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox6.Size = New System.Drawing.Size(931, 41)
        Me.TextBox6.TabIndex = 95
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.DataGridView6)
        Me.GroupBox6.Location = New System.Drawing.Point(7, 48)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1144, 505)
        Me.GroupBox6.TabIndex = 96
        Me.GroupBox6.TabStop = False
        '
        'DataGridView6
        '
        Me.DataGridView6.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView6.Location = New System.Drawing.Point(2, 8)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.RowHeadersWidth = 20
        Me.DataGridView6.RowTemplate.Height = 23
        Me.DataGridView6.Size = New System.Drawing.Size(475, 426)
        Me.DataGridView6.TabIndex = 0
        '
        'TabItem6
        '
        Me.TabItem6.AttachedControl = Me.TabControlPanel6
        Me.TabItem6.GlobalItem = False
        Me.TabItem6.Name = "TabItem6"
        Me.TabItem6.Text = "查询视图5"
        '
        'TabControlPanel5
        '
        Me.TabControlPanel5.Controls.Add(Me.Button5B)
        Me.TabControlPanel5.Controls.Add(Me.Button5A)
        Me.TabControlPanel5.Controls.Add(Me.TextBox5)
        Me.TabControlPanel5.Controls.Add(Me.GroupBox5)
        Me.TabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel5.Name = "TabControlPanel5"
        Me.TabControlPanel5.Size = New System.Drawing.Size(1200, 650)
        Me.TabControlPanel5.TabIndex = 0
        Me.TabControlPanel5.TabItem = Me.TabItem5
        '
        'Button5B
        '
        Me.Button5B.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button5B.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button5B.Location = New System.Drawing.Point(82, 6)
        Me.Button5B.Name = "Button5B"
        Me.Button5B.Size = New System.Drawing.Size(69, 41)
        Me.Button5B.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button5B.TabIndex = 98
        Me.Button5B.Text = "执行查询"
        '
        'Button5A
        '
        Me.Button5A.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button5A.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button5A.Location = New System.Drawing.Point(7, 6)
        Me.Button5A.Name = "Button5A"
        Me.Button5A.Size = New System.Drawing.Size(69, 41)
        Me.Button5A.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button5A.TabIndex = 97
        Me.Button5A.Text = "执行命令"
        '
        'TextBox5
        '
        Me.TextBox5.Border.Class = "TextBoxBorder"
        Me.TextBox5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox5.FocusHighlightEnabled = True
        Me.TextBox5.Location = New System.Drawing.Point(157, 6)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox5.Size = New System.Drawing.Size(931, 41)
        Me.TextBox5.TabIndex = 95
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.DataGridView5)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 48)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1144, 505)
        Me.GroupBox5.TabIndex = 96
        Me.GroupBox5.TabStop = False
        '
        'DataGridView5
        '
        Me.DataGridView5.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Location = New System.Drawing.Point(2, 8)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.RowHeadersWidth = 20
        Me.DataGridView5.RowTemplate.Height = 23
        Me.DataGridView5.Size = New System.Drawing.Size(475, 426)
        Me.DataGridView5.TabIndex = 0
        '
        'TabItem5
        '
        Me.TabItem5.AttachedControl = Me.TabControlPanel5
        Me.TabItem5.GlobalItem = False
        Me.TabItem5.Name = "TabItem5"
        Me.TabItem5.Text = "查询视图5"
        '
        'TabControlPanel4
        '
        Me.TabControlPanel4.Controls.Add(Me.Button4B)
        Me.TabControlPanel4.Controls.Add(Me.Button4A)
        Me.TabControlPanel4.Controls.Add(Me.TextBox4)
        Me.TabControlPanel4.Controls.Add(Me.GroupBox4)
        Me.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Size = New System.Drawing.Size(1200, 650)
        Me.TabControlPanel4.TabIndex = 0
        Me.TabControlPanel4.TabItem = Me.TabItem4
        '
        'Button4B
        '
        Me.Button4B.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button4B.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button4B.Location = New System.Drawing.Point(82, 6)
        Me.Button4B.Name = "Button4B"
        Me.Button4B.Size = New System.Drawing.Size(69, 41)
        Me.Button4B.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button4B.TabIndex = 98
        Me.Button4B.Text = "执行查询"
        '
        'Button4A
        '
        Me.Button4A.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button4A.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button4A.Location = New System.Drawing.Point(7, 6)
        Me.Button4A.Name = "Button4A"
        Me.Button4A.Size = New System.Drawing.Size(69, 41)
        Me.Button4A.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button4A.TabIndex = 97
        Me.Button4A.Text = "执行命令"
        '
        'TextBox4
        '
        Me.TextBox4.Border.Class = "TextBoxBorder"
        Me.TextBox4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox4.FocusHighlightEnabled = True
        Me.TextBox4.Location = New System.Drawing.Point(157, 6)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox4.Size = New System.Drawing.Size(931, 41)
        Me.TextBox4.TabIndex = 95
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.DataGridView4)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 48)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1144, 505)
        Me.GroupBox4.TabIndex = 96
        Me.GroupBox4.TabStop = False
        '
        'DataGridView4
        '
        Me.DataGridView4.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(2, 8)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowHeadersWidth = 20
        Me.DataGridView4.RowTemplate.Height = 23
        Me.DataGridView4.Size = New System.Drawing.Size(475, 426)
        Me.DataGridView4.TabIndex = 0
        '
        'TabItem4
        '
        Me.TabItem4.AttachedControl = Me.TabControlPanel4
        Me.TabItem4.GlobalItem = False
        Me.TabItem4.Name = "TabItem4"
        Me.TabItem4.Text = "查询视图4"
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.Controls.Add(Me.Button3B)
        Me.TabControlPanel3.Controls.Add(Me.Button3A)
        Me.TabControlPanel3.Controls.Add(Me.TextBox3)
        Me.TabControlPanel3.Controls.Add(Me.GroupBox3)
        Me.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Size = New System.Drawing.Size(1200, 650)
        Me.TabControlPanel3.TabIndex = 0
        Me.TabControlPanel3.TabItem = Me.TabItem3
        '
        'Button3B
        '
        Me.Button3B.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3B.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button3B.Location = New System.Drawing.Point(82, 6)
        Me.Button3B.Name = "Button3B"
        Me.Button3B.Size = New System.Drawing.Size(69, 41)
        Me.Button3B.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button3B.TabIndex = 98
        Me.Button3B.Text = "执行查询"
        '
        'Button3A
        '
        Me.Button3A.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3A.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button3A.Location = New System.Drawing.Point(7, 6)
        Me.Button3A.Name = "Button3A"
        Me.Button3A.Size = New System.Drawing.Size(69, 41)
        Me.Button3A.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button3A.TabIndex = 97
        Me.Button3A.Text = "执行命令"
        '
        'TextBox3
        '
        Me.TextBox3.Border.Class = "TextBoxBorder"
        Me.TextBox3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox3.FocusHighlightEnabled = True
        Me.TextBox3.Location = New System.Drawing.Point(157, 6)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(931, 41)
        Me.TextBox3.TabIndex = 95
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.DataGridView3)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 48)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1144, 505)
        Me.GroupBox3.TabIndex = 96
        Me.GroupBox3.TabStop = False
        '
        'DataGridView3
        '
        Me.DataGridView3.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(2, 8)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowHeadersWidth = 20
        Me.DataGridView3.RowTemplate.Height = 23
        Me.DataGridView3.Size = New System.Drawing.Size(475, 426)
        Me.DataGridView3.TabIndex = 0
        '
        'TabItem3
        '
        Me.TabItem3.AttachedControl = Me.TabControlPanel3
        Me.TabItem3.GlobalItem = False
        Me.TabItem3.Name = "TabItem3"
        Me.TabItem3.Text = "查询视图3"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.Button2B)
        Me.TabControlPanel2.Controls.Add(Me.Button2A)
        Me.TabControlPanel2.Controls.Add(Me.TextBox2)
        Me.TabControlPanel2.Controls.Add(Me.GroupBox2)
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Size = New System.Drawing.Size(1200, 650)
        Me.TabControlPanel2.TabIndex = 0
        Me.TabControlPanel2.TabItem = Me.TabItem2
        '
        'Button2B
        '
        Me.Button2B.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2B.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button2B.Location = New System.Drawing.Point(82, 6)
        Me.Button2B.Name = "Button2B"
        Me.Button2B.Size = New System.Drawing.Size(69, 41)
        Me.Button2B.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button2B.TabIndex = 98
        Me.Button2B.Text = "执行查询"
        '
        'Button2A
        '
        Me.Button2A.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2A.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button2A.Location = New System.Drawing.Point(7, 6)
        Me.Button2A.Name = "Button2A"
        Me.Button2A.Size = New System.Drawing.Size(69, 41)
        Me.Button2A.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button2A.TabIndex = 97
        Me.Button2A.Text = "执行命令"
        '
        'TextBox2
        '
        Me.TextBox2.Border.Class = "TextBoxBorder"
        Me.TextBox2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox2.FocusHighlightEnabled = True
        Me.TextBox2.Location = New System.Drawing.Point(157, 6)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(931, 41)
        Me.TextBox2.TabIndex = 95
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.DataGridView2)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1144, 505)
        Me.GroupBox2.TabIndex = 96
        Me.GroupBox2.TabStop = False
        '
        'DataGridView2
        '
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(2, 8)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersWidth = 20
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.Size = New System.Drawing.Size(475, 426)
        Me.DataGridView2.TabIndex = 0
        '
        'TabItem2
        '
        Me.TabItem2.AttachedControl = Me.TabControlPanel2
        Me.TabItem2.GlobalItem = False
        Me.TabItem2.Name = "TabItem2"
        Me.TabItem2.Text = "查询视图2"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.BeginGroup = True
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "   关闭 ESC"
        '
        'frmSqlFind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1224, 669)
        Me.Controls.Add(Me.TabControl1)
        Me.MinimizeBox = False
        Me.Name = "frmSqlFind"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SQL查询分析器"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.TabControlPanel6.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel5.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents TabControlPanel5 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItem5 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents TabControlPanel4 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItem4 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents TabControlPanel3 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItem3 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents TabControlPanel6 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItem6 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents Button1B As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button1A As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button6B As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button6A As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBox6 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView6 As System.Windows.Forms.DataGridView
    Friend WithEvents Button5B As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button5A As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBox5 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents Button4B As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button4A As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBox4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents Button3B As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button3A As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBox3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents Button2B As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button2A As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBox2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
End Class
