' Declares the designer-managed part of a DotNetBar OfficeForm: its component container, its
' disposal, its controls and a set of fields shared across the class. The fields have no
' initializers, so each starts at its type's default until other code assigns it. The control
' fields are declared here, but their creation and layout are not set up in this part.
Imports System.Data.OleDb
Imports System.Threading
Imports System.Drawing.Printing
Imports HotelRoomT6.CommS

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is still disposed even if disposing the
        ' component container throws.
        Try
            ' Owned components are released only on an explicit dispose (disposing is True) and
            ' only if the container was ever created.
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
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and Friend
    ''' opens them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents ButtonR0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemPanel6 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBox1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonSMS1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonSMS2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ComboBoxMB3 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ControlContainerItem7 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ListView1 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListViewA2 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListViewA1 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListViewA3 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonT2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxP1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelF1 As System.Windows.Forms.Label
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMB7 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' These fields are Public, so code outside the form can set or read them directly.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    Public m_blnUpdateFlag As Boolean
    Public m_strOrderNo As String
    Public m_strDefRoomNo As String
    Public m_blnReadOnlyFlag As Boolean
    Private m_strDefCustomName As String
    Private m_strDefCompany As String
    Private m_strDefTelNo As String
    Private m_strDefCustomNo As String
    Private m_strDefVIPSubNo As String

    Private m_datServerTime As Date

    Private m_strOldName As String
    Private m_datOrderMadeTime As Date

    ''' <summary>
    ''' At class level, Dim declares a Private field, the same as the members around it.
    ''' </summary>
    Dim m_strOldTelNo As String
    Dim m_strOldLinkMan As String

    ''' <summary>
    ''' Date fields left unassigned hold Date.MinValue, so comparisons before assignment see that
    ''' value.
    ''' </summary>
    Private m_datOldStartTime As Date
    Private m_datOldEndTime As Date

    Private m_strDefRoomType As String
    ''' <summary>
    ''' An unassigned Double is 0, and an unassigned Integer field such as m_intSMSSendState is also
    ''' 0.
    ''' </summary>
    Private m_fltDefRoomPrice As Double

    Private m_intSMSSendState As Integer

End Class
