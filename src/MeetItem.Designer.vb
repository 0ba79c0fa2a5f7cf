<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MeetItem
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PanelL3 = New System.Windows.Forms.Panel
        Me.PanelL2 = New System.Windows.Forms.Panel
        Me.PanelA = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Peru
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(1, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "2016-12-23"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Bisque
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(1, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(163, 30)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "上午"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightBlue
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(1, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(163, 30)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "下午"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.PeachPuff
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(1, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(163, 30)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "晚上"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelL3
        '
        Me.PanelL3.BackColor = System.Drawing.Color.Transparent
        Me.PanelL3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelL3.Location = New System.Drawing.Point(1, 83)
        Me.PanelL3.Name = "PanelL3"
        Me.PanelL3.Size = New System.Drawing.Size(163, 1)
        Me.PanelL3.TabIndex = 4
        '
        'PanelL2
        '
        Me.PanelL2.BackColor = System.Drawing.Color.Transparent
        Me.PanelL2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelL2.Location = New System.Drawing.Point(1, 52)
        Me.PanelL2.Name = "PanelL2"
        Me.PanelL2.Size = New System.Drawing.Size(163, 1)
        Me.PanelL2.TabIndex = 5
        '
        'PanelA
        '
        Me.PanelA.BackColor = System.Drawing.Color.Transparent
        Me.PanelA.Location = New System.Drawing.Point(157, 22)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(5, 30)
        Me.PanelA.TabIndex = 6
        Me.PanelA.Visible = False
        '
        'MeetItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PanelL3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PanelL2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "MeetItem"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(165, 122)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelL3 As System.Windows.Forms.Panel
    Friend WithEvents PanelL2 As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel

End Class
