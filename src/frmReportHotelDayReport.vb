' Declares the controls and per-instance state of a DotNetBar OfficeForm, and handles its
' construction and disposal. The controls are a list view, two date inputs, a group of checkboxes,
' several buttons, an image list and a timer. The constructor runs InitializeComponent first.
' Dispose releases the components container before handing off to the base form. Three private
' fields hold a server time, a DataSet and a Boolean flag for the form's other code to share.
Imports System.IO.MemoryStream
Imports System.Convert
Imports System.Data.SqlClient
Imports System.Threading
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportHotelDayReport
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a control to one attaches any Handles-clause
    ''' handlers in this class, and replacing it moves them to the new control. Being Friend, other
    ''' code in the same assembly can reach them directly.
    ''' </summary>
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents UcWaiterFor1 As ucWaiterFor
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTime1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents DateTime2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBoxX5 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX4 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX9 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX8 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX7 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX6 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxX11 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX10 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX12 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX13 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents CheckBoxX14 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX15 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBoxX17 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX16 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX18 As DevComponents.DotNetBar.Controls.CheckBoxX
    ''' <summary>
    ''' This is a Windows Forms Timer, so its Tick event is raised on the UI thread and handlers may
    ''' touch these controls without marshalling.
    ''' </summary>
    Friend WithEvents TimerRF As System.Windows.Forms.Timer
    Friend WithEvents ListView1 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents CheckBoxX20 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX19 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBoxX21 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBoxX22 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX23 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX24 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxX25 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Holds DateTime's default value until some code assigns it, so a read before that yields the
    ''' minimum date, not a real server time.
    ''' </summary>
    Private m_datServerTime As DateTime
    ''' <summary>
    ''' The field initializer runs before the constructor body, so this DataSet exists before
    ''' InitializeComponent and is never Nothing unless code reassigns it.
    ''' </summary>
    Private m_mds As DataSet = New DataSet
    ''' <summary>
    ''' Starts False for each new form instance; nothing shown here sets it.
    ''' </summary>
    Private m_blnHadRefColumnsFlag As Boolean = False

    ''' <summary>
    ''' The control fields stay Nothing until they are assigned, so any code added to this
    ''' constructor that touches them must come after the InitializeComponent call.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is True only on an explicit Dispose call, so managed components are
            ' released only then. The Nothing check covers a form whose container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally means the base form is still disposed even if
            ' components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
