' Form class for meeting billing that holds eight MeetItem controls, seven labels, a
' double-buffered list view with an image list, and a panel, all wired with WithEvents so handlers
' can bind through Handles clauses. Its fields track the first data refresh, which data sets have
' reloaded, and whether sizes were computed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMeetintBill
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False (the finalizer path), managed components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MeetItem28 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem29 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem30 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem31 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem32 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem33 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem34 As HotelRoomT6.MeetItem
    Friend WithEvents MeetItem35 As HotelRoomT6.MeetItem
    Friend WithEvents LabelT7 As System.Windows.Forms.Label
    Friend WithEvents LabelT6 As System.Windows.Forms.Label
    Friend WithEvents LabelT5 As System.Windows.Forms.Label
    Friend WithEvents LabelT4 As System.Windows.Forms.Label
    Friend WithEvents LabelT3 As System.Windows.Forms.Label
    Friend WithEvents LabelT2 As System.Windows.Forms.Label
    Friend WithEvents LabelT1 As System.Windows.Forms.Label
    Friend WithEvents ListView0 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents PanelM1 As System.Windows.Forms.Panel

    '第一次加載的時候，會請求數據進行刷新，刷新結束的狀態放在這裡
    Dim m_blnIsFristRef As Boolean = True
    ''' <summary>
    ''' The bound 2 is the upper index, so this holds three flags (0 to 2), all starting False.
    ''' </summary>
    Dim m_blnHaveRef(2) As Boolean      '是否已經重新加載過數據
    Dim m_blnHaveSizeFlag As Boolean = False '是否已經計算過大小

    ''' <summary>
    ''' InitializeComponent must run before any control is used, since it creates every control
    ''' declared above.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
