' Partial DotNetBar office form that holds a date-time input, two buttons, three panels, an order
' number, an update flag, a first-reference flag and a server time, and releases its component
' container when disposed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBookRoomEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DateTime1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel

    Public m_strBListNo As String   '主表订单号

    Public m_blnUpdateFlag As Boolean   '更新子表标记

    ''' <summary>
    ''' Starts as True when the form is built, before any code can clear it.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True '第一次被引用标记


    Private m_datServerTime As DateTime  '服务器当前时间

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are disposed only on an explicit Dispose call with a container
            ' present, not on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
