<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoginPswd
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
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.TextBoxItem1 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxItem2 = New DevComponents.DotNetBar.TextBoxItem
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel
        Me.TextBoxItem3 = New DevComponents.DotNetBar.TextBoxItem
        Me.TextBoxItem4 = New DevComponents.DotNetBar.TextBoxItem
        Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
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
        Me.ItemPanel1.BackgroundStyle.PaddingLeft = 30
        Me.ItemPanel1.BackgroundStyle.PaddingRight = 35
        Me.ItemPanel1.BackgroundStyle.PaddingTop = 20
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TextBoxItem1, Me.TextBoxItem2})
        Me.ItemPanel1.ItemSpacing = 15
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.Location = New System.Drawing.Point(18, 15)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(316, 101)
        Me.ItemPanel1.TabIndex = 0
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'TextBoxItem1
        '
        Me.TextBoxItem1.AlwaysShowCaption = True
        Me.TextBoxItem1.Caption = "用户名称:"
        Me.TextBoxItem1.Enabled = False
        Me.TextBoxItem1.Name = "TextBoxItem1"
        Me.TextBoxItem1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxItem1.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxItem2
        '
        Me.TextBoxItem2.AlwaysShowCaption = True
        Me.TextBoxItem2.Caption = "用户密码:"
        Me.TextBoxItem2.FocusHighlightEnabled = True
        Me.TextBoxItem2.Name = "TextBoxItem2"
        Me.TextBoxItem2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxItem2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxItem2.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'ItemPanel2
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
        Me.ItemPanel2.BackgroundStyle.PaddingLeft = 30
        Me.ItemPanel2.BackgroundStyle.PaddingRight = 35
        Me.ItemPanel2.BackgroundStyle.PaddingTop = 20
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TextBoxItem3, Me.TextBoxItem4})
        Me.ItemPanel2.ItemSpacing = 15
        Me.ItemPanel2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel2.Location = New System.Drawing.Point(18, 134)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(316, 102)
        Me.ItemPanel2.TabIndex = 1
        Me.ItemPanel2.Text = "ItemPanel2"
        '
        'TextBoxItem3
        '
        Me.TextBoxItem3.AlwaysShowCaption = True
        Me.TextBoxItem3.Caption = "新 密 码:"
        Me.TextBoxItem3.FocusHighlightEnabled = True
        Me.TextBoxItem3.Name = "TextBoxItem3"
        Me.TextBoxItem3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxItem3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxItem3.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'TextBoxItem4
        '
        Me.TextBoxItem4.AlwaysShowCaption = True
        Me.TextBoxItem4.Caption = "确认密码:"
        Me.TextBoxItem4.FocusHighlightEnabled = True
        Me.TextBoxItem4.Name = "TextBoxItem4"
        Me.TextBoxItem4.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxItem4.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxItem4.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'ItemPanel3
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
        Me.ItemPanel3.BackgroundStyle.PaddingLeft = 20
        Me.ItemPanel3.BackgroundStyle.PaddingRight = 30
        Me.ItemPanel3.BackgroundStyle.PaddingTop = 25
        Me.ItemPanel3.ContainerControlProcessDialogKey = True
        Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem1, Me.ButtonItem2})
        Me.ItemPanel3.ItemSpacing = 15
        Me.ItemPanel3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel3.Location = New System.Drawing.Point(354, 15)
        Me.ItemPanel3.Name = "ItemPanel3"
        Me.ItemPanel3.Size = New System.Drawing.Size(128, 221)
        Me.ItemPanel3.TabIndex = 2
        Me.ItemPanel3.Text = "ItemPanel3"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.FixedSize = New System.Drawing.Size(0, 26)
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.Text = "1.确定 F1"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.FixedSize = New System.Drawing.Size(0, 26)
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.Text = "2.取消 ESC"
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'frmLoginPswd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 260)
        Me.Controls.Add(Me.ItemPanel3)
        Me.Controls.Add(Me.ItemPanel2)
        Me.Controls.Add(Me.ItemPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoginPswd"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "更改登录密码"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents TextBoxItem1 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxItem2 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents TextBoxItem3 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents TextBoxItem4 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents ItemPanel3 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
