' Designer half of the form class: the constructor builds the controls, and the Dispose override
' releases the component container before the base form. Its fields are the toolbar, tab, list and
' date-input controls, plus private DateTime and Boolean fields kept as form state.
Imports System.Data.SqlClient
Imports HotelRoomT6.CModulePublic
Imports System.Math
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNightCheck
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' InitializeComponent must run first so that every WithEvents control field is created and
    ''' wired before the form is shown or its handlers fire.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when disposing the component container throws,
        ' so the base form's handle is still released.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True) and only
            ' when it was created; the finalizer path passes False and leaves managed components
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses, and reassigning a
    ''' field rebinds them to the new instance.
    ''' </summary>
    Friend WithEvents ComboBox1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ButtonB4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TabControlPanel6 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents GroupBoxF2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabItem6 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBoxF1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents DateTimeF2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ButtonF1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonF2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents DateTimeF1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ButtonF3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ListView1 As ListViewDoubleBuffered
    Friend WithEvents ListView4 As ListViewDoubleBuffered
    Friend WithEvents ListView5 As ListViewDoubleBuffered
    Friend WithEvents ListView6 As ListViewDoubleBuffered
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Until assigned, the DateTime fields hold DateTime.MinValue and the Boolean flags hold False,
    ''' so code reading them must not mistake these defaults for loaded values.
    ''' </summary>
    Private m_datHotelDate As DateTime
    Private m_datNightTime As DateTime
    Private m_datSettleTime As DateTime
    Private m_datNightTimeB As DateTime
    Private m_datSettleTimeB As DateTime
    Private m_datServerTime As DateTime
    Private m_blnHaveNightCheck As Boolean
    Private m_blnHaveMorningCheck As Boolean
End Class
