' Declares part of a configuration form built on the DevComponents DotNetBar OfficeForm: the
' fields for the form's controls, plus three fields that hold state. Every control field is Friend
' WithEvents, so Handles clauses in the same class can bind to its events, and any code in the
' assembly can reach it. Assigning a new object to one of these fields moves its Handles-bound
' event handlers from the old object to the new one. The DesignerGenerated attribute marks this
' part of the class as maintained by the Windows Forms designer.
Imports DevComponents.Editors
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfig
    Inherits DevComponents.DotNetBar.OfficeForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CheckBoxS4 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents DateTime14 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxS5 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxS6 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBoxB40 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxS7 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxS8 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TextBoxB16 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents ButtonX9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBoxB41 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TextBoxD1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' LabelItem1 is a DotNetBar item rather than a Windows Forms control, so it must sit inside a
    ''' DotNetBar container such as a bar or item panel, not directly in the form's Controls
    ''' collection.
    ''' </summary>
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents CheckRD4 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxS9 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxS10 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TextBoxB17 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents CheckRD5 As DevComponents.DotNetBar.Controls.CheckBoxX
    ''' <summary>
    ''' An ItemPanel lays out DotNetBar items, such as LabelItem and ComboBoxItem, rather than
    ''' ordinary controls.
    ''' </summary>
    Friend WithEvents ItemPanelT As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ColorPickerDropDown2 As DevComponents.DotNetBar.ColorPickerDropDown
    ''' <summary>
    ''' These are DataGridViewTextBoxColumn objects, so each one appears only after it is added to a
    ''' grid's Columns collection.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckBoxS11 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxS12 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX10 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX11 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBoxS13 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxS14 As DevComponents.DotNetBar.Controls.CheckBoxX
    ''' <summary>
    ''' ComboBoxLock1 is a ComboBoxItem, a DotNetBar item hosted by an item container, unlike the
    ''' CheckBoxX and TextBoxX fields, which are standalone controls.
    ''' </summary>
    Friend WithEvents ComboBoxLock1 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckHR3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckHR2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckHR1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TextBoxH1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxS15 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxC3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxC2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxC1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxC4 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxC5 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxB42 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxC6 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxC7 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxC8 As DevComponents.DotNetBar.Controls.CheckBoxX

    ''' <summary>
    ''' This field is Public, so other forms and classes can read or set it. The two fields below
    ''' are declared with Dim at class level and are therefore Private. It starts as False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Holds 0 until assigned. Because it is a class-level field, its value persists between event
    ''' handler calls for the lifetime of each form instance.
    ''' </summary>
    Dim m_intSelRowIndex As Integer
    ''' <summary>
    ''' Starts as False. Like the field above, it is kept separately for each instance of the form.
    ''' </summary>
    Dim m_blnIsAutoRefresh As Boolean

End Class
