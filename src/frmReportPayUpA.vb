' Partial declaration of a DotNetBar Office-style report form that holds two double-buffered list
' views, a check box, public option fields, a DataSet and one Double total per payment method, and
' releases its component container before disposing the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportPayUpA
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ListView2 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListViewP As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents CheckBox6 As DevComponents.DotNetBar.Controls.CheckBoxX

    Public m_blnIsNewFlag As Boolean
    Public m_strDefListNo As String

    Public m_blnUpdateFlag As Boolean
    Public m_datDefStartTime As Date
    Public m_datDefEndTime As Date
    Public m_strDefUserName As String

    Public m_strRunsName As String = ""

    Private m_blnIsFristRefresh As Boolean = True
    Private m_datServerTime As Date

    Private m_fltCashVal As Double '现金方式收取的金额总计
    Private m_fltCreditVal As Double '信用卡总计

    Private m_fltVIPVal As Double
    Private m_fltHangVal As Double
    Private m_fltTicketVal As Double


    Private m_fltWXVal As Double '微信
    Private m_fltALIVal As Double '支付宝
    Private m_fltSMVal As Double '商米收银

    Private m_fltOtherVal As Double

    ''' <summary>
    ''' Created with each form instance, so every form gets its own DataSet.
    ''' </summary>
    Private m_sds As New DataSet

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs if disposing the components throws.
        Try
            ' Components are released only on an explicit dispose and only when the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
