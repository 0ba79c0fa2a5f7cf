<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        '在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.ToolPanel5 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ListViewRP = New HotelRoomT6.ListViewDoubleBuffered()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolPanel5
        '
        Me.ToolPanel5.CanvasColor = System.Drawing.SystemColors.Control
        Me.ToolPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ToolPanel5.Controls.Add(Me.ListViewRP)
        Me.ToolPanel5.DisabledBackColor = System.Drawing.Color.Empty
        Me.ToolPanel5.Location = New System.Drawing.Point(0, 4)
        Me.ToolPanel5.Name = "ToolPanel5"
        Me.ToolPanel5.Size = New System.Drawing.Size(175, 311)
        Me.ToolPanel5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolPanel5.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel5.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ToolPanel5.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ToolPanel5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ToolPanel5.Style.GradientAngle = 90
        Me.ToolPanel5.TabIndex = 4
        Me.ToolPanel5.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel5.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel5.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ToolPanel5.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ToolPanel5.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ToolPanel5.TitleStyle.GradientAngle = 90
        Me.ToolPanel5.TitleText = "客房类型"
        '
        'ListViewRP
        '
        Me.ListViewRP.AllowColumnReorder = True
        Me.ListViewRP.BackColor = System.Drawing.Color.White
        Me.ListViewRP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewRP.CheckBoxes = True
        Me.ListViewRP.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10})
        Me.ListViewRP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewRP.FullRowSelect = True
        Me.ListViewRP.GridLines = True
        Me.ListViewRP.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewRP.HideSelection = False
        Me.ListViewRP.Location = New System.Drawing.Point(3, 28)
        Me.ListViewRP.MultiSelect = False
        Me.ListViewRP.Name = "ListViewRP"
        Me.ListViewRP.Size = New System.Drawing.Size(161, 274)
        Me.ListViewRP.TabIndex = 11
        Me.ListViewRP.UseCompatibleStateImageBehavior = False
        Me.ListViewRP.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "客房类型"
        Me.ColumnHeader10.Width = 134
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(557, 619)
        Me.Controls.Add(Me.ToolPanel5)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAbout"
        Me.Text = "frmAbout"
        Me.ToolPanel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolPanel5 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ListViewRP As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
End Class
