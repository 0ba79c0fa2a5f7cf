''' <summary>
''' Audits the stored daily year-to-date figures of one report line in TR_RepHotelDayReport (TypeID
''' 9, SubID 0) across a chosen hotel-date range. The caller sets m_datHotelDate before showing the
''' form, and Load uses it to default the date pickers. The scan seeds a running year-to-date from
''' the last row stored before the start date. It then walks each day, adding that day's DayVal to
''' the running figure and comparing the result with the stored YearVal. Mismatching days are listed
''' in cyan with their figures.
''' </summary>
Public Class frmNightCheckScanReport

    ''' <summary>
    ''' Current hotel date; it must be assigned before Load runs, and the scan end date must be
    ''' earlier than it.
    ''' </summary>
    Public m_datHotelDate As Date
    Private Sub frmNightCheckScanReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            ButtonA2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ' Checking Enabled keeps F1 from starting a second scan while one is running.
            If ButtonA1.Enabled Then ButtonA1_Click(sender, e)
        End If
    End Sub

    Private Sub frmNightCheckScanReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both pickers start 30 days before the hotel date, so the default range is a single day.
        DateTimeA1.Value = m_datHotelDate.AddDays(-30)
        DateTimeA2.Value = DateTimeA1.Value
    End Sub

    Private Sub ButtonA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA2.Click
        Me.Close()
    End Sub

    Private Sub ButtonA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA1.Click
        On Error GoTo ErrorHandler
        ' Disabling the button blocks re-entry; every exit path, including the error handler,
        ' enables it again.
        If Not ButtonA1.Enabled Then Exit Sub
        ButtonA1.Enabled = False

        Dim datLasDate As Date
        Dim datInspDate As Date
        Dim lngCount As Integer
        Dim lngErrorCount As Integer
        Dim lngDays As Integer
        Dim dblYearVal As Double
        Dim dblDayVal As Double
        Dim dblTotalVal As Double
        Dim dblSumVal As Double

        ' A negative value means the end date is before the start date; 0 still scans one day,
        ' because the count is incremented below.
        lngDays = DateDiff(DateInterval.Day, DateTimeA1.Value, DateTimeA2.Value)

        If lngDays < 0 Then
            MsgBox("清正确设置要扫描报表的酒店日期范围！", MsgBoxStyle.Exclamation, "提示")
            ButtonA1.Enabled = True
            Exit Sub
        End If

        If DateTimeA2.Value >= m_datHotelDate Then
            MsgBox("扫描报表的日期必须小于当前酒店日期！", MsgBoxStyle.Exclamation, "提示")
            ButtonA1.Enabled = True
            Exit Sub
        End If

        ListView1.Items.Clear()

        lngCount = 0
        lngErrorCount = 0
        lngDays = lngDays + 1
        datInspDate = Me.DateTimeA1.Value

        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = lngDays + 1
        ProgressBar1.Visible = True

        LabelA.Text = "正在扫描酒店营业日报表:" & datInspDate.ToString("yyyy-MM-dd")
        LabelA.Visible = True

        dblYearVal = 0
        dblDayVal = 0
        dblSumVal = 0
        datLasDate = CDate("2001-01-01")

        ' The seed is the row with the highest ListNo among this chain's rows dated before the
        ' start date. Its YearVal becomes the opening running total.
        sqlstr = "SELECT HotelDate,DayVal,YearVal FROM TR_RepHotelDayReport Where TypeID=9 And SubID=0 And ListNo=(SELECT MAX(ListNo) FROM TR_RepHotelDayReport"
        sqlstr = sqlstr & " Where Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And TypeID=9 And SubID=0 And HotelDate<'" & datInspDate.ToString("yyyy-MM-dd") & "')"

        If Not mds Is Nothing Then mds.Clear()

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then

            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("YearVal")) Then dblYearVal = CDbl(mds.Tables(0).Rows(0).Item("YearVal"))

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("HotelDate")) Then datLasDate = CDate(mds.Tables(0).Rows(0).Item("HotelDate"))

            End If

            mds.Clear()

        End If

        Dim L As Integer

        Dim ListViewItem1 As ListViewItem

        For L = 1 To lngDays

            LabelA.Text = "正在扫描酒店营业日报表:" & datInspDate.ToString("yyyy-MM-dd")
            LabelA.Refresh()

            ' datLasDate holds the previous day scanned, or the seed date. When the year rolls
            ' over, for example from 12-31 to 01-01, the running total restarts at 0. With no seed
            ' row, the 2001 default also forces 0.
            If datLasDate.Year < datInspDate.Year Then dblYearVal = 0

            datLasDate = datInspDate
            dblDayVal = 0
            dblSumVal = 0

            ' If a day has no row, both DayVal and stored YearVal stay 0.
            sqlstr = "SELECT DayVal,YearVal FROM TR_RepHotelDayReport Where Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And TypeID=9 And SubID=0 And HotelDate="
            sqlstr = sqlstr & "'" & datInspDate.ToString("yyyy-MM-dd") & "'"

            If Not mds Is Nothing Then mds.Clear()

            mds = GetDateSet(sqlstr, True, False)

            If Not mds Is Nothing Then

                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("DayVal")) Then dblDayVal = CDbl(mds.Tables(0).Rows(0).Item("DayVal"))

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("YearVal")) Then dblSumVal = CDbl(mds.Tables(0).Rows(0).Item("YearVal"))

                End If

                mds.Clear()

            End If

            ' For example, a running total of 1000.50 plus DayVal 200.25 gives 1200.75. A stored
            ' YearVal of 1200.70 would be listed.
            dblTotalVal = Math.Round(dblDayVal + dblYearVal, 2)

            If dblTotalVal <> dblSumVal Then

                ListViewItem1 = New ListViewItem()
                ListViewItem1.Text = datInspDate.ToString("yyyy-MM-dd") & " 上日年累计:" & Trim(dblYearVal.ToString) & ",本日营业:" & Trim(dblDayVal.ToString) & ",本日年累计:" & Trim(dblTotalVal.ToString)
                ListViewItem1.BackColor = Color.Cyan
                ListView1.Items.Add(ListViewItem1)
                ListView1.Refresh()

                lngErrorCount = lngErrorCount + 1

            End If

            ' The recomputed total is carried forward, not the stored YearVal, so later days are
            ' checked against the recomputed chain.
            dblYearVal = dblTotalVal
            lngCount = lngCount + 1
            datInspDate = datInspDate.AddDays(1)

            If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        Next

        ' Maximum is days+2 and the loop adds at most days, so the bar is filled explicitly here.
        ProgressBar1.Value = ProgressBar1.Maximum

        LabelA.Text = "扫描完成 " & Trim(lngCount.ToString) & "条,发现 " & Trim(lngErrorCount.ToString)
        LabelA.Refresh()

        ButtonA1.Enabled = True
        Exit Sub
ErrorHandler:

        ' Any runtime error in the scan lands here. It shows Err.Description in both the label and
        ' a message box.
        LabelA.Text = "扫描出错: " & Err.Description
        LabelA.Refresh()
        MsgBox("扫描出错: " & Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
        ButtonA1.Enabled = True

    End Sub
End Class
