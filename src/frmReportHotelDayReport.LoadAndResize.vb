' Sets up and lays out a hotel day report form. On load it takes the date range from the hotel
' system date and the night-check time and restores the saved column settings. It then starts a
' timer whose first tick turns itself off and refreshes the report once. Closing saves the
' settings and releases the dataset, and resizing stretches the group boxes and the list to the
' client area.
Partial Public Class frmReportHotelDayReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Settings are saved before the dataset is cleared and disposed, and the field is then set to
    ''' Nothing.
    ''' </summary>
    Private Sub frmReportHotelDayReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveReportConfig()
        If m_mds IsNot Nothing Then
            m_mds.Clear()
            m_mds.Dispose()
        End If
        m_mds = Nothing
    End Sub

    Private Sub frmReportHotelDayReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_Renamed
        m_datServerTime = GetHotelSystemDate()
        ' For example, a system date of 10 March gives a start date of 9 March at midnight.
        DateTime1.Value = m_datServerTime.Date.AddDays(-1)
        DateTime2.Value = main_ParamList.m_datNightCheckTime

        ' Headers are clickable for sorting only when saved column settings were read.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ReadReportConfig()
        TimerRF.Enabled = True
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub TimerRF_Tick(sender As Object, e As EventArgs) Handles TimerRF.Tick
        On Error GoTo err_Renamed
        ' The timer is disabled before refreshing, so the refresh runs only once even if it raises
        ' an error.
        TimerRF.Enabled = False
        RefreshHotelReport()
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_Renamed
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo err_Renamed
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ' The list is kept 4 pixels narrower and 10 pixels shorter than its group box.
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmReportHotelDayReport_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub
End Class
