' Designer-generated part of a DotNetBar office form that declares five RoomSuit controls, a check
' box, a combo box and two labels, plus the fields that hold the form's room-selection state:
' public flags and strings and private counters for room totals, tile width and height, and
' selected rooms.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSelRoomView
    Inherits DevComponents.DotNetBar.OfficeForm

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' These are declared WithEvents, so Handles clauses can attach methods to their events.
    ''' </summary>
    Friend WithEvents RoomSuit196 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit197 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit198 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit199 As HotelRoomT6.RoomSuit
    Friend WithEvents RoomSuit200 As HotelRoomT6.RoomSuit
    Friend WithEvents CheckBox1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ComboBox2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelT1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Until assigned, these fields keep the .NET defaults of False, Nothing and zero.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean  '指示是否修改标志，为真时为修改，为false时为新增
    Public m_strDefRoomType As String '函数外赋初值   在主程序里赋值
    Public m_strSelectRoomNos As String
    Public m_blnOnlyOneRoom As Boolean  'true 限制只能选一间.
    '******************私有变量****************************
    '标记房间总数量
    Private m_intSumRoomCount As Integer    '房内总数量
    Private m_intFixRoomCount As Integer    '是房的定位变量　总是小于总房间数
    Private m_intNowRoomCount As Integer    '当前房数量　总是小于总房间数
    Private m_intSuitWidth As Integer       '房间宽度
    Private m_intSuitHeight As Integer      '房间高度
    Private m_intSelectedRoomCount As Integer   '被选中的房间数量
    Private m_blnIsFristRefresh As Boolean

End Class
