Partial Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents TextBoxA1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents DateTimeA As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxB4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBoxB3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextBoxB2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxB1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents DateTimeB As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents TextBoxM11 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBoxM10 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemRoom4 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents CheckBox5 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ControlContainerItem3 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemPanel3 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ControlContainerItem5 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem6 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ItemPanel4 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ComboBox1 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ComboBox6 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ComboBoxA1 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents SuperTabControlPanel5 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem5 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents TextBoxMB1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxMB4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ItemPanel12 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ComboBoxMB1 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents TextBoxMB5 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label23 As System.Windows.Forms.Label

End Class
