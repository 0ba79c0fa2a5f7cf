' Declares part of a DotNetBar OfficeForm: disposal of its designer components, public fields a
' caller can set, private Double amounts for nine categories plus a sum, a matching "Last" set,
' and a first-refresh flag. Fields without initializers start at their Visual Basic defaults.
Imports System.Runtime.InteropServices
Imports DevComponents.DotNetBar


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportPayUpB
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the call comes from finalization, so the managed container
            ' is not touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally ensures the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Public m_blnIsNewFlag As Boolean
    Public m_strDefListNo As String
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Unset DateTime fields hold DateTime.MinValue.
    ''' </summary>
    Public m_datDefStartTime As DateTime
    Public m_datDefEndTime As DateTime
    Public m_strDefUserName As String

    Public m_strRunsName As String = ""


    '----记录是否是第一次刷新数据---
    Private m_blnIsFristRefresh As Boolean = True
    Private m_datServerTime As DateTime

    Private m_fltCashVal As Double
    Private m_fltCreditVal As Double
    Private m_fltVIPVal As Double
    Private m_fltHangVal As Double
    Private m_fltTicketVal As Double
    Private m_fltWXVal As Double
    Private m_fltALIVal As Double
    Private m_fltSMVal As Double
    Private m_fltOtherVal As Double

    Private m_fltSumVal As Double


    ''' <summary>
    ''' Each field here pairs one-for-one with a category above, under the same name plus "Last".
    ''' </summary>
    Private m_fltCashValLast As Double
    Private m_fltCreditValLast As Double
    Private m_fltVIPValLast As Double
    Private m_fltHangValLast As Double
    Private m_fltTicketValLast As Double
    Private m_fltWXValLast As Double
    Private m_fltALIValLast As Double
    Private m_fltSMValLast As Double
    Private m_fltOtherValLast As Double

    Private m_fltSumValLast As Double

    '预存款
    Private m_fltHotelSum As Double

    ''' <summary>
    ''' InitializeComponent must run first, because it creates the form's controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
