<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckInEditPriceList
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckInEditPriceList))
    Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
    Me.Button3 = New DevComponents.DotNetBar.ButtonX()
    Me.Button2 = New DevComponents.DotNetBar.ButtonX()
    Me.Button1 = New DevComponents.DotNetBar.ButtonX()
    Me.Button0 = New DevComponents.DotNetBar.ButtonX()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
    Me.Label1 = New System.Windows.Forms.Label()
    Me.ButtonX11 = New DevComponents.DotNetBar.ButtonX()
    Me.ListView1 = New HotelRoomT6.ListViewDoubleBuffered()
    Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
    Me.ItemPanel1.SuspendLayout()
    Me.Panel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'ItemPanel1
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
    Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
    Me.ItemPanel1.Location = New System.Drawing.Point(553, 11)
    Me.ItemPanel1.Name = "ItemPanel1"
    Me.ItemPanel1.Size = New System.Drawing.Size(127, 359)
    Me.ItemPanel1.TabIndex = 3
    Me.ItemPanel1.Text = "ItemPanel1"
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.Color.Transparent
    Me.Panel1.Controls.Add(Me.ButtonX11)
    Me.Panel1.Controls.Add(Me.ButtonX1)
    Me.Panel1.Controls.Add(Me.Button3)
    Me.Panel1.Controls.Add(Me.Button2)
    Me.Panel1.Controls.Add(Me.Button1)
    Me.Panel1.Controls.Add(Me.Button0)
    Me.Panel1.Location = New System.Drawing.Point(3, 2)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(121, 348)
    Me.Panel1.TabIndex = 14
    '
    'ButtonX1
    '
    Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
    Me.ButtonX1.Location = New System.Drawing.Point(18, 224)
    Me.ButtonX1.Name = "ButtonX1"
    Me.ButtonX1.Size = New System.Drawing.Size(83, 26)
    Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ButtonX1.TabIndex = 7
    Me.ButtonX1.Text = "生成价格方案"
    '
    'Button3
    '
    Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
    Me.Button3.Location = New System.Drawing.Point(18, 160)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(83, 26)
    Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.Button3.TabIndex = 6
    Me.Button3.Text = "3.删除方案"
    '
    'Button2
    '
    Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
    Me.Button2.Location = New System.Drawing.Point(18, 115)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(83, 26)
    Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.Button2.TabIndex = 5
    Me.Button2.Text = "3.修改方案"
    '
    'Button1
    '
    Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
    Me.Button1.Location = New System.Drawing.Point(18, 70)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(83, 26)
    Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.Button1.TabIndex = 4
    Me.Button1.Text = "2.添加方案"
    '
    'Button0
    '
    Me.Button0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button0.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
    Me.Button0.Location = New System.Drawing.Point(18, 17)
    Me.Button0.Name = "Button0"
    Me.Button0.Size = New System.Drawing.Size(83, 26)
    Me.Button0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.Button0.TabIndex = 3
    Me.Button0.Text = "1.取消 ESC"
    '
    'GroupBox1
    '
    Me.GroupBox1.Location = New System.Drawing.Point(13, 6)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(527, 329)
    Me.GroupBox1.TabIndex = 1
    Me.GroupBox1.TabStop = False
    '
    'ImageList1
    '
    Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
    Me.ImageList1.Images.SetKeyName(0, "RowM.png")
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.Label1.Location = New System.Drawing.Point(12, 350)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(504, 14)
    Me.Label1.TabIndex = 14
    Me.Label1.Text = "注：此价格方案在每天夜审时自动应用,此功能受""允许住房价格方案""的权限控制"
    '
    'ButtonX11
    '
    Me.ButtonX11.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonX11.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
    Me.ButtonX11.Location = New System.Drawing.Point(18, 294)
    Me.ButtonX11.Name = "ButtonX11"
    Me.ButtonX11.Size = New System.Drawing.Size(83, 28)
    Me.ButtonX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
    Me.ButtonX11.TabIndex = 54
    Me.ButtonX11.Text = "长包房设定"
    Me.ButtonX11.TextColor = System.Drawing.Color.DarkGreen
    '
    'ListView1
    '
    Me.ListView1.AllowColumnReorder = True
    Me.ListView1.BackColor = System.Drawing.Color.White
    Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader6, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
    Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
    Me.ListView1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.ListView1.FullRowSelect = True
    Me.ListView1.GridLines = True
    Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.ListView1.HideSelection = False
    Me.ListView1.Location = New System.Drawing.Point(15, 14)
    Me.ListView1.MultiSelect = False
    Me.ListView1.Name = "ListView1"
    Me.ListView1.Size = New System.Drawing.Size(523, 319)
    Me.ListView1.SmallImageList = Me.ImageList1
    Me.ListView1.TabIndex = 1
    Me.ListView1.UseCompatibleStateImageBehavior = False
    Me.ListView1.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = "酒店日期"
    Me.ColumnHeader1.Width = 90
    '
    'ColumnHeader2
    '
    Me.ColumnHeader2.Text = "星期"
    Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.ColumnHeader2.Width = 50
    '
    'ColumnHeader6
    '
    Me.ColumnHeader6.Text = ""
    Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.ColumnHeader6.Width = 75
    '
    'ColumnHeader3
    '
    Me.ColumnHeader3.Text = "房价"
    Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.ColumnHeader3.Width = 55
    '
    'ColumnHeader4
    '
    Me.ColumnHeader4.Text = "登记时间"
    Me.ColumnHeader4.Width = 130
    '
    'ColumnHeader5
    '
    Me.ColumnHeader5.Text = "登记人"
    Me.ColumnHeader5.Width = 90
    '
    'ControlContainerItem1
    '
    Me.ControlContainerItem1.AllowItemResize = False
    Me.ControlContainerItem1.Control = Me.Panel1
    Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
    Me.ControlContainerItem1.Name = "ControlContainerItem1"
    '
    'frmCheckInEditPriceList
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(694, 379)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.ListView1)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.ItemPanel1)
    Me.DoubleBuffered = True
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmCheckInEditPriceList"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "住房价格方案"
    Me.ItemPanel1.ResumeLayout(False)
    Me.Panel1.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
  Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
  Friend WithEvents Button3 As DevComponents.DotNetBar.ButtonX
  Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
  Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
  Friend WithEvents Button0 As DevComponents.DotNetBar.ButtonX
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
  Friend WithEvents ListView1 As HotelRoomT6.ListViewDoubleBuffered
  Friend WithEvents ButtonX11 As DevComponents.DotNetBar.ButtonX
End Class
