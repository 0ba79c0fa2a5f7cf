' Holds the state of a DotNetBar office form: public fields a caller can set before showing it
' (flags, a default list number, a default query start and end time, a user name), private totals
' for each payment type, and a first-load flag. The constructor builds the controls, and Dispose
' releases the component container before the base form.
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportPayUpC
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Public m_blnIsNewFlag As Boolean
    Public m_strDefListNo As String
    Public m_blnUpdateFlag As Boolean
    Public m_datDefStartTime As Date   '---定义默认的起始、截至查询时间---
    Public m_datDefEndTime As Date
    Public m_strDefUserName As String
    Public m_strRunsName As String = "" '---记录排挡员名，2007-12-14

    ''' <summary>
    ''' Starts as True so the first report load can be told apart from later refreshes.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True   '----记录是否第一次加载报表----
    Private m_datServerTime As Date '----记录从服务器获取的时间

    '---当前类属性，记录主单情况---
    Private m_fltCashVal As Double  '---记录现金合计
    Private m_fltCreditVal As Double  '---记录信用卡合计
    Private m_fltVIPVal As Double   '---记录会员消费合计
    Private m_fltHangVal As Double  '---记录挂账消费
    Private m_fltTicketVal As Double    '---记录免票消费
    Private m_fltWXVal As Double
    Private m_fltALIVal As Double
    Private m_fltSMVal As Double
    Private m_fltOtherVal As Double
    Private m_fltSumVal As Double

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
