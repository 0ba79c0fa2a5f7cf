Imports DevComponents.DotNetBar
Partial Class frmGPSnReport
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader

    Friend WithEvents SuperTabControlPanel9 As DevComponents.DotNetBar.SuperTabControlPanel

    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox

    Friend WithEvents ColumnHeader60 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader61 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader62 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader75 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader63 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader64 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader73 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader74 As System.Windows.Forms.ColumnHeader

    Friend WithEvents SuperTabItem9 As DevComponents.DotNetBar.SuperTabItem

    Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader

    Friend WithEvents SuperTabItem6 As DevComponents.DotNetBar.SuperTabItem

    Friend WithEvents SuperTabControlPanel6 As DevComponents.DotNetBar.SuperTabControlPanel

    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox

    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader

    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox

    Friend WithEvents ColumnHeader50 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader

    Friend WithEvents SuperTabItem7 As DevComponents.DotNetBar.SuperTabItem

    Friend WithEvents SuperTabControlPanel7 As DevComponents.DotNetBar.SuperTabControlPanel

    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox

    Friend WithEvents SuperTabControlPanel8 As DevComponents.DotNetBar.SuperTabControlPanel

    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox

    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader71 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader72 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader56 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader57 As System.Windows.Forms.ColumnHeader

    Friend WithEvents ColumnHeader58 As System.Windows.Forms.ColumnHeader

    Friend WithEvents SuperTabItem8 As DevComponents.DotNetBar.SuperTabItem

    Friend WithEvents SuperTabItem3 As DevComponents.DotNetBar.SuperTabItem

    Friend WithEvents SuperTabControlPanel3 As DevComponents.DotNetBar.SuperTabControlPanel

    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader

    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem

    Friend WithEvents UcWaiterFor1 As ucWaiterFor

    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader

    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem

    Friend WithEvents SuperTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
End Class
