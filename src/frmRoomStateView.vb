' Part of a DotNetBar office form that shows room states. It declares the form's label, button and
' panel controls, a set of per-action permission flags, counters for each room state, and a few
' flags and server-time values. It also releases the designer component container when the form is
' disposed.
Imports System.Data.SqlClient
Imports System.Management
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports DevComponents
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports CrystalDecisions.CrystalReports.Engine
Imports HotelRoomT6.commfun
Imports CrystalDecisions.Shared
Imports TRoomView
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRoomStateView
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these label controls' events, and
    ''' Friend makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents UctLableA1 As HotelRoomT6.uctLable
    Friend WithEvents UctLableA7 As HotelRoomT6.uctLable
    Friend WithEvents UctLableA2 As HotelRoomT6.uctLable
    Friend WithEvents UctLableA4 As HotelRoomT6.uctLable
    Friend WithEvents UctLableA8 As HotelRoomT6.uctLable
    Friend WithEvents UctLableA3 As HotelRoomT6.uctLable
    Friend WithEvents UctLableA6 As HotelRoomT6.uctLable
    Friend WithEvents UctLableA5 As HotelRoomT6.uctLable
    Friend WithEvents LabelS4 As System.Windows.Forms.Label
    Friend WithEvents UctLableAB As HotelRoomT6.uctLable
    Friend WithEvents UctLableAA As HotelRoomT6.uctLable
    Friend WithEvents ButtonS1 As System.Windows.Forms.Button
    Friend WithEvents ButtonS2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PanelType As System.Windows.Forms.Panel
    Friend WithEvents UctLableD0 As HotelRoomT6.uctLable
    Friend WithEvents UctLableB0 As HotelRoomT6.uctLable
    Friend WithEvents UctLableB9 As HotelRoomT6.uctLable
    ''' <summary>
    ''' Unlike the other fields, this is a DotNetBar ButtonItem, a bar item rather than a Windows
    ''' Forms control.
    ''' </summary>
    Friend WithEvents ButtonT6 As DevComponents.DotNetBar.ButtonItem

#Region "模块级变量"
    '房单
    Private m_intFixRoomMaxCount As Integer   '维修房最多不能超过的间数

    '可用操作权限
    Private m_blnCanBookNewFlag As Boolean          '是否有预订登记的权限
    ''' <summary>
    ''' Like every Boolean field, each permission flag starts as False until it is assigned.
    ''' </summary>
    Private m_blnCanCheckInFlag As Boolean          '是否有入住登记的权限
    Private m_blnCanConsumeFlag As Boolean          '是否有房吧入账的权限
    Private m_blnCanModifySited As Boolean          '是否有在住修改宾客信息的权限
    Private m_blnCanWeiXiuFlag As Boolean           '是否有设置维修房的权限
    Private m_blnCanSetRoomOk As Boolean            '是否有设置房间清扫完成的权限
    Private m_blnCanSetRoomOkGroup As Boolean       '是否有批量设置房间清扫完成的权限
    Private m_blnCanMadeLockFlag As Boolean         '是否有制作宾客卡的权限
    Private m_blnCanAddRoomBarFlag As Boolean       '是否有添加房吧消费的权限
    Private m_blnCanUserRecordList As Boolean       '是否有宾客历史记录的权限
    Private m_blnCanSetLockRoom As Boolean          '是否有设置锁房的权限
    Private m_blnCanSetDirtyRoom As Boolean         '是否有设置为脏房的权限
    Private m_blnCanLendOutFlag As Boolean         '是否有物品出租的权限
    Private m_blnCanSetSitedDirty As Boolean        '是否有设置走客房为脏房的权限
    '各种房态的数量
    Private m_intRoomFreeCount As Integer
    Private m_intRoomBookCount As Integer
    Private m_intRoomSitedCount As Integer
    Private m_intRoomTimeCount As Integer
    Private m_intRoomDirtyCount As Integer
    Private m_intRoomWeiXiuCount As Integer
    Private m_intRoomSelfCount As Integer
    Private m_intRoomLockCount As Integer
    Private m_intRoomLongCount As Integer
    Private m_intRoomSitedDiry As Integer
    Private m_intRoomDirySum As Integer

    Private m_blnExitAppSystemFlag As Boolean   '退出系统的标志变量
    Private m_blnAutoScanFlag As Boolean        '是否每天自动夜审的标志变量
    '房态限制
    '服务器
    Private m_datServerTime As Date
    '客房类型房数

#End Region

    ''' <summary>
    ''' The attribute makes the debugger step over Dispose.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' The container is released only on explicit disposal, not during finalization. The
            ' Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
