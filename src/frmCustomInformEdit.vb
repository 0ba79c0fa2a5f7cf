' Designer half of an editing form built on the DevComponents OfficeForm. It declares the form's
' controls as WithEvents fields, so handler methods can bind to them with Handles clauses, and it
' holds the form's editing state: public new, update and read-only flags plus a list number
' string. Private fields keep the custom number and name shown before an update, a first-refresh
' marker and a server time value. The constructor builds the controls, and Dispose releases the
' component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCustomInformEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields stay Nothing until InitializeComponent creates and places the controls, so no
    ''' code may touch them before the constructor finishes.
    ''' </summary>
    Friend WithEvents ComboBoxB1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents TextBoxC3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxC2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents DateTime3 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents DateTime2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents DateTime1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents DateTime4 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ItemPanel4 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ControlContainerItem4 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ItemPanel5 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ControlContainerItem5 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents ItemPanel6 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ControlContainerItem6 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelT4 As System.Windows.Forms.Label
    Friend WithEvents LabelT5 As System.Windows.Forms.Label
    Friend WithEvents LabelT2 As System.Windows.Forms.Label
    Friend WithEvents LabelT1 As System.Windows.Forms.Label
    Friend WithEvents LabelT3 As System.Windows.Forms.Label
    Friend WithEvents Button5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonA1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonT2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxP1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As ListViewDoubleBuffered
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    ''' <summary>
    ''' These are Public so other code can set the form's mode directly, and they keep their
    ''' defaults until assigned: False for the Booleans and Nothing for the string.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean
    Public m_blnUpdateFlag As Boolean
    Public m_strBListNo As String
    ''' <summary>
    ''' The explicit False matches the Boolean default, so the form is editable unless told
    ''' otherwise.
    ''' </summary>
    Public m_blnReadOnly As Boolean = False
    Private m_strOldCustomNo As String            '更新前界面上的印提番号
    Private m_strOldCustomName As String               '更新前界面上的印提名前

    ''' <summary>
    ''' It starts True, so code can tell the first refresh apart from later ones.
    ''' </summary>
    Private m_blnFristRefresh As Boolean = True
    ''' <summary>
    ''' It holds the Date default until something assigns it.
    ''' </summary>
    Private m_datServerTime As Date

    ''' <summary>
    ''' The constructor does nothing but call InitializeComponent, so setup that needs the controls
    ''' must run after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Dispose still runs if disposing the container
        ' throws.
        Try
            ' When disposing is False, which is the finalizer path, managed components are left
            ' alone, and a container that was never assigned is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same flag is passed on, so the base form releases its own resources in the same
            ' mode.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
