''' <summary>
''' Shows two per-chain summaries over a date range, each as a table with a companion chart. The
''' first covers room counts, revenue and averages; the second covers payment amounts broken out by
''' payment item. RefreshReport and RefreshReportC each query through the shared sqlstr and mds,
''' fill their ListView, add a 合计: totals row and finish by redrawing their own chart. Each chart
''' reads its values back out of its filled table through GetRandomDataPoints or
''' GetRandomDataPointsC, and both write the same m_points and m_pointsT lists, so each list has to
''' be plotted right after it is built. On load the range becomes the day before the hotel system
''' date, and the chart choice boxes are filled before the first refresh. m_blnIsFristRefresh keeps
''' the combo box handlers idle until loading ends, and most routines trap and clear their own
''' errors, so a failure only cuts that routine short.
''' </summary>
Public Class frmReportHotelGroupTJ
    ''' <summary>
    ''' Stays True until the load finishes without error. While it is True the four combo box
    ''' handlers return at once, so filling and presetting the boxes during load does not start any
    ''' chart work before the data exists.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Values of the chart points last built by either GetRandomDataPoints or GetRandomDataPointsC.
    ''' Both charts share this list, and each build replaces it rather than appending to it.
    ''' </summary>
    Private m_points As New List(Of Double)
    ''' <summary>
    ''' X labels (chain names) that pair entry for entry with m_points, built and replaced together
    ''' with it.
    ''' </summary>
    Private m_pointsT As New List(Of String)

    ''' <summary>
    ''' Nothing runs between the error trap and Exit Sub, so closing always goes ahead unchanged.
    ''' </summary>
    Private Sub frmReportHotelGroupTJ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo Err_
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub frmReportHotelGroupTJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo Err_
        ' Escape acts as the close button, but only while that button is enabled.
        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled Then
                ButtonX3_Click(sender, e)
            End If
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Sets the default range, fills the chart choices, loads both reports and then applies saved
    ''' column settings, in an order the later steps depend on.
    ''' </summary>
    Private Sub frmReportHotelGroupTJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo Err_
        Dim dtmValue As Date

        ' The range is based on the hotel's system date. The time part is dropped and one day is
        ' taken off, so the default is the whole previous day.
        dtmValue = GetHotelSystemDate()

        dtmValue = dtmValue.Date
        dtmValue = dtmValue.AddDays(-1)

        ' Assigning here can fire DateTime1_ValueChanged, which may move the start up to the
        ' earliest allowed report day.
        DateTime1.Value = dtmValue.Date
        ' 23.9999 hours is 86399.64 seconds, so the end lands at 23:59:59 and a fraction. The
        ' queries format it to whole seconds, giving an inclusive 23:59:59 upper bound.
        DateTime2.Value = dtmValue.Date.AddHours(23.9999)

        ' Has to run before RefreshReport, because the first chart build reads ComboBox1's
        ' selection, which InitChartType presets.
        InitChartType()

        RefreshReport()
        ' ListViewC1's columns only exist once RefreshReportC has built them from the data, so the
        ' saved settings below are read after both refreshes.
        RefreshReportC()
        '----------------------------------------------------------
        If ReadReportConfigSub(Me.ListView1) Then
            ' A header is made clickable, and so sortable through the ColumnClick handlers, only
            ' when ReadReportConfigSub returns True.
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(Me.ListViewC1) Then
            Me.ListViewC1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListViewC1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' Cleared only when every step above ran without error. From here on the combo box
        ' handlers redraw the charts.
        m_blnIsFristRefresh = False

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Each click flips the clicked column between ascending and descending. A refresh sets Sorting
    ''' to None, so the first click after it passes bAscending False and sets Ascending, and the
    ''' next click passes True and sets Descending.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Err_
        Dim objSorter As clsListViewSort

        objSorter = New clsListViewSort(e.Column)
        objSorter.bAscending = (Me.ListView1.Sorting = SortOrder.Ascending)
        If objSorter.bAscending Then
            Me.ListView1.Sorting = SortOrder.Descending
        Else
            Me.ListView1.Sorting = SortOrder.Ascending
        End If
        ' The sorter is attached and detached straight away, so it is applied for this click
        ' rather than kept as the list's lasting comparer.
        Me.ListView1.ListViewItemSorter = objSorter
        Me.ListView1.ListViewItemSorter = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same toggle as ListView1_ColumnClick, for the payment table.
    ''' </summary>
    Private Sub ListViewC1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewC1.ColumnClick
        On Error GoTo Err_
        Dim objSorter As clsListViewSort

        objSorter = New clsListViewSort(e.Column)
        objSorter.bAscending = (Me.ListViewC1.Sorting = SortOrder.Ascending)
        If objSorter.bAscending Then
            Me.ListViewC1.Sorting = SortOrder.Descending
        Else
            Me.ListViewC1.Sorting = SortOrder.Ascending
        End If
        Me.ListViewC1.ListViewItemSorter = objSorter
        Me.ListViewC1.ListViewItemSorter = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches GroupBox1 to the form's right edge and the tab control to its bottom-right corner,
    ''' keeping their left and top positions.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo Err_
        With Me
            .GroupBox1.Width = .ClientSize.Width - .GroupBox1.Left
            .TabControl1.Width = .ClientSize.Width - Me.TabControl1.Left
            .TabControl1.Height = .ClientSize.Height - Me.TabControl1.Top
        End With

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fits GroupBoxA1 to the first tab panel with a 2-pixel gap at the bottom. The room table
    ''' inside it gets 4 pixels less width and 10 less height.
    ''' </summary>
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo Err_

        With Me
            Me.GroupBoxA1.Width = Me.TabControlPanel1.ClientSize.Width - Me.GroupBoxA1.Left
            Me.GroupBoxA1.Height = Me.TabControlPanel1.ClientSize.Height - Me.GroupBoxA1.Top - 2
            Me.ListView1.Width = Me.GroupBoxA1.Width - 4
            Me.ListView1.Height = Me.GroupBoxA1.Height - 10
        End With

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' GroupBoxB2 fills the rest of the panel and GroupBoxB3 takes the same height. Chart1 is sized
    ''' from GroupBoxB2 less its own offset plus 15 and 20 pixel margins, and ListView2 is sized
    ''' from GroupBoxB3's height less 10.
    ''' </summary>
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo Err_

        With Me
            .GroupBoxB1.Width = .TabControlPanel2.ClientSize.Width - .GroupBoxB1.Left
            .GroupBoxB2.Width = .TabControlPanel2.ClientSize.Width - .GroupBoxB2.Left
            .GroupBoxB2.Height = .TabControlPanel2.ClientSize.Height - .GroupBoxB2.Top - 2
            .GroupBoxB3.Height = .GroupBoxB2.Height
            .Chart1.Width = .GroupBoxB2.Width - .Chart1.Left - 15
            .Chart1.Height = .GroupBoxB2.Height - .Chart1.Top - 20
            .ListView2.Height = .GroupBoxB3.Height - 10
        End With
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same fitting as the first tab panel, applied to GroupBoxC1 and the payment table.
    ''' </summary>
    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo Err_

        With Me
            Me.GroupBoxC1.Width = Me.TabControlPanel3.ClientSize.Width - Me.GroupBoxC1.Left
            Me.GroupBoxC1.Height = Me.TabControlPanel3.ClientSize.Height - Me.GroupBoxC1.Top - 2
            Me.ListViewC1.Width = Me.GroupBoxC1.Width - 4
            Me.ListViewC1.Height = Me.GroupBoxC1.Height - 10
        End With

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same arrangement as the room chart tab, applied to ChartC1, GroupBoxD2, GroupBoxD3 and
    ''' ListViewC2.
    ''' </summary>
    Private Sub TabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel4.Resize
        On Error GoTo Err_

        With Me
            .GroupBoxD1.Width = .TabControlPanel4.ClientSize.Width - .GroupBoxD1.Left
            .GroupBoxD2.Width = .TabControlPanel4.ClientSize.Width - .GroupBoxD2.Left
            .GroupBoxD2.Height = .TabControlPanel4.ClientSize.Height - .GroupBoxD2.Top - 2
            .GroupBoxD3.Height = .GroupBoxD2.Height
            .ChartC1.Width = .GroupBoxD2.Width - .ChartC1.Left - 15
            .ChartC1.Height = .GroupBoxD2.Height - .ChartC1.Top - 20
            .ListViewC2.Height = .GroupBoxD3.Height - 10
        End With
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub frmReportHotelGroupTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Only refits the outer controls; each tab panel's contents are fitted by that panel's own
        ' Resize handler.
        ReSizeForm()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 with one row per chain for the chosen range, adds a totals row, reselects
    ''' the previous row position and redraws Chart1. The wait box is closed on both the normal path
    ''' and the error path.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo Err_
        Dim curValue As Double
        Dim curAvrValue As Double
        Dim curAvgPrice As Double
        ' Eight running totals, index 0 to 7, for SumRoomVal, SumTelVal, SumFBVal, SumPCVal,
        ' SumVIPVal, SumOtherVal, SumAllVal and SumPayFor, in that order.
        Dim arrSunValue(7) As Double
        Dim intC As Integer
        Dim intIndex As Integer
        Dim intTmpVal As Integer
        Dim lngSumRoom As Long
        Dim lngSumTime As Long
        Dim lngSumFree As Long
        Dim lngSumCount As Long
        Dim itmX As ListViewItem
        Dim lngTmpVal As Long
        Dim lngRowCount As Long
        Dim lngCT As Long
        Dim intDayCount As Integer
        Dim strText As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        lngSumRoom = 0
        lngSumTime = 0
        lngSumFree = 0
        lngSumCount = 0

        arrSunValue(0) = 0
        arrSunValue(1) = 0
        arrSunValue(2) = 0
        arrSunValue(3) = 0
        arrSunValue(4) = 0
        arrSunValue(5) = 0
        arrSunValue(6) = 0
        arrSunValue(7) = 0

        ' Remembers the selected row's position, not its chain, so after the refresh the same
        ' position is reselected if it still exists.
        intIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intIndex = Me.ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()
        ' With Sorting None the rows stay in query order, which is by Chain_No, and the
        ' column-click toggle restarts.
        Me.ListView1.Sorting = SortOrder.None

        ' Each sub-select of the union fills one group of measures per chain and sets all others
        ' to 0. The outer query sums them per Chain_No, giving one row per chain with every
        ' measure side by side under the Sum names the row loop reads.
        sqlstr = "SELECT dbo.WXF_GetChainName(t.Chain_No)As ChainName,SUM(RoomCount)AS SumRoomCount,SUM(TimeCount)AS SumTimeCount,SUM(FreeCount)AS SumFreeCount,SUM(WeiXCount)AS SumWXCount,SUM(SumRoomVal)AS SumRoomVal,SUM(SumTelVal)AS SumTelVal,SUM(SumFBVal)AS SumFBVal,"
        sqlstr += "SUM(SumPCVal)AS SumPCVal,SUM(SumVIPVal)AS SumVIPVal,SUM(SumOtherVal)AS SumOtherVal,SUM(SumAllVal)AS SumAllVal,SUM(CZLVal)AS SumCZLVal,Sum(PJFJVal)AS SumPJFJVal,Sum(AVPVal)AS SumAVPVal,Sum(RAPVal)AS SumRAPVal,Sum(SumPayFor) AS SumPayFor FROM ("
        ' RoomCount counts day-list rows that are neither time nor free stays and whose Room_No is
        ' neither of the two listed texts. PJFJVal sums RoomPrice over those same rows, so
        ' dividing one by the other gives the average room price below.
        sqlstr += "SELECT Chain_No,COUNT(ListNo) AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr += ",0 AS CZLVal,SUM(RoomPrice) AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr += " FROM TR_RepHotelDayList WHERE HotelDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND HotelDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Sited_TimeFlag=0 AND Sited_FreeFlag=0 AND Room_No<>'已退房' AND Room_No<>'临时帐' GROUP BY Chain_No"
        ' TimeCount counts rows with Sited_TimeFlag=1, and the next sub-select counts
        ' Sited_FreeFlag=1 rows, both with the same Room_No exclusions. A row with both flags set
        ' is counted in both.
        sqlstr += " UNION SELECT Chain_No,0 AS RoomCount,COUNT(ListNo) AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr += ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr += " FROM TR_RepHotelDayList WHERE HotelDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND HotelDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Sited_TimeFlag=1 AND Room_No<>'已退房' AND Room_No<>'临时帐' GROUP BY Chain_No"
        sqlstr += " UNION SELECT Chain_No,0 AS RoomCount,0 AS TimeCount,COUNT(ListNo) AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr += ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr += " FROM TR_RepHotelDayList WHERE HotelDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND HotelDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Sited_FreeFlag=1 AND Room_No<>'已退房' AND Room_No<>'临时帐' GROUP BY Chain_No"

        ' From here the sub-selects read TR_RepHotelDayReport instead. Each picks one ItemName and
        ' sums its DayVal into a single measure.
        sqlstr += " UNION SELECT Chain_No,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,SUM(DayVal) AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr += ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr += " FROM TR_RepHotelDayReport WHERE HotelDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='维修房数' GROUP BY Chain_No"
        sqlstr += " UNION SELECT Chain_No,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr += ",SUM(DayVal) AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr += " FROM TR_RepHotelDayReport WHERE HotelDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='客房出租率' GROUP BY Chain_No"
        ' AVPVal counts the report rows for the 'RAP(房费/总房数)' item. It is used below as the number
        ' of days over which CZLVal and RAPVal are averaged.
        sqlstr += " UNION SELECT Chain_No,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr += ",0 AS CZLVal,0 AS PJFJVal,COUNT(HotelDate) AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr += " FROM TR_RepHotelDayReport WHERE HotelDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='RAP(房费/总房数)' GROUP BY Chain_No"
        sqlstr += " UNION SELECT Chain_No,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr += ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,SUM(DayVal) AS RAPVal,0 AS SumPayFor"
        sqlstr += " FROM TR_RepHotelDayReport WHERE HotelDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='RAP(房费/总房数)' GROUP BY Chain_No"
        sqlstr += " UNION SELECT Chain_No,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr += ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,SUM(DayVal) AS SumPayFor"
        sqlstr += " FROM TR_RepHotelDayReport WHERE HotelDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='收款项目统计Σ' GROUP BY Chain_No"
        ' The revenue sums come straight from the day list over the whole range, with no flag or
        ' Room_No filter.
        sqlstr += " UNION SELECT Chain_No,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,SUM(TJ_RoomVal)AS SumRoomVal,SUM(TJ_TelVal)AS SumTelVal,SUM(TJ_FBVal)AS SumFBVal,SUM(TJ_PCVal)AS SumPCVal,SUM(TJ_VIPVal)AS SumVIPVal,SUM(TJ_OtherVal)AS SumOtherVal,SUM(TJ_SumVal)AS SumAllVal"
        sqlstr += ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        ' UNION drops identical rows. Two sub-rows for one chain can only be identical when every
        ' measure in both is 0, so the outer sums are unaffected.
        sqlstr += " FROM TR_RepHotelDayList WHERE HotelDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND HotelDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' GROUP BY Chain_No) t GROUP BY t.Chain_No ORDER BY t.Chain_No ASC"


        ' mds is replaced by the new result. Any error from here on jumps to Err_, which closes
        ' the wait box and leaves the list filled only as far as it got, without a chart redraw.
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then

                lngRowCount = mds.Tables(0).Rows.Count
                ' With no rows no totals row is added either, so ListView1 stays empty.
                If lngRowCount > 0 Then
                    lngRowCount -= 1
                    ' Each chain row gets sixteen sub-items in the order of ListView1's columns,
                    ' which ComboBox1 and printing rely on. A zero or null value shows as a single
                    ' space rather than 0.
                    For intC = 0 To lngRowCount
                        itmX = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(intC)("ChainName")) Then
                            strText = CType(mds.Tables(0).Rows(intC)("ChainName"), String)
                            itmX.Text = strText
                        Else
                            itmX.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumRoomCount")) Then
                            intTmpVal = CInt(mds.Tables(0).Rows(intC)("SumRoomCount"))
                            ' lngCT keeps this chain's plain room count as the divisor for the
                            ' average room price.
                            lngCT = intTmpVal
                            lngSumRoom += intTmpVal
                            If intTmpVal = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(intTmpVal.ToString))
                            End If
                        Else
                            lngCT = 0
                            itmX.SubItems.Add(" ")
                        End If

                        ' lngTmpVal ends up as room + time + free counts, the divisor that
                        ' SumRoomVal is split over further down.
                        lngTmpVal = lngCT
                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumTimeCount")) Then
                            intTmpVal = CInt(mds.Tables(0).Rows(intC)("SumTimeCount"))
                            lngSumTime += intTmpVal
                            If intTmpVal = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(intTmpVal.ToString))
                            End If
                            lngTmpVal += intTmpVal
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumFreeCount")) Then
                            intTmpVal = CInt(mds.Tables(0).Rows(intC)("SumFreeCount"))
                            lngSumFree += intTmpVal
                            If intTmpVal = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(intTmpVal.ToString))
                            End If
                            lngTmpVal += intTmpVal
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumWXCount")) Then
                            intTmpVal = CInt(mds.Tables(0).Rows(intC)("SumWXCount"))
                            lngSumCount += intTmpVal
                            If intTmpVal = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(intTmpVal.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        ' curAvrValue holds SumRoomVal for that later division and stays 0 when
                        ' the value is null.
                        curAvrValue = 0
                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumRoomVal")) Then
                            curValue = CDbl(mds.Tables(0).Rows(intC)("SumRoomVal"))
                            curAvrValue = curValue
                            arrSunValue(0) += curValue
                            If curValue = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(curValue.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumTelVal")) Then
                            curValue = CDbl(mds.Tables(0).Rows(intC)("SumTelVal"))
                            arrSunValue(1) += curValue
                            If curValue = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(curValue.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumFBVal")) Then
                            curValue = CDbl(mds.Tables(0).Rows(intC)("SumFBVal"))
                            arrSunValue(2) += curValue
                            If curValue = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(curValue.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumPCVal")) Then
                            curValue = CDbl(mds.Tables(0).Rows(intC)("SumPCVal"))
                            arrSunValue(3) += curValue
                            If curValue = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(curValue.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumVIPVal")) Then
                            curValue = CDbl(mds.Tables(0).Rows(intC)("SumVIPVal"))
                            arrSunValue(4) += curValue
                            If curValue = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(curValue.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumOtherVal")) Then
                            curValue = CDbl(mds.Tables(0).Rows(intC)("SumOtherVal"))
                            arrSunValue(5) += curValue
                            If curValue = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(curValue.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumAllVal")) Then
                            curValue = CDbl(mds.Tables(0).Rows(intC)("SumAllVal"))
                            arrSunValue(6) += curValue
                            If curValue = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(curValue.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        ' The day count is read before CZL and RAP because both are averaged over
                        ' it. When it is 0 the raw sum is shown instead.
                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumAVPVal")) Then
                            intDayCount = CInt(mds.Tables(0).Rows(intC)("SumAVPVal"))
                        Else
                            intDayCount = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumCZLVal")) Then
                            curValue = CDbl(mds.Tables(0).Rows(intC)("SumCZLVal"))
                            If curValue = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                If intDayCount <> 0 Then
                                    ' For example, SumCZLVal 240 over 3 days shows 80.
                                    curValue = Math.Round(curValue / intDayCount, 2)
                                End If
                                itmX.SubItems.Add(Trim(curValue.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumPJFJVal")) Then
                            curValue = CDbl(mds.Tables(0).Rows(intC)("SumPJFJVal"))
                            If curValue = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                ' With no plain rooms the cell shows 0 rather than a blank, since
                                ' the price sum itself was non-zero.
                                If lngCT = 0 Then
                                    curAvgPrice = 0
                                Else
                                    ' For example, a RoomPrice sum of 5000 over 20 rooms gives
                                    ' 250.
                                    curAvgPrice = Math.Round(curValue / lngCT, 2)
                                End If
                                itmX.SubItems.Add(Trim(curAvgPrice.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        ' Example: SumRoomVal 6000 with 20 room, 5 time and 5 free stays gives
                        ' 6000 / 30 = 200. When all three counts are 0 the cell is blank.
                        If lngTmpVal = 0 Then
                            itmX.SubItems.Add(" ")
                        Else
                            curAvgPrice = Math.Round(curAvrValue / lngTmpVal, 2)
                            itmX.SubItems.Add(Trim(curAvgPrice.ToString))
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumRAPVal")) Then
                            curValue = CDbl(mds.Tables(0).Rows(intC)("SumRAPVal"))
                            If curValue = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                ' Averaged over the same day count as the CZL column; with 0 days
                                ' the raw sum stays.
                                If intDayCount <> 0 Then
                                    curValue = Math.Round(curValue / intDayCount, 2)
                                End If
                                itmX.SubItems.Add(Trim(curValue.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intC)("SumPayFor")) Then
                            curValue = CDbl(mds.Tables(0).Rows(intC)("SumPayFor"))
                            ' Only counts and money columns feed the totals; the averaged columns
                            ' are never summed.
                            arrSunValue(7) += curValue
                            If curValue = 0 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(curValue.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        Me.ListView1.Items.Add(itmX)
                    Next

                    ' The totals row is added last. The chart builders find it by its text to leave
                    ' it out.
                    itmX = New ListViewItem
                    itmX.Text = "合计:"
                    ' Counts and money columns get their totals, in the same column order as the
                    ' chain rows.
                    itmX.SubItems.Add(Trim(lngSumRoom.ToString))
                    itmX.SubItems.Add(Trim(lngSumTime.ToString))
                    itmX.SubItems.Add(Trim(lngSumFree.ToString))
                    itmX.SubItems.Add(Trim(lngSumCount.ToString))

                    itmX.SubItems.Add(Trim(arrSunValue(0).ToString))
                    itmX.SubItems.Add(Trim(arrSunValue(1).ToString))
                    itmX.SubItems.Add(Trim(arrSunValue(2).ToString))
                    itmX.SubItems.Add(Trim(arrSunValue(3).ToString))
                    itmX.SubItems.Add(Trim(arrSunValue(4).ToString))
                    itmX.SubItems.Add(Trim(arrSunValue(5).ToString))
                    itmX.SubItems.Add(Trim(arrSunValue(6).ToString))
                    ' The four averaged columns get blanks, because averages cannot be added up
                    ' across chains.
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(Trim(arrSunValue(7).ToString))

                    ' UseItemStyleForSubItems makes the MistyRose background cover the whole row.
                    itmX.UseItemStyleForSubItems = True
                    itmX.BackColor = Color.MistyRose

                    Me.ListView1.Items.Add(itmX)

                End If

            End If

            ' Clearing empties the tables, so mds holds no rows between refreshes.
            mds.Clear()
        End If

        ' Reselects by position; when the list is now shorter than that position, nothing is
        ' selected.
        If Me.ListView1.Items.Count > intIndex Then
            Me.ListView1.Items.Item(intIndex).Selected = True
        End If


        ' The chart is rebuilt from the list just filled, including when the query returned
        ' nothing.
        RefreshChartDisplay()

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
Err_:
        UcWaiterFor1.CloseWaitFor()

        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListViewC1 as a pivot of payment amounts: one column per payment item found in the
    ''' range, one row per chain with a 合计 cell, and a totals row. It then redraws ChartC1.
    ''' </summary>
    Private Sub RefreshReportC()
        On Error GoTo Err_
        Dim intC As Integer
        Dim intT As Integer
        Dim intColCount As Integer
        Dim intIndex As Integer
        Dim dtmD1 As Date
        Dim dtmD2 As Date
        Dim strSDate As String
        Dim strEDate As String
        Dim dblBValue As Double
        Dim dblPayValue As Double
        Dim strPayFor As String
        Dim lngSumT As Double
        Dim itmX As ListViewItem
        Dim intLen As Integer
        Dim strChainNo As String
        Dim strChainName As String
        Dim strPreNo As String

        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后...", 0)

        lngSumT = 0
        intIndex = 0
        If Me.ListViewC1.SelectedItems.Count > 0 Then
            intIndex = Me.ListViewC1.SelectedItems(0).Index
        End If

        Me.ListViewC1.Items.Clear()
        Me.ListViewC1.Sorting = SortOrder.None

        ' Only the date parts are used, so this table always covers whole days from the start date
        ' through 23:59:59 of the end date, whatever times the pickers hold.
        dtmD1 = Me.DateTime1.Value
        strSDate = dtmD1.ToString("yyyy-MM-dd")
        dtmD2 = Me.DateTime2.Value
        strEDate = dtmD2.ToString("yyyy-MM-dd")

        ' First pass: the distinct payment item names and their overall sums, in name order,
        ' decide the columns.
        sqlstr = "SELECT ItemName,Sum(DayVal)As PayFor_Value FROM TR_RepHotelDayReport Where TypeID=11 And SubID>0 And HotelDate>='" & strSDate
        sqlstr += "' And HotelDate<='" & strEDate & " 23:59:59' Group By ItemName Order By ItemName ASC"

        If Not mds Is Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        '收款项目固定排列
        Me.ListViewC1.Columns.Clear()
        ' Column 0 is the chain name and column 1 is always 现金, whether or not any 现金 rows exist.
        ' Other items follow in name order, and 合计 always closes the list.
        Me.ListViewC1.Columns.Add("分店名称", 120, HorizontalAlignment.Left)
        Me.ListViewC1.Columns.Add("现金", 80, HorizontalAlignment.Right)
        ' Each item column's Tag holds that item's total over all chains as text; 现金 and 合计 start
        ' at 0.
        Me.ListViewC1.Columns(1).Tag = "0"

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                intLen = mds.Tables(0).Rows.Count
                For intC = 0 To intLen - 1
                    If Not IsDBNull(mds.Tables(0).Rows(intC)("ItemName")) Then
                        strPayFor = Trim(CType(mds.Tables(0).Rows(intC)("ItemName"), String))
                    Else
                        strPayFor = ""
                    End If
                    ' Null and blank item names both become 其他, the same fallback
                    ' GetPayForTypeIndex applies when it matches rows to columns.
                    If strPayFor = "" Then
                        strPayFor = "其他"
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intC)("PayFor_Value")) Then
                        dblPayValue = CDbl(mds.Tables(0).Rows(intC)("PayFor_Value"))
                    Else
                        dblPayValue = 0
                    End If

                    ' 现金 is not added a second time; only its total is stored on the fixed column.
                    If strPayFor = "现金" Then
                        Me.ListViewC1.Columns(1).Tag = Trim(dblPayValue.ToString)
                    Else
                        Me.ListViewC1.Columns.Add(strPayFor, 80, HorizontalAlignment.Right)
                        Me.ListViewC1.Columns(Me.ListViewC1.Columns.Count - 1).Tag = Trim(dblPayValue.ToString)
                    End If
                Next

            End If

            mds.Clear()
        End If
        Me.ListViewC1.Columns.Add("合计", 90, HorizontalAlignment.Right)
        Me.ListViewC1.Columns(Me.ListViewC1.Columns.Count - 1).Tag = "0"

        ' ComboBoxC1 lists every column after the name column, 合计 included, so its item i is
        ' column i+1, the index GetRandomDataPointsC reads.
        Me.ComboBoxC1.Items.Clear()
        intLen = Me.ListViewC1.Columns.Count
        For intC = 1 To intLen - 1
            Me.ComboBoxC1.Items.Add(Trim(Me.ListViewC1.Columns(intC).Text))
        Next
        ' Presets the payment chart to the 现金 column.
        Me.ComboBoxC1.Text = "现金"

        ' The column count is fixed from here on. Every chain row gets intColCount - 1 blank
        ' sub-items, so any column index can be written to.
        intColCount = Me.ListViewC1.Columns.Count

        ' A placeholder with an empty Tag means no chain row is open yet; its Tag length is
        ' checked before any row is added.
        itmX = New ListViewItem
        itmX.Text = ""
        itmX.Tag = ""

        ' Second pass: sums per chain and item, ordered by Chain_No so that each chain's rows
        ' arrive together.
        sqlstr = "SELECT Chain_No,dbo.WXF_GetChainName(Chain_No)As ChainName,ItemName,Sum(DayVal)As PayForValue FROM TR_RepHotelDayReport Where TypeID=11 And SubID>0 And HotelDate>='" & strSDate
        sqlstr += "' And HotelDate<='" & strEDate & " 23:59:59' Group By Chain_No,ItemName Order By Chain_No ASC,ItemName ASC"

        If Not mds Is Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        '收款项目固定排列
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                intLen = mds.Tables(0).Rows.Count
                strPreNo = ""
                For intC = 0 To intLen - 1
                    If Not IsDBNull(mds.Tables(0).Rows(intC)("Chain_No")) Then
                        strChainNo = Trim(CType(mds.Tables(0).Rows(intC)("Chain_No"), String))
                    Else
                        strChainNo = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intC)("ChainName")) Then
                        strChainName = Trim(CType(mds.Tables(0).Rows(intC)("ChainName"), String))
                    Else
                        strChainName = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intC)("ItemName")) Then
                        strPayFor = Trim(CType(mds.Tables(0).Rows(intC)("ItemName"), String))
                    Else
                        strPayFor = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intC)("PayForValue")) Then
                        dblPayValue = CDbl(mds.Tables(0).Rows(intC)("PayForValue"))
                    Else
                        dblPayValue = 0
                    End If

                    ' A new Chain_No closes the open row: its accumulated sum goes into the 合计
                    ' cell, the row is added, and a fresh row of blank cells is started. Example:
                    ' a chain with 现金 100 and another item 50 gets cells 100 and 50 and 合计 150.
                    If strChainNo <> strPreNo Then
                        If itmX.Tag.Length > 0 Then
                            itmX.SubItems(intColCount - 1).Text = Trim(dblBValue.ToString)
                            Me.ListViewC1.Items.Add(itmX)

                            lngSumT += dblBValue
                        End If

                        strPreNo = strChainNo

                        itmX = New ListViewItem
                        itmX.Text = strChainName
                        itmX.Tag = strChainNo

                        For intT = 1 To intColCount - 1
                            itmX.SubItems.Add(" ")
                        Next intT

                        ' The chain total restarts at this row's value rather than 0, because this
                        ' row is the chain's first.
                        dblBValue = dblPayValue
                    Else
                        dblBValue += dblPayValue
                    End If

                    ' An item with no matching column gives index 0. Its amount still counts
                    ' toward the chain's 合计 but is shown in no cell.
                    intT = GetPayForTypeIndex(strPayFor)
                    If intT > 0 Then
                        itmX.SubItems(intT).Text = Trim(dblPayValue.ToString)
                    End If
                Next
                ' The last chain has no following row to close it, so it is closed here.
                If itmX.Tag.Length > 0 Then
                    itmX.SubItems(intColCount - 1).Text = Trim(dblBValue.ToString)
                    Me.ListViewC1.Items.Add(itmX)
                    lngSumT += dblBValue
                End If

                ' The totals row is built column by column by parsing each chain row's cell text
                ' with StringToDouble, so each total matches the displayed figures.
                itmX = New ListViewItem
                itmX.Text = "合计:"
                intLen = Me.ListViewC1.Items.Count
                For intT = 1 To intColCount - 1
                    ' lngSumT restarts for each column, so the sums gathered while rows were added
                    ' are not used in this row.
                    lngSumT = 0
                    For intC = 0 To intLen - 1
                        dblPayValue = main_ParamList.StringToDouble(Me.ListViewC1.Items(intC).SubItems(intT).Text)
                        lngSumT += dblPayValue
                    Next
                    itmX.SubItems.Add(Trim(lngSumT.ToString))
                Next

                ' After the loop lngSumT still holds the 合计 column's sum, which is appended once
                ' more as an extra sub-item.
                itmX.SubItems.Add(Trim(lngSumT.ToString))

                itmX.UseItemStyleForSubItems = True
                itmX.BackColor = Color.MistyRose

                Me.ListViewC1.Items.Add(itmX)

            End If

            mds.Clear()
        End If

        ' Restores the previous row position, as in RefreshReport.
        If Me.ListViewC1.Items.Count > intIndex Then
            Me.ListViewC1.Items.Item(intIndex).Selected = True
        End If

        ' Rebuilds the payment chart from the table just filled, also when no data was found.
        RefreshChartDisplayC()

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
Err_:
        UcWaiterFor1.CloseWaitFor()

        Err.Clear()
    End Sub
    ''' <summary>
    ''' Maps a payment item name to its ListViewC1 column by trimmed header text, searching only
    ''' columns 1 to count-2 so the name column and the closing 合计 column never match. Returns the
    ''' first match, or 0 when nothing matches or an error occurs; 0 is never a payment column, so
    ''' callers read it as not found.
    ''' </summary>
    Private Function GetPayForTypeIndex(ByVal p_strPayType As String) As Integer
        On Error GoTo Err_
        Dim intReturn As Integer = 0
        Dim intC As Integer
        Dim intLen As Integer
        intLen = Me.ListViewC1.Columns.Count
        p_strPayType = Trim(p_strPayType)
        ' Blank names are matched as 其他, the same replacement used when the columns were built.
        If p_strPayType = "" Then
            p_strPayType = "其他"
        End If

        ' With only the name and 合计 columns there is nothing to search.
        If intLen > 2 Then
            For intC = 1 To intLen - 2
                If Trim(Me.ListViewC1.Columns(intC).Text) = p_strPayType Then
                    Return intC
                End If
            Next
        End If
        Return intReturn

Err_:
        Err.Clear()
        Return intReturn
    End Function
    ''' <summary>
    ''' Opens print setup for the table behind the current tab. Tabs with index above 1 print
    ''' ListViewC1 and the others ListView1, so a chart tab prints its table.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo Err_

        Dim objForm As frmListViewPrintSet
        objForm = New frmListViewPrintSet
        objForm.m_blnPageVerTypeFlg = True
        If Me.TabControl1.SelectedTabIndex > 1 Then
            objForm.m_objListView = Me.ListViewC1
        Else
            objForm.m_objListView = Me.ListView1
        End If
        ' The title combines the form caption with the current tab's caption; the subtitle records
        ' the range, the user and the print time.
        objForm.m_strReportTitle = Me.Text & "-" & Me.TabControl1.SelectedTab.Text
        objForm.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & ", 打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now().ToString("yyyy-MM-dd HH:mm")
        objForm.ShowDialog()
        ' When the dialog saved a configuration, it is read back into the printed list and that
        ' list's header clickability is reset the same way as on load.
        If objForm.m_blnSaveConfitFlag Then
            If Me.TabControl1.SelectedTabIndex > 1 Then
                If ReadReportConfigSub(Me.ListViewC1) Then
                    Me.ListViewC1.HeaderStyle = ColumnHeaderStyle.Clickable
                Else
                    Me.ListViewC1.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End If
            Else
                If ReadReportConfigSub(Me.ListView1) Then
                    Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
                Else
                    Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End If
            End If

        End If
        ' The dialog is disposed on the normal path only; an error before this jumps past it.
        objForm.Dispose()
        objForm = Nothing

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Reloads both tables and charts for the current range. The room report goes first, and
        ' each report finishes by plotting its own freshly built points from the shared lists.
        RefreshReport()
        RefreshReportC()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo Err_

        ' Unless long-range reports are allowed, a start earlier than m_datReportServerDay is
        ' moved to that day while keeping the chosen time of day.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds Chart1 from scratch. GetRandomDataPoints first refreshes m_points, m_pointsT and
    ''' ListView2 from the column chosen in ComboBox1; then the area and the single series are
    ''' recreated, typed from ComboBox2 and filled.
    ''' </summary>
    Private Sub RefreshChartDisplay()
        On Error GoTo Err_
        Dim intC As Integer
        Dim intLen As Integer
        Dim strType As String

        GetRandomDataPoints()

        Chart1.ChartAreas.Clear() '清算现存的表制图的区域,图例和序列列表。
        Chart1.ChartAreas.Add("Area1") '创建图表区域。
        Chart1.Series.Clear()
        ' The series is named after the header GetRandomDataPoints just wrote into ListView2,
        ' which is why that call comes first.
        Chart1.Series.Add(Me.ListView2.Columns(1).Text) '添加数据序列
        Chart1.Series(0).IsValueShownAsLabel = True

        strType = Trim(Me.ComboBox2.Text)

        ' Names not listed keep the series' default type. The same mapping is repeated in
        ' ReSetChartType and both C variants, and it has to match the names InitChartType loads.
        If strType = "柱状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        ElseIf strType = "条状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
        ElseIf strType = "折线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        ElseIf strType = "曲线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        ElseIf strType = "区域图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
        ElseIf strType = "饼状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
        ElseIf strType = "圆环图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
        ElseIf strType = "漏斗图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
        ElseIf strType = "金字塔" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        End If
        Chart1.ChartAreas(0).ShadowColor = Color.Transparent
        Chart1.ChartAreas(0).BackColor = Color.FromArgb(209, 237, 254)
        Chart1.ChartAreas(0).BackGradientStyle = DataVisualization.Charting.GradientStyle.TopBottom
        Chart1.ChartAreas(0).BackSecondaryColor = Color.White
        ' These axis and grid colours are grey at alpha 64 of 255, about 25% opaque.
        Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisX.Interval = 1
        Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Days
        Chart1.ChartAreas(0).AxisX.IntervalOffset = 0
        Chart1.ChartAreas(0).AxisX.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Days
        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MM-dd"
        ' Plots whatever m_points holds. When GetRandomDataPoints found no selection it left the
        ' lists untouched, possibly still holding points built for the other chart.
        intLen = m_points.Count
        For intC = 0 To intLen - 1
            Chart1.Series(0).Points.AddXY(m_pointsT(intC), New Object() {m_points(intC)})
        Next

        Exit Sub
Err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Copies the column chosen in ComboBox1 out of ListView1 into new point lists, and into
    ''' ListView2 as name/value pairs, skipping the totals row. Returns -1 when it rebuilt the lists
    ''' and 0 when nothing was selected or an error occurred; RefreshChartDisplay ignores the
    ''' result.
    ''' </summary>
    Private Function GetRandomDataPoints() As Double
        On Error GoTo Err_
        Dim curValue As Double = 0

        curValue = 0
        Dim intC As Integer
        Dim intLen As Integer
        Dim itmX As ListViewItem
        Dim mPoints As New List(Of Double)
        Dim mPointsT As New List(Of String)
        Dim intIndex As Integer
        Dim strType As String

        ' Combo item i is sub-item i+1, because InitChartType filled the box starting from column
        ' 1. SelectedIndex -1 gives 0, which ends the call here.
        intIndex = Me.ComboBox1.SelectedIndex + 1
        strType = Trim(Me.ComboBox1.Text)

        If intIndex < 1 Then
            Return curValue
        End If

        Me.ListView2.Items.Clear()
        Me.ListView2.Columns(1).Text = strType

        intLen = Me.ListView1.Items.Count
        ' A complete fill of ListView1 gives either no rows or at least one chain plus the totals
        ' row. In the empty case one 0 point with an empty label is plotted.
        If intLen < 2 Then
            mPoints.Add(curValue)
            mPointsT.Add("")
        Else
            ' The totals row is found by its text wherever a column sort has put it, and is not
            ' plotted.
            For intC = 0 To intLen - 1
                If Trim(Me.ListView1.Items(intC).Text) = "合计:" Then Continue For
                curValue = main_ParamList.StringToDouble(Me.ListView1.Items(intC).SubItems(intIndex).Text)
                mPoints.Add(curValue)
                mPointsT.Add(Trim(Me.ListView1.Items(intC).Text))

                itmX = New ListViewItem
                itmX.Text = Me.ListView1.Items(intC).Text
                itmX.SubItems.Add(Trim(curValue.ToString))
                Me.ListView2.Items.Add(itmX)
            Next
        End If

        ' The old lists are emptied before being replaced, so any other reference still holding
        ' them sees no points.
        If m_points IsNot Nothing Then
            m_points.Clear()
        End If
        If m_pointsT IsNot Nothing Then
            m_pointsT.Clear()
        End If

        m_points = mPoints
        m_pointsT = mPointsT

        Return -1

Err_:
        Err.Clear()
        Return 0
    End Function

    ''' <summary>
    ''' Fills both chart type boxes with the nine names the chart builders recognise, and fills
    ''' ComboBox1 with ListView1's column headers after the name column. ComboBoxC1 is filled later
    ''' by RefreshReportC because its columns come from the data.
    ''' </summary>
    Private Sub InitChartType()
        On Error GoTo Err_
        Dim intC As Integer
        Dim intLen As Integer

        Me.ComboBox2.Items.Clear()
        Me.ComboBox2.Items.Add("柱状图")
        Me.ComboBox2.Items.Add("条状图")
        Me.ComboBox2.Items.Add("折线图")
        Me.ComboBox2.Items.Add("曲线图")
        Me.ComboBox2.Items.Add("区域图")
        Me.ComboBox2.Items.Add("饼状图")
        Me.ComboBox2.Items.Add("圆环图")
        Me.ComboBox2.Items.Add("漏斗图")
        Me.ComboBox2.Items.Add("金字塔")
        Me.ComboBox2.Text = "柱状图"

        Me.ComboBoxC2.Items.Clear()
        Me.ComboBoxC2.Items.Add("柱状图")
        Me.ComboBoxC2.Items.Add("条状图")
        Me.ComboBoxC2.Items.Add("折线图")
        Me.ComboBoxC2.Items.Add("曲线图")
        Me.ComboBoxC2.Items.Add("区域图")
        Me.ComboBoxC2.Items.Add("饼状图")
        Me.ComboBoxC2.Items.Add("圆环图")
        Me.ComboBoxC2.Items.Add("漏斗图")
        Me.ComboBoxC2.Items.Add("金字塔")
        Me.ComboBoxC2.Text = "柱状图"

        Me.ComboBox1.Items.Clear()
        intLen = Me.ListView1.Columns.Count
        For intC = 1 To intLen - 1
            Me.ComboBox1.Items.Add(Trim(Me.ListView1.Columns(intC).Text))
        Next
        ' Preselects the column whose header reads 出租率%, if ListView1 has one.
        Me.ComboBox1.Text = "出租率%"

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo Err_
        ' Changing the plotted column needs the full rebuild, because the data points themselves
        ' change.
        If m_blnIsFristRefresh Then
            Exit Sub
        End If
        RefreshChartDisplay()
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo Err_
        ' Changing only the type keeps the plotted points and just retypes the series.
        If m_blnIsFristRefresh Then
            Exit Sub
        End If
        ReSetChartType()
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    Private Sub ReSetChartType()
        On Error GoTo Err_
        Dim strType As String

        ' The guard covers a chart that has not been built yet, or whose build stopped before a
        ' series was added.
        If Chart1.Series.Count > 0 Then
            strType = Trim(Me.ComboBox2.Text)

            If strType = "柱状图" Then
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
            ElseIf strType = "条状图" Then
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ElseIf strType = "折线图" Then
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            ElseIf strType = "曲线图" Then
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            ElseIf strType = "区域图" Then
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
            ElseIf strType = "饼状图" Then
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
            ElseIf strType = "圆环图" Then
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
            ElseIf strType = "漏斗图" Then
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
            ElseIf strType = "金字塔" Then
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
            End If
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub
    Private Sub ReSetChartTypeC()
        On Error GoTo Err_
        Dim strType As String

        ' Same retyping as ReSetChartType, for ChartC1 driven by ComboBoxC2.
        If ChartC1.Series.Count > 0 Then
            strType = Trim(Me.ComboBoxC2.Text)

            If strType = "柱状图" Then
                ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
            ElseIf strType = "条状图" Then
                ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ElseIf strType = "折线图" Then
                ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            ElseIf strType = "曲线图" Then
                ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            ElseIf strType = "区域图" Then
                ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
            ElseIf strType = "饼状图" Then
                ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
            ElseIf strType = "圆环图" Then
                ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
            ElseIf strType = "漏斗图" Then
                ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
            ElseIf strType = "金字塔" Then
                ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
            End If
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ComboBoxC1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxC1.SelectedIndexChanged
        On Error GoTo Err_
        ' Payment chart counterpart of ComboBox1's handler.
        If m_blnIsFristRefresh Then
            Exit Sub
        End If
        RefreshChartDisplayC()
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ComboBoxC2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxC2.SelectedIndexChanged
        On Error GoTo Err_
        ' Payment chart counterpart of ComboBox2's handler.
        If m_blnIsFristRefresh Then
            Exit Sub
        End If
        ReSetChartTypeC()
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ChartC1 the same way RefreshChartDisplay rebuilds Chart1, using
    ''' GetRandomDataPointsC, ComboBoxC2 and ListViewC2, with identical area and axis settings.
    ''' </summary>
    Private Sub RefreshChartDisplayC()
        On Error GoTo Err_
        Dim intC As Integer
        Dim intLen As Integer
        Dim strType As String

        GetRandomDataPointsC()

        ChartC1.ChartAreas.Clear() '清算现存的表制图的区域,图例和序列列表。
        ChartC1.ChartAreas.Add("Area1") '创建图表区域。
        ChartC1.Series.Clear()
        ChartC1.Series.Add(Me.ListViewC2.Columns(1).Text) '添加数据序列
        ChartC1.Series(0).IsValueShownAsLabel = True

        strType = Trim(Me.ComboBoxC2.Text)

        If strType = "柱状图" Then
            ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        ElseIf strType = "条状图" Then
            ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
        ElseIf strType = "折线图" Then
            ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        ElseIf strType = "曲线图" Then
            ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        ElseIf strType = "区域图" Then
            ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
        ElseIf strType = "饼状图" Then
            ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
        ElseIf strType = "圆环图" Then
            ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
        ElseIf strType = "漏斗图" Then
            ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
        ElseIf strType = "金字塔" Then
            ChartC1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        End If
        ChartC1.ChartAreas(0).ShadowColor = Color.Transparent
        ChartC1.ChartAreas(0).BackColor = Color.FromArgb(209, 237, 254)
        ChartC1.ChartAreas(0).BackGradientStyle = DataVisualization.Charting.GradientStyle.TopBottom
        ChartC1.ChartAreas(0).BackSecondaryColor = Color.White
        ChartC1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(64, 64, 64, 64)
        ChartC1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(64, 64, 64, 64)
        ChartC1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)
        ChartC1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)
        ChartC1.ChartAreas(0).AxisX.Interval = 1
        ChartC1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Days
        ChartC1.ChartAreas(0).AxisX.IntervalOffset = 0
        ChartC1.ChartAreas(0).AxisX.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Days
        ChartC1.ChartAreas(0).AxisX.LabelStyle.Format = "MM-dd"
        ' m_points here is the list GetRandomDataPointsC just built. It is shared with Chart1's
        ' builder, so nothing may rebuild it between these two steps.
        intLen = m_points.Count
        For intC = 0 To intLen - 1
            ChartC1.Series(0).Points.AddXY(m_pointsT(intC), New Object() {m_points(intC)})
        Next

        Exit Sub
Err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Copies the ListViewC1 column chosen in ComboBoxC1 into new point lists and into ListViewC2,
    ''' skipping the totals row, with the same return values as GetRandomDataPoints.
    ''' </summary>
    Private Function GetRandomDataPointsC() As Double
        On Error GoTo Err_
        Dim curValue As Double = 0

        curValue = 0
        Dim intC As Integer
        Dim intLen As Integer
        Dim itmX As ListViewItem
        Dim mPoints As New List(Of Double)
        Dim mPointsT As New List(Of String)
        Dim intIndex As Integer
        Dim strType As String

        ' ComboBoxC1 item i is ListViewC1 column i+1, matching how RefreshReportC filled the box.
        intIndex = Me.ComboBoxC1.SelectedIndex + 1
        strType = Trim(Me.ComboBoxC1.Text)

        If intIndex < 1 Then
            Return curValue
        End If

        Me.ListViewC2.Items.Clear()
        Me.ListViewC2.Columns(1).Text = strType

        intLen = Me.ListViewC1.Items.Count
        ' With no chain rows a single 0 point with an empty label is plotted.
        If intLen < 2 Then
            mPoints.Add(curValue)
            mPointsT.Add("")
        Else
            ' Skips the totals row, found by its text wherever a column sort has put it.
            For intC = 0 To intLen - 1
                If Trim(Me.ListViewC1.Items(intC).Text) = "合计:" Then Continue For
                curValue = main_ParamList.StringToDouble(Me.ListViewC1.Items(intC).SubItems(intIndex).Text)
                mPoints.Add(curValue)
                mPointsT.Add(Trim(Me.ListViewC1.Items(intC).Text))

                itmX = New ListViewItem
                itmX.Text = Me.ListViewC1.Items(intC).Text
                itmX.SubItems.Add(Trim(curValue.ToString))
                Me.ListViewC2.Items.Add(itmX)
            Next
        End If


        ' Empties the previous shared lists before handing the new ones to the chart builders.
        If m_points IsNot Nothing Then
            m_points.Clear()
        End If
        If m_pointsT IsNot Nothing Then
            m_pointsT.Clear()
        End If

        m_points = mPoints
        m_pointsT = mPointsT

        Return -1

Err_:
        Err.Clear()
        Return 0
    End Function
End Class
