' Declares the flags and clsBillMan instance shared by the check-in edit form's methods, builds
' the form's controls in the constructor and releases its component container on disposal.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports HotelCommon.Util
Imports System.Math
Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "フィールド"

    'Required by the Windows Form Designer

    Public m_blnIsBookModifySited As Boolean = False

    Dim m_blnHaveLinkServer As Boolean = False          '语法服务器是否链接成功
    Dim m_blnIsFristRef As Boolean = True
    Dim m_blnIsRefreshRoomList As Boolean = False
    Dim m_blnIsRefreshConsume As Boolean = False                    '是否刷新消费分账
    Dim m_blnRoomPriceModify As Boolean = False                        '客房单价是否修改   
    '注册时用到的Object
    Private m_objMan As clsBillMan = New clsBillMan()

    ''' <summary>
    ''' Starting from an empty string rather than Nothing lets string operations on the remarks run
    ''' before anything is assigned.
    ''' </summary>
    Private m_strHisRemarks As String = ""

    Dim m_blnCanInputPrice As Boolean = False      '部屋料金を修正できるかどうか
    Dim m_blnCanBreakFastFlag As Boolean = False      'Bfを変更できるかどうか
    Dim m_blnCanCarParkingFlag As Boolean = False     '駐車場代金を修正できるかどうか
    Dim m_intRoomTimeHaveMore As Integer = 0          '顾客实际已住天数
    Dim m_intIsMainRoom As Integer = 0          '是否是主房
    Dim m_blnIsVipIntegToRoomFlag As Boolean = False  '是否兑换房费
    Dim m_blnCanModifyRemarks As Boolean = True       '是否可以直接修改注意事项
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base OfficeForm disposal run even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on explicit disposal, and the Nothing check
            ' covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
