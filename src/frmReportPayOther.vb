' A partial WinForms dialog built on the DotNetBar OfficeForm that declares its designer controls:
' a list view with column headers, an image list, a text box and check boxes. It also holds public
' default settings (a list number, a start and end time, a user name and flags), a private
' server-time field and private per-payment-type Double totals, and it disposes its component
' container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportPayOther
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls.
    ''' </summary>
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents TextX1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents CheckBox2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ListViewP As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBox4 As DevComponents.DotNetBar.Controls.CheckBoxX

    ''' <summary>
    ''' These fields are Public, so code outside the form can read or set them directly.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean
    Public m_strDefListNo As String '默认选中交班单号 
    Public m_blnUpdateFlag As Boolean

    Public m_datDefStartTime As Date
    Public m_datDefEndTime As Date

    Public m_strDefUserName As String '默认交班员工

    Private m_blnIsFristRefresh As Boolean = True
    Private m_datServerTime As Date '服务器最后相应时间

    ''' <summary>
    ''' These are Doubles despite the flt prefix; each starts at 0 by .NET default.
    ''' </summary>
    Private m_fltCashVal As Double
    Private m_fltCreditVal As Double
    Private m_fltVIPVal As Double
    Private m_fltHangVal As Double
    Private m_fltTicketVal As Double
    Private m_fltWXVal As Double
    Private m_fltALIVal As Double
    Private m_fltSMVal As Double
    Private m_fltOtherVal As Double

    Private m_blnChangeLtVal As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing check skips the container on the finalizer path, and the Nothing check
            ' covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
