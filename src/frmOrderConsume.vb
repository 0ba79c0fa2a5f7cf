' Declares part of a DotNetBar Office-styled window: event-enabled control fields (list views,
' buttons, column headers, item panels, a timer, a check box and an expandable panel) and one
' click handler that closes the window. Because the fields are Friend WithEvents, any method in
' the partial class can attach to them with a Handles clause, and other code in the same assembly
' can reach the controls directly. Closing the window is the only behavior here; nothing in this
' part reads or writes the controls.
Imports DevComponents.DotNetBar
Imports DevComponents
Imports System.Drawing.Imaging
Partial Public Class frmOrderConsume
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' When a new control instance is assigned to a WithEvents field, its Handles-clause handlers
    ''' move to the new instance, so replacing a control at run time keeps its event wiring. Setting
    ''' the field to Nothing detaches those handlers.
    ''' </summary>
    Friend WithEvents ColumnHeader39 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader40 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonSub4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonSub5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemPanel6 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader56 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader57 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader58 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonB10 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonItemZZ As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelA7 As System.Windows.Forms.Label
    Friend WithEvents ButtonR5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonF1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonF2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonB0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonR6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonF3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemPaneTX As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelTX As System.Windows.Forms.Panel
    Friend WithEvents LabelTX As System.Windows.Forms.Label
    Friend WithEvents ButtonTX As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ControlContainerItem7 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ButtonF4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ButtonF5 As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Each of these fields is typed as ListViewDoubleBuffered, so any control assigned to one must
    ''' be that type or derive from it.
    ''' </summary>
    Friend WithEvents ListView1 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListViewT1 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListViewT0 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListViewT3 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListViewT2 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListViewT4 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListViewT5 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonItemP As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonV1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ListViewD As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ColumnHeader59 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader60 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader61 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBoxD As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ToolDay As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Close first raises FormClosing and FormClosed, and a FormClosing handler can cancel the
    ''' close. If the form was opened with ShowDialog, Close hides it rather than disposing it, and
    ''' the dialog result becomes Cancel unless another result was already set.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
