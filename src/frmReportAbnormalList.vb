' Shows abnormal-transaction report lists on six tabs of TabControl1, one ListViewDoubleBuffered
' list per configured view. On load it reads the server date, fills the date range, fills the
' first list and captions each tab with its threshold from main_ParamList. It then decides per
' list whether column headers can be clicked to sort. The resize handlers stretch the tab control
' and the first tab's group box and list to the window. Every handler ends in an On Error label,
' so a failure cannot escape to the caller.
Imports HotelRoomT6.mdlPublic
Imports DevComponents.DotNetBar
Imports HotelRoomT6.mdlIniFile
Imports HotelRoomT6.mdlOrderInform


Partial Public Class frmReportAbnormalList
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents GroupBoxC1 As GroupBox
    Friend WithEvents ColumnHeader18 As ColumnHeader
    Friend WithEvents ColumnHeader19 As ColumnHeader
    Friend WithEvents ColumnHeader20 As ColumnHeader
    Friend WithEvents ColumnHeader22 As ColumnHeader
    Friend WithEvents ColumnHeader23 As ColumnHeader
    Friend WithEvents ColumnHeader24 As ColumnHeader
    Friend WithEvents ColumnHeader25 As ColumnHeader
    Friend WithEvents ColumnHeader26 As ColumnHeader
    Friend WithEvents ColumnHeader27 As ColumnHeader
    Friend WithEvents ColumnHeader53 As ColumnHeader
    Friend WithEvents ColumnHeader54 As ColumnHeader
    Friend WithEvents ColumnHeader55 As ColumnHeader
    Friend WithEvents ColumnHeader56 As ColumnHeader
    Friend WithEvents ColumnHeader21 As ColumnHeader
    Friend WithEvents ColumnHeader57 As ColumnHeader
    Friend WithEvents ColumnHeader58 As ColumnHeader
    Friend WithEvents ColumnHeader59 As ColumnHeader
    Friend WithEvents ColumnHeader60 As ColumnHeader
    Friend WithEvents ColumnHeader29 As ColumnHeader
    Friend WithEvents ColumnHeader31 As ColumnHeader
    Friend WithEvents ColumnHeader61 As ColumnHeader
    Friend WithEvents ColumnHeader62 As ColumnHeader
    Friend WithEvents Button4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TabControlPanel6 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabItem6 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents GroupBoxF1 As GroupBox
    Friend WithEvents ColumnHeader43 As ColumnHeader
    Friend WithEvents ColumnHeader44 As ColumnHeader
    Friend WithEvents ColumnHeader45 As ColumnHeader
    Friend WithEvents ColumnHeader63 As ColumnHeader
    Friend WithEvents ColumnHeader64 As ColumnHeader
    Friend WithEvents ColumnHeader65 As ColumnHeader
    Friend WithEvents ColumnHeader66 As ColumnHeader
    Friend WithEvents ColumnHeader67 As ColumnHeader
    Friend WithEvents ColumnHeader68 As ColumnHeader
    Friend WithEvents ColumnHeader69 As ColumnHeader
    Friend WithEvents ColumnHeader70 As ColumnHeader
    Friend WithEvents ColumnHeader71 As ColumnHeader
    Friend WithEvents ColumnHeader72 As ColumnHeader
    ''' <summary>
    ''' These six lists are handled the same way by ReSetListViewOrder, and each has its own
    ''' ColumnClick handler below.
    ''' </summary>
    Friend WithEvents ListView1 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView2 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView5 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView4 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView3 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView6 As HotelRoomT6.ListViewDoubleBuffered

    ''' <summary>
    ''' Set once at load from GetServerDate, so the default date range follows the server clock
    ''' rather than this machine's clock.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmReportAbnormalList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any error during load is shown to the user and then cleared, and every step after the
        ' failing line is skipped, including clearing m_blnIsFristRefresh.
        On Error GoTo myerr
        Dim i As Integer

        m_datServerTime = GetServerDate()

        ' The range starts four days before the server date at midnight and ends late on the
        ' server date, so it covers five calendar days including today.
        DateTime1.Value = m_datServerTime.Date.AddDays(-4)
        ' 23.9999 hours is about 23:59:59.64, which puts nearly the whole last day inside the
        ' range without reaching the next midnight.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.9999)

        ' The text box is cleared before InitBasicItem and RefreshItemAList, so the first fill
        ' runs with it empty.
        TextBox1.Text = ""
        InitBasicItem()
        RefreshItemAList()

        ' Only the first tab's Tag is set to "1"; the other five Tags are reset to an empty
        ' string.
        TabControl1.Tabs(0).Tag = "1"
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        TabControl1.Tabs(3).Tag = ""
        TabControl1.Tabs(4).Tag = ""
        TabControl1.Tabs(5).Tag = ""

        ' Each caption embeds a minute threshold read from main_ParamList, so the tab text follows
        ' the current settings.
        TabControl1.Tabs(0).Text = "超过" & Trim(main_ParamList.m_intYCTJTimeReckonNoScore.ToString) & "分钟结账无费用"
        TabControl1.Tabs(1).Text = "结账" & Trim(main_ParamList.m_intYCTJTimeReckonModify.ToString) & "分钟后修改账单"
        TabControl1.Tabs(2).Text = "入住" & Trim(main_ParamList.m_intYCTJTimeCheckInSetPrice.ToString) & "分钟后更改房价"
        TabControl1.Tabs(3).Text = "入住" & Trim(main_ParamList.m_intYCTJTimeCheckInNewRoom.ToString) & "分钟后宾客换房"
        ' Values above 99 minutes are shown in whole hours, truncated by Int: 150 gives 2.5, shown
        ' as 2 hours, and 100 is shown as 1 hour. Values of 99 or less are shown in minutes, for
        ' example 90 minutes.
        If main_ParamList.m_intYCTJTimeCancelDelay > 99 Then
            i = CInt(Int(main_ParamList.m_intYCTJTimeCancelDelay / 60))
            TabControl1.Tabs(5).Text = "超时" & Trim(i.ToString) & "小时后延时退房"
        Else
            i = main_ParamList.m_intYCTJTimeCancelDelay
            TabControl1.Tabs(5).Text = "超时" & Trim(i.ToString) & "分钟后延时退房"
        End If

        ' Runs after the lists are filled and captioned, so the header style is decided last.
        ReSetListViewOrder()

        m_blnIsFristRefresh = False

        Exit Sub
myerr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
    ''' <summary>
    ''' For each list, clicking headers to sort is allowed only when ReadReportConfigSub returns
    ''' True for it; otherwise the header is set Nonclickable.
    ''' </summary>
    Private Sub ReSetListViewOrder()

        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView2) Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView3) Then
            ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView4) Then
            ListView4.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView4.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView5) Then
            ListView5.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView5.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView6) Then
            ListView6.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView6.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

    End Sub
    '排序
    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick

        On Error GoTo myerr
        ListViewSetOrder(ListView1, e.Column)

        Exit Sub
myerr:
        Err.Clear()
    End Sub
    Private Sub ListView2_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView2.ColumnClick

        On Error GoTo myerr
        ListViewSetOrder(ListView2, e.Column)

        Exit Sub
myerr:
        Err.Clear()
    End Sub
    Private Sub ListView3_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView3.ColumnClick

        On Error GoTo myerr
        ListViewSetOrder(ListView3, e.Column)

        Exit Sub
myerr:
        Err.Clear()
    End Sub
    Private Sub ListView4_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView4.ColumnClick

        On Error GoTo myerr
        ListViewSetOrder(ListView4, e.Column)

        Exit Sub
myerr:
        Err.Clear()
    End Sub
    Private Sub ListView5_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView5.ColumnClick

        On Error GoTo myerr
        ListViewSetOrder(ListView5, e.Column)

        Exit Sub
myerr:
        Err.Clear()
    End Sub
    Private Sub ListView6_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView6.ColumnClick

        On Error GoTo myerr
        ListViewSetOrder(ListView6, e.Column)

        Exit Sub
myerr:
        Err.Clear()
    End Sub
    Private Sub frmReportAbnormalList_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        On Error GoTo myerr

        ' Stretches the tab control from its current left and top to the client edges, so the tab
        ' control's own position stays fixed.
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top

        ' GroupBox1 only takes the tab control's width; its height is not changed here.
        GroupBox1.Width = TabControl1.Width

        Exit Sub
myerr:
        Err.Clear()
    End Sub
    Private Sub TabControlPanel1_Resize(sender As Object, e As EventArgs) Handles TabControlPanel1.Resize

        On Error GoTo myerr

        ' The group box fills the panel from its own offset and leaves a 2-pixel margin at the
        ' bottom.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2

        ' For example, a 800x600 panel with GroupBoxA1 at (0,20) gives a box of 800x578 and a list
        ' of 796x568. Only ListView1 is resized by this handler.
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10

        Exit Sub
myerr:
        Err.Clear()
    End Sub

End Class
