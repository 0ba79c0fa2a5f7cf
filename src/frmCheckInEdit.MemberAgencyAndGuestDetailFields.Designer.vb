Partial Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents 设置为主账房ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 刷新排房信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelV4 As System.Windows.Forms.Label
    Friend WithEvents LabelV3 As System.Windows.Forms.Label
    Friend WithEvents LabelV2 As System.Windows.Forms.Label
    Friend WithEvents LabelV1 As System.Windows.Forms.Label
    Friend WithEvents LabelX4 As System.Windows.Forms.Label
    Friend WithEvents LabelX3 As System.Windows.Forms.Label
    Friend WithEvents LabelX2 As System.Windows.Forms.Label
    Friend WithEvents LabelX1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxM4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxM3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxM6 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxM5 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxM7 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxM9 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label

    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxS1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents ControlContainerItem7 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents LabelAG2 As System.Windows.Forms.Label
    Friend WithEvents LabelAG1 As System.Windows.Forms.Label
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBox6 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBox7 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button13 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ComboBox7 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ComboBoxA3 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ButtonX9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonP1 As DevComponents.DotNetBar.ButtonX
End Class
