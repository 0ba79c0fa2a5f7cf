' Declares the controls and per-instance state of a DotNetBar office form for editing a check-in
' record. The Public fields can be set by other code before the form is used. The private fields
' hold room prices, VIP settings and earlier values inside the form. Nothing here assigns any
' field, so each starts at its type's default: False, Nothing, zero or the minimum Date.
Imports DevComponents.DotNetBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Both lists use the ListViewDoubleBuffered type instead of the stock ListView, and WithEvents
    ''' lets handlers attach to them through Handles clauses.
    ''' </summary>
    Friend WithEvents ListView1 As ListViewDoubleBuffered
    Friend WithEvents ListView2 As ListViewDoubleBuffered
    Friend WithEvents CheckBox8 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ComboBox8 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ButtonS1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemPanel7 As DevComponents.DotNetBar.ItemPanel
    ''' <summary>
    ''' CheckBox3 and CheckBox4 are DotNetBar CheckBoxItem items, not controls, unlike CheckBox8 and
    ''' CheckBox9, which are CheckBoxX controls.
    ''' </summary>
    Friend WithEvents CheckBox3 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBox4 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemPanel10 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxP1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ComboBoxP1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents ControlContainerItem8 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMB7 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelA1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents LabelRoomA1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelRoomA2 As System.Windows.Forms.Label
    Friend WithEvents ButtonR4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBox9 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonF3 As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Despite its name, ToolStripMenuItem3 is a ToolStripSeparator, so it draws a divider and is
    ''' not a clickable entry.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 读身份证ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 读身份证同住1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 读身份证同住2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX

#Region "定义变量"

    ''是否是新发生一个新消费
    Public m_blnNewFlag As Boolean

    ''' <summary>
    ''' Public fields are reachable from outside the class, while the class-level Dim fields further
    ''' down are Private.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    Public m_strRoomNo As String

    Public m_strOrderNo As String

    ''账单列表单号
    Public m_strBListNo As String

    Public m_strDefCustomName As String
    Public m_blnIsVIPCheckIn As Boolean

    Public m_blnReadOnlyFlag As Boolean

    ''' <summary>
    ''' Until assigned, both Date fields hold the minimum Date value rather than any real time.
    ''' </summary>
    Dim m_datServerTime As Date


    Dim m_datDefOneDayTime As Date

    ''保存主账单开关
    Dim m_blnSaveMainBill As Boolean

    ''' <summary>
    ''' Every price is a Double, so it is a binary floating-point value rather than a Decimal.
    ''' </summary>
    Dim m_fltRoomPrice As Double    ''房间的账面价格
    Dim m_fltRoomPriceT As Double   '' 淘宝价格 2012.08.07
    Dim m_fltRoomPriceS As Double   '' 拼最优价格 2012.08.07
    Dim m_fltRoomPriceM As Double   '' 美团价格 2012.08.07

    Dim m_fltRoomService As Double  ''房间的服务费

    Dim m_strRoomType As String

    Dim m_intRoomBedCount As Integer    ''单人房为1,双人房或大床房为0

    Dim m_datOrderMadeTime As Date ''订单创建的时间:如果用订单生成的入住信息，则等于订单创建日期，否则等于入住时间


    Dim m_strOldName As String

    Dim m_blnIsTimeFlag As Boolean

    Dim m_strOldCustomType As String

    ''编辑保存时是否刷新房态

    ''编辑保存时是否刷新账单

    Dim m_fltVipPrice As Double     ''vip 会员消费价格
    Dim m_fltVipPriceT As Double    ''vip淘宝消费价格

    ''' <summary>
    ''' Both delays are Integer counts; their comments give minutes, even though the names end in
    ''' Hour.
    ''' </summary>
    Dim m_intVipDelayHourRZ As Integer         ''vip 延迟时间，入住时延时多少分钟
    Dim m_intVipDelayHourZD As Integer         ''vip 延迟时间，钟点房时延时多少分钟

    Dim m_fltOldRoomPrice As Double  ''原房间的账面价格
    Dim m_blnOldTimeFlag As Boolean    ''原计时房
    Dim m_blnOldFreeFlag As Boolean   ''原免费房

    Dim m_fltRoomLowPrice As Double     ''房间的最低价格
    Dim m_fltRoomRatePrice1 As Double     ''RateCode 的价格
    Dim m_fltRoomRatePrice2 As Double     ''RateCode 的价格


    Dim m_fltOldFocusPrice As Double    ''原价格

    ''现居期间使用钟点房最多的时间

    Dim m_strOldTextTX As String
    ''' <summary>
    ''' Like the other String fields, these start as Nothing, not as an empty string.
    ''' </summary>
    Dim m_strOldTextMS As String

#End Region

End Class
