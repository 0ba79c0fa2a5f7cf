<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsumePrint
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
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CheckBox4 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX
        Me.CheckBox3 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.CheckBoxA2 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.CheckBoxA1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.PageCount = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckBox2 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Radio4 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Radio3 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Radio2 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.Radio1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.CheckBox1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.Button1 = New DevComponents.DotNetBar.ButtonX
        Me.Button2 = New DevComponents.DotNetBar.ButtonX
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.TimerA1 = New System.Windows.Forms.Timer(Me.components)
        Me.ItemPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.DisplayGroupTree = False
        Me.CrystalReportViewer1.DisplayStatusBar = False
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.SelectionFormula = ""
        Me.CrystalReportViewer1.ShowCloseButton = False
        Me.CrystalReportViewer1.ShowGotoPageButton = False
        Me.CrystalReportViewer1.ShowGroupTreeButton = False
        Me.CrystalReportViewer1.ShowPrintButton = False
        Me.CrystalReportViewer1.ShowRefreshButton = False
        Me.CrystalReportViewer1.ShowTextSearchButton = False
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(753, 340)
        Me.CrystalReportViewer1.TabIndex = 3
        Me.CrystalReportViewer1.ViewTimeSelectionFormula = ""
        '
        'ItemPanel1
        '
        '
        '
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
        Me.ItemPanel1.Location = New System.Drawing.Point(823, 0)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(142, 689)
        Me.ItemPanel1.TabIndex = 1
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.CheckBox4)
        Me.Panel1.Controls.Add(Me.ButtonX3)
        Me.Panel1.Controls.Add(Me.CheckBox3)
        Me.Panel1.Controls.Add(Me.CheckBoxA2)
        Me.Panel1.Controls.Add(Me.CheckBoxA1)
        Me.Panel1.Controls.Add(Me.PageCount)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.CheckBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.ButtonX2)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.ButtonX1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(132, 680)
        Me.Panel1.TabIndex = 1
        '
        'CheckBox4
        '
        Me.CheckBox4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBox4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox4.Location = New System.Drawing.Point(20, 268)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(108, 23)
        Me.CheckBox4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox4.TabIndex = 18
        Me.CheckBox4.Text = "不打印已冲账项"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX3.Location = New System.Drawing.Point(22, 615)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(89, 27)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX3.TabIndex = 17
        Me.ButtonX3.Text = "账单输出"
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBox3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox3.Location = New System.Drawing.Point(20, 239)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(100, 23)
        Me.CheckBox3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox3.TabIndex = 16
        Me.CheckBox3.Text = "不打印房价"
        '
        'CheckBoxA2
        '
        Me.CheckBoxA2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxA2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxA2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxA2.Location = New System.Drawing.Point(14, 520)
        Me.CheckBoxA2.Name = "CheckBoxA2"
        Me.CheckBoxA2.Size = New System.Drawing.Size(117, 23)
        Me.CheckBoxA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxA2.TabIndex = 14
        Me.CheckBoxA2.Text = "打印后自动关闭"
        '
        'CheckBoxA1
        '
        Me.CheckBoxA1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxA1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxA1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxA1.Location = New System.Drawing.Point(14, 489)
        Me.CheckBoxA1.Name = "CheckBoxA1"
        Me.CheckBoxA1.Size = New System.Drawing.Size(117, 23)
        Me.CheckBoxA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxA1.TabIndex = 13
        Me.CheckBoxA1.Text = "自动打印该报表"
        '
        'PageCount
        '
        Me.PageCount.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PageCount.Location = New System.Drawing.Point(64, 562)
        Me.PageCount.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.PageCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PageCount.Name = "PageCount"
        Me.PageCount.Size = New System.Drawing.Size(56, 23)
        Me.PageCount.TabIndex = 11
        Me.PageCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 567)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "打印份数:"
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBox2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox2.Location = New System.Drawing.Point(14, 457)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(117, 23)
        Me.CheckBox2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox2.TabIndex = 7
        Me.CheckBox2.Text = "自动启动该界面"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Radio4)
        Me.GroupBox1.Controls.Add(Me.Radio3)
        Me.GroupBox1.Controls.Add(Me.Radio2)
        Me.GroupBox1.Controls.Add(Me.Radio1)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 304)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(106, 136)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'Radio4
        '
        '
        '
        '
        Me.Radio4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Radio4.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Radio4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Radio4.Location = New System.Drawing.Point(13, 101)
        Me.Radio4.Name = "Radio4"
        Me.Radio4.Size = New System.Drawing.Size(78, 23)
        Me.Radio4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Radio4.TabIndex = 3
        Me.Radio4.Text = "项目小计"
        '
        'Radio3
        '
        '
        '
        '
        Me.Radio3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Radio3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Radio3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Radio3.Location = New System.Drawing.Point(13, 72)
        Me.Radio3.Name = "Radio3"
        Me.Radio3.Size = New System.Drawing.Size(78, 23)
        Me.Radio3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Radio3.TabIndex = 2
        Me.Radio3.Text = "类型汇总"
        '
        'Radio2
        '
        '
        '
        '
        Me.Radio2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Radio2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Radio2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Radio2.Location = New System.Drawing.Point(13, 43)
        Me.Radio2.Name = "Radio2"
        Me.Radio2.Size = New System.Drawing.Size(78, 23)
        Me.Radio2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Radio2.TabIndex = 1
        Me.Radio2.Text = "项目汇总"
        '
        'Radio1
        '
        '
        '
        '
        Me.Radio1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Radio1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Radio1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Radio1.Location = New System.Drawing.Point(13, 14)
        Me.Radio1.Name = "Radio1"
        Me.Radio1.Size = New System.Drawing.Size(78, 23)
        Me.Radio1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Radio1.TabIndex = 0
        Me.Radio1.Text = "流水明细"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(22, 166)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(89, 27)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX2.TabIndex = 5
        Me.ButtonX2.Text = "刷新报表"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBox1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.Location = New System.Drawing.Point(20, 209)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(100, 23)
        Me.CheckBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "打印已结项目"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(22, 116)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(89, 27)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 3
        Me.ButtonX1.Text = "3.打印机"
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button1.Location = New System.Drawing.Point(22, 66)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 27)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "2.打印 F1"
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button2.Location = New System.Drawing.Point(22, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(89, 27)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "1.取消 ESC"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel1
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'PrintDialog1
        '
        '
        'TimerA1
        '
        Me.TimerA1.Interval = 20
        '
        'frmConsumePrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(987, 694)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmConsumePrint"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "结账凭证打印"
        Me.ItemPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PageCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents CheckBox1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Radio2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Radio1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBox2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents PageCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxA1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TimerA1 As System.Windows.Forms.Timer
    Friend WithEvents CheckBoxA2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBox3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBox4 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Radio4 As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
