' Declares the designer-managed half of a DotNetBar office-style form. The constructor builds the
' controls, and Dispose releases the component container before handing off to the base form. The
' fields hold the form's controls: buttons, a list view with column headers, a timer, a date
' input, two tab panels and a large set of RateItem controls. Four more private fields carry
' form-level state, each starting from a fixed value on every new instance.
Imports System.Data.OleDb
Imports DevComponents.DotNetBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRoomRateList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' InitializeComponent is the only constructor step. Field initializers, such as the DataSet
    ''' below, have already run by this point. The WithEvents fields stay Nothing until they are
    ''' assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' When this is reached from a finalizer, disposing is False and managed components are
            ' left alone. The components field can also be Nothing if no component was ever placed
            ' in it, which the IsNot check guards against.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents. Assigning a new control to one detaches any
    ''' Handles-clause handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents UcWaiterFor1 As HotelRoomT6.ucWaiterFor
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can update the controls
    ''' directly without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ListView1 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelDay As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelT1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PanelRate As System.Windows.Forms.Panel
    ''' <summary>
    ''' The RateItem suffix numbers follow neither declaration order nor one continuous range: they
    ''' run 1, 36 to 42, 29 to 35, 22 to 28, 15, 16, then 69 to 91. No position or count should be
    ''' inferred from a RateItem's name.
    ''' </summary>
    Friend WithEvents RateItem1 As HotelRoomT6.RateItem
    Friend WithEvents RateItem36 As HotelRoomT6.RateItem
    Friend WithEvents RateItem37 As HotelRoomT6.RateItem
    Friend WithEvents RateItem38 As HotelRoomT6.RateItem
    Friend WithEvents RateItem39 As HotelRoomT6.RateItem
    Friend WithEvents RateItem40 As HotelRoomT6.RateItem
    Friend WithEvents RateItem41 As HotelRoomT6.RateItem
    Friend WithEvents RateItem42 As HotelRoomT6.RateItem
    Friend WithEvents RateItem29 As HotelRoomT6.RateItem
    Friend WithEvents RateItem30 As HotelRoomT6.RateItem
    Friend WithEvents RateItem31 As HotelRoomT6.RateItem
    Friend WithEvents RateItem32 As HotelRoomT6.RateItem
    Friend WithEvents RateItem33 As HotelRoomT6.RateItem
    Friend WithEvents RateItem34 As HotelRoomT6.RateItem
    Friend WithEvents RateItem35 As HotelRoomT6.RateItem
    Friend WithEvents RateItem22 As HotelRoomT6.RateItem
    Friend WithEvents RateItem23 As HotelRoomT6.RateItem
    Friend WithEvents RateItem24 As HotelRoomT6.RateItem
    Friend WithEvents RateItem25 As HotelRoomT6.RateItem
    Friend WithEvents RateItem26 As HotelRoomT6.RateItem
    Friend WithEvents RateItem27 As HotelRoomT6.RateItem
    Friend WithEvents RateItem28 As HotelRoomT6.RateItem
    Friend WithEvents RateItem15 As HotelRoomT6.RateItem
    Friend WithEvents RateItem16 As HotelRoomT6.RateItem
    Friend WithEvents RateItem69 As HotelRoomT6.RateItem
    Friend WithEvents RateItem70 As HotelRoomT6.RateItem
    Friend WithEvents RateItem71 As HotelRoomT6.RateItem
    Friend WithEvents RateItem72 As HotelRoomT6.RateItem
    Friend WithEvents RateItem73 As HotelRoomT6.RateItem
    Friend WithEvents RateItem74 As HotelRoomT6.RateItem
    Friend WithEvents RateItem75 As HotelRoomT6.RateItem
    Friend WithEvents RateItem76 As HotelRoomT6.RateItem
    Friend WithEvents RateItem77 As HotelRoomT6.RateItem
    Friend WithEvents RateItem78 As HotelRoomT6.RateItem
    Friend WithEvents RateItem79 As HotelRoomT6.RateItem
    Friend WithEvents RateItem80 As HotelRoomT6.RateItem
    Friend WithEvents RateItem81 As HotelRoomT6.RateItem
    Friend WithEvents RateItem82 As HotelRoomT6.RateItem
    Friend WithEvents RateItem83 As HotelRoomT6.RateItem
    Friend WithEvents RateItem84 As HotelRoomT6.RateItem
    Friend WithEvents RateItem85 As HotelRoomT6.RateItem
    Friend WithEvents RateItem86 As HotelRoomT6.RateItem
    Friend WithEvents RateItem87 As HotelRoomT6.RateItem
    Friend WithEvents RateItem88 As HotelRoomT6.RateItem
    Friend WithEvents RateItem89 As HotelRoomT6.RateItem
    Friend WithEvents RateItem90 As HotelRoomT6.RateItem
    Friend WithEvents RateItem91 As HotelRoomT6.RateItem
    Friend WithEvents DateTime1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ButtonX6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SuperTab1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonX7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel3 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form. The DataSet is created with each
    ''' form instance before the constructor body runs, so it is never Nothing.
    ''' </summary>
    Dim ratres As New DataSet
    ''' <summary>
    ''' Starts True for every new instance of the form.
    ''' </summary>
    Dim m_blnIsFristRef As Boolean = True
    ''' <summary>
    ''' Holds Date.MinValue until some code assigns it, so comparisons made before that see the
    ''' earliest possible Date.
    ''' </summary>
    Dim m_datNowDate As Date
    ''' <summary>
    ''' Starts as the string "0" rather than Nothing, so string members can be called on it before
    ''' any other value is assigned.
    ''' </summary>
    Dim m_strRateListNo As String = "0"
End Class
