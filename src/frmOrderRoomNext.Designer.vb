<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrderRoomNext
    Inherits DevComponents.DotNetBar.OfficeForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.TextBoxX2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.TextBoxX3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.DateTimeInput1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.IntegerInput1 = New DevComponents.Editors.IntegerInput
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.DateTimeInput2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Button1 = New DevComponents.DotNetBar.ButtonX
        Me.Button2 = New DevComponents.DotNetBar.ButtonX
        Me.SuspendLayout()
        '
        'LabelX1
        '
        Me.LabelX1.Location = New System.Drawing.Point(16, 16)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(80, 21)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "单号:"
        '
        'TextBoxX1
        '
        Me.TextBoxX1.Location = New System.Drawing.Point(100, 16)
        Me.TextBoxX1.Name = "TextBoxX1"
        Me.TextBoxX1.Size = New System.Drawing.Size(160, 21)
        Me.TextBoxX1.TabIndex = 1
        Me.TextBoxX1.Enabled = False
        '
        'LabelX2
        '
        Me.LabelX2.Location = New System.Drawing.Point(16, 46)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(80, 21)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "房号:"
        '
        'TextBoxX2
        '
        Me.TextBoxX2.Location = New System.Drawing.Point(100, 46)
        Me.TextBoxX2.Name = "TextBoxX2"
        Me.TextBoxX2.Size = New System.Drawing.Size(160, 21)
        Me.TextBoxX2.TabIndex = 3
        Me.TextBoxX2.Enabled = False
        '
        'LabelX3
        '
        Me.LabelX3.Location = New System.Drawing.Point(16, 76)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(80, 21)
        Me.LabelX3.TabIndex = 4
        Me.LabelX3.Text = "宾客:"
        '
        'TextBoxX3
        '
        Me.TextBoxX3.Location = New System.Drawing.Point(100, 76)
        Me.TextBoxX3.Name = "TextBoxX3"
        Me.TextBoxX3.Size = New System.Drawing.Size(160, 21)
        Me.TextBoxX3.TabIndex = 5
        Me.TextBoxX3.Enabled = False
        '
        'LabelX4
        '
        Me.LabelX4.Location = New System.Drawing.Point(16, 106)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(80, 21)
        Me.LabelX4.TabIndex = 6
        Me.LabelX4.Text = "原预离:"
        '
        'DateTimeInput1
        '
        Me.DateTimeInput1.Location = New System.Drawing.Point(100, 106)
        Me.DateTimeInput1.Name = "DateTimeInput1"
        Me.DateTimeInput1.Size = New System.Drawing.Size(160, 21)
        Me.DateTimeInput1.TabIndex = 7
        Me.DateTimeInput1.Enabled = False
        Me.DateTimeInput1.Format = DevComponents.Editors.eDateTimePickerFormat.Short
        '
        'LabelX5
        '
        Me.LabelX5.Location = New System.Drawing.Point(16, 136)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(80, 21)
        Me.LabelX5.TabIndex = 8
        Me.LabelX5.Text = "续住天数:"
        '
        'IntegerInput1
        '
        Me.IntegerInput1.Location = New System.Drawing.Point(100, 136)
        Me.IntegerInput1.Name = "IntegerInput1"
        Me.IntegerInput1.Size = New System.Drawing.Size(160, 21)
        Me.IntegerInput1.TabIndex = 9
        Me.IntegerInput1.MinValue = 1
        Me.IntegerInput1.MaxValue = 999
        Me.IntegerInput1.ShowUpDown = True
        '
        'LabelX6
        '
        Me.LabelX6.Location = New System.Drawing.Point(16, 166)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(80, 21)
        Me.LabelX6.TabIndex = 10
        Me.LabelX6.Text = "新预离:"
        '
        'DateTimeInput2
        '
        Me.DateTimeInput2.Location = New System.Drawing.Point(100, 166)
        Me.DateTimeInput2.Name = "DateTimeInput2"
        Me.DateTimeInput2.Size = New System.Drawing.Size(160, 21)
        Me.DateTimeInput2.TabIndex = 11
        Me.DateTimeInput2.Format = DevComponents.Editors.eDateTimePickerFormat.Short
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(80, 202)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 28)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "确定(F1)"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(176, 202)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 28)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "取消(Esc)"
        '
        'frmOrderRoomNext
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 244)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.TextBoxX1)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.TextBoxX2)
        Me.Controls.Add(Me.LabelX3)
        Me.Controls.Add(Me.TextBoxX3)
        Me.Controls.Add(Me.LabelX4)
        Me.Controls.Add(Me.DateTimeInput1)
        Me.Controls.Add(Me.LabelX5)
        Me.Controls.Add(Me.IntegerInput1)
        Me.Controls.Add(Me.LabelX6)
        Me.Controls.Add(Me.DateTimeInput2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrderRoomNext"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "宾客续住"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents DateTimeInput1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents IntegerInput1 As DevComponents.Editors.IntegerInput
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents DateTimeInput2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
End Class
