<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVIPReadSel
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
Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
Me.GroupBox1 = New System.Windows.Forms.GroupBox()
Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX()
Me.Label5 = New System.Windows.Forms.Label()
Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader()
Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader()
Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
Me.GroupBox2 = New System.Windows.Forms.GroupBox()
Me.ListView2 = New HotelRoomT6.ListViewDoubleBuffered()
Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
Me.GroupBox1.SuspendLayout
Me.GroupBox2.SuspendLayout
Me.SuspendLayout
'
'ColumnHeader19
'
Me.ColumnHeader19.Text = "证件类型"
Me.ColumnHeader19.Width = 73
'
'GroupBox1
'
Me.GroupBox1.BackColor = System.Drawing.Color.White
Me.GroupBox1.BackgroundImage = My.Resources.Resources.subtitle
Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
Me.GroupBox1.Controls.Add(Me.ButtonX3)
Me.GroupBox1.Controls.Add(Me.ButtonX2)
Me.GroupBox1.Controls.Add(Me.ButtonX1)
Me.GroupBox1.Controls.Add(Me.TextBoxX1)
Me.GroupBox1.Controls.Add(Me.Label5)
Me.GroupBox1.Location = New System.Drawing.Point(0, -5)
Me.GroupBox1.Name = "GroupBox1"
Me.GroupBox1.Size = New System.Drawing.Size(857, 55)
Me.GroupBox1.TabIndex = 5
Me.GroupBox1.TabStop = false
'
'ButtonX3
'
Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
Me.ButtonX3.Location = New System.Drawing.Point(728, 17)
Me.ButtonX3.Name = "ButtonX3"
Me.ButtonX3.Size = New System.Drawing.Size(75, 26)
Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
Me.ButtonX3.TabIndex = 22
Me.ButtonX3.Text = "取消 ESC"
'
'ButtonX2
'
Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
Me.ButtonX2.Location = New System.Drawing.Point(628, 17)
Me.ButtonX2.Name = "ButtonX2"
Me.ButtonX2.Size = New System.Drawing.Size(89, 26)
Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
Me.ButtonX2.TabIndex = 21
Me.ButtonX2.Text = "选定会员 F1"
'
'ButtonX1
'
Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
Me.ButtonX1.Location = New System.Drawing.Point(542, 17)
Me.ButtonX1.Name = "ButtonX1"
Me.ButtonX1.Size = New System.Drawing.Size(75, 26)
Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
Me.ButtonX1.TabIndex = 20
Me.ButtonX1.Text = "查询(&F)"
'
'TextBoxX1
'
'
'
'
Me.TextBoxX1.Border.Class = "TextBoxBorder"
Me.TextBoxX1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
Me.TextBoxX1.FocusHighlightEnabled = true
Me.TextBoxX1.Location = New System.Drawing.Point(313, 19)
Me.TextBoxX1.Name = "TextBoxX1"
Me.TextBoxX1.Size = New System.Drawing.Size(223, 21)
Me.TextBoxX1.TabIndex = 19
'
'Label5
'
Me.Label5.AutoSize = true
Me.Label5.BackColor = System.Drawing.Color.Transparent
Me.Label5.Location = New System.Drawing.Point(8, 23)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(305, 12)
Me.Label5.TabIndex = 18
Me.Label5.Text = "会员账号|会员号|会员卡号|会员名|证件号|电话|Email:"
'
'ColumnHeader18
'
Me.ColumnHeader18.Text = "生日"
Me.ColumnHeader18.Width = 72
'
'ColumnHeader20
'
Me.ColumnHeader20.Text = "证件号"
Me.ColumnHeader20.Width = 134
'
'ColumnHeader17
'
Me.ColumnHeader17.Text = "登记日期"
Me.ColumnHeader17.Width = 73
'
'ImageList1
'
Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
'
'ColumnHeader24
'
Me.ColumnHeader24.Text = "联系电话"
Me.ColumnHeader24.Width = 110
'
'ColumnHeader26
'
Me.ColumnHeader26.Text = "会员类型"
Me.ColumnHeader26.Width = 100
'
'ColumnHeader16
'
Me.ColumnHeader16.Text = "状态"
Me.ColumnHeader16.Width = 39
'
'ColumnHeader15
'
Me.ColumnHeader15.Text = "姓名"
Me.ColumnHeader15.Width = 92
'
'ColumnHeader14
'
Me.ColumnHeader14.Text = "会员号"
Me.ColumnHeader14.Width = 70
'
'GroupBox2
'
Me.GroupBox2.Controls.Add(Me.ListView2)
Me.GroupBox2.Location = New System.Drawing.Point(0, 43)
Me.GroupBox2.Name = "GroupBox2"
Me.GroupBox2.Size = New System.Drawing.Size(857, 260)
Me.GroupBox2.TabIndex = 6
Me.GroupBox2.TabStop = false
'
'ListView2
'
Me.ListView2.AllowColumnReorder = true
Me.ListView2.BackColor = System.Drawing.Color.White
Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.None
Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader26, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader24})
Me.ListView2.Cursor = System.Windows.Forms.Cursors.Hand
Me.ListView2.FullRowSelect = true
Me.ListView2.GridLines = true
Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
Me.ListView2.HideSelection = false
Me.ListView2.Location = New System.Drawing.Point(2, 8)
Me.ListView2.MultiSelect = false
Me.ListView2.Name = "ListView2"
Me.ListView2.Size = New System.Drawing.Size(853, 248)
Me.ListView2.SmallImageList = Me.ImageList1
Me.ListView2.TabIndex = 5
Me.ListView2.UseCompatibleStateImageBehavior = false
Me.ListView2.View = System.Windows.Forms.View.Details
'
'ColumnHeader13
'
Me.ColumnHeader13.Text = "会员账号"
Me.ColumnHeader13.Width = 66
'
'frmVIPReadSel
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(857, 303)
Me.Controls.Add(Me.GroupBox1)
Me.Controls.Add(Me.GroupBox2)
Me.DoubleBuffered = true
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.KeyPreview = true
Me.MaximizeBox = false
Me.MinimizeBox = false
Me.Name = "frmVIPReadSel"
Me.ShowIcon = false
Me.ShowInTaskbar = false
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "会员信息查询"
Me.GroupBox1.ResumeLayout(false)
Me.GroupBox1.PerformLayout
Me.GroupBox2.ResumeLayout(false)
Me.ResumeLayout(false)

End Sub
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TextBoxX1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ListView2 As HotelRoomT6.ListViewDoubleBuffered
End Class
