' Builds a monthly hotel summary for the current chain over the chosen date range, shows it as a
' grid, and charts one of its columns. RefreshReport runs one aggregated query, fills ListView1
' with one row per month plus a totals row, and then calls RefreshChartDisplay.
' RefreshChartDisplay calls GetRandomDataPoints, which copies the column picked in ComboBox1 into
' ListView2 and into the m_points and m_pointsT lists, and then draws those lists into Chart1. The
' chart reads only the grid and never the database, so the grid must be filled first. The
' load-time flag keeps the combo box events from drawing the chart before the first refresh.
Imports System.Windows.Forms.DataVisualization.Charting
Imports DevComponents.DotNetBar.Controls

Public Class frmReportHotelYearReport
    ''' <summary>
    ''' True until Form_Load has finished. It keeps the two combo box handlers from redrawing while
    ''' InitChartType fills and presets their lists. It is cleared only on the normal path of Load,
    ''' so an error there leaves it set.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Y values for the chart, one per month row, in grid order. GetRandomDataPoints replaces the
    ''' list on each refresh.
    ''' </summary>
    Private m_points As New List(Of Double)
    ''' <summary>
    ''' X labels that run in step with m_points, so index i in one list belongs with index i in the
    ''' other. RefreshChartDisplay reads both lists with the same index.
    ''' </summary>
    Private m_pointsT As New List(Of String)
    Private Sub frmReportHotelYearReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo Err_Handle

        Exit Sub

Err_Handle:
        Err.Clear()
    End Sub

    Private Sub frmReportHotelYearReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo Err_Handle
        ' Escape acts like the close button only while that button is enabled, so a disabled close
        ' button also blocks the key.
        If e.KeyCode = Keys.Escape AndAlso ButtonX3.Enabled = True Then
            ButtonX3_Click(sender, e)
        End If
        Exit Sub

Err_Handle:
        Err.Clear()
    End Sub

    Private Sub frmReportHotelYearReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo pErr

        Dim strStartDay As String
        ' Keeps the first four characters of the ISO date, which are the year, and appends
        ' "-01-01". The default start is therefore January 1 of the current year.
        strStartDay = Today.ToString("yyyy-MM-dd")
        strStartDay = Mid(strStartDay, 1, 4) & "-01-01"
        DateTime1.Value = main_ParamList.StringToDate(strStartDay)
        ' 23.9999 hours is 86399.64 seconds, so the end picker lands at about 23:59:59 today and
        ' the whole of today falls inside the range.
        DateTime2.Value = Today.Date.AddHours(23.9999)
        ' The chart type and column lists must exist before the first refresh, because
        ' RefreshReport ends by drawing the chart from them.
        Call InitChartType()
        Call RefreshReport()
        ' Column headers can be clicked for sorting only when the saved report layout loads
        ' without failure.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        m_blnIsFristRefresh = False
        Exit Sub

pErr:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo pErr

        ' The comparer is built for the clicked column and is told the current direction before
        ' the ListView direction is flipped below.
        Dim clsLVS As New clsListViewSort(e.Column)
        clsLVS.bAscending = (ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending)
        If clsLVS.bAscending Then
            ListView1.Sorting = Windows.Forms.SortOrder.Descending
        Else
            ListView1.Sorting = Windows.Forms.SortOrder.Ascending
        End If
        ' Assigning the comparer makes the ListView sort with it. Clearing the comparer straight
        ' after means later inserts in RefreshReport are not re-sorted with it, although
        ' RefreshReport also sets Sorting to None.
        ListView1.ListViewItemSorter = clsLVS
        ListView1.ListViewItemSorter = Nothing
        Exit Sub

pErr:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo pErr
        ' Stretches the filter group and the tab control to the right and bottom edges of the form
        ' and keeps their left and top offsets.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        Exit Sub

pErr:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo pErr
        ' The group box fills the tab page, less 2 pixels at the bottom, and the grid sits inside
        ' it with a small margin.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2

        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub

pErr:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo pErr
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB2.Width = TabControlPanel2.ClientSize.Width - GroupBoxB2.Left
        ' The chart group fills the rest of the page, and the side list's group is kept the same
        ' height as it.
        GroupBoxB2.Height = TabControlPanel2.ClientSize.Height - GroupBoxB2.Top - 2
        GroupBoxB3.Height = GroupBoxB2.Height

        ' Chart1 keeps its offset inside its group plus a right margin of 15 pixels and a bottom
        ' margin of 20 pixels.
        Chart1.Width = GroupBoxB2.Width - Chart1.Left - 15
        Chart1.Height = GroupBoxB2.Height - Chart1.Top - 20

        ListView2.Height = GroupBoxB3.Height - 10
        Exit Sub

pErr:
        Err.Clear()
    End Sub

    Private Sub frmReportHotelYearReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ReSizeForm()
    End Sub

    ''' <summary>
    ''' Queries one row per month for the current chain and date range, fills ListView1 with
    ''' formatted values and a totals row, brings back the earlier selection, and redraws the chart.
    ''' A wait overlay covers the call, and the error path closes it as well.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo pErr
        Dim intI As Integer, intJ As Integer, intK As Integer, intIndex As Integer
        Dim dblValue As Double, dblUsed(7) As Double

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim dblTemp As Double
        Dim strListNo As String, lngA As Long, lngD As Long, lngE As Long
        Dim curListSumAllVal As Double
        Dim lngRoomCount As Long = 0, lngTimeCount As Long = 0, lngFreeCount As Long = 0, lngWXCount As Long = 0
        dblUsed(0) = 0 : dblUsed(1) = 0 : dblUsed(2) = 0 : dblUsed(3) = 0 : dblUsed(4) = 0 : dblUsed(5) = 0 : dblUsed(6) = 0
        dblUsed(7) = 0

        ' The selected row index is kept before the grid is cleared, so the same position can be
        ' selected again afterwards. If nothing was selected, it defaults to 0.
        lngD = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            lngD = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()
        ' With Sorting set to None, rows stay in the order the query returns them, which is
        ' ascending by month.
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.None

        ' The outer query sums every column per month. Each inner SELECT below fills only its own
        ' columns and sets all the others to 0, so the outer SUM merges them into one row per
        ' month.
        sqlstr = "SELECT t.HotelDate,SUM(RoomCount)AS SumRoomCount,SUM(TimeCount)AS SumTimeCount,SUM(FreeCount)AS SumFreeCount,SUM(WeiXCount)AS SumWXCount,SUM(SumRoomVal)AS SumRoomVal,SUM(SumTelVal)AS SumTelVal,SUM(SumFBVal)AS SumFBVal,"
        sqlstr = sqlstr & "SUM(SumPCVal)AS SumPCVal,SUM(SumVIPVal)AS SumVIPVal,SUM(SumOtherVal)AS SumOtherVal,SUM(SumAllVal)AS SumAllVal,SUM(CZLVal)AS SumCZLVal,Sum(PJFJVal)AS SumPJFJVal,Sum(AVPVal)AS SumAVPVal,Sum(RAPVal)AS SumRAPVal,Sum(SumPayFor) AS SumPayFor FROM ("

        ' The month key is the first 7 characters of the style-120 date text, which are the year
        ' and month. For example, any day in March of a year becomes "yyyy-03" with that year's
        ' digits.
        sqlstr = sqlstr & "SELECT left(convert(varchar(10),HotelDate,120),7) AS HotelDate,COUNT(ListNo) AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,SUM(RoomPrice) AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        ' Doubling every single quote keeps the chain number inside its SQL string literal. The
        ' same expression is repeated in every inner SELECT.
        sqlstr = sqlstr & " FROM TR_RepHotelDayList WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND HotelDate<='"
        sqlstr = sqlstr & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Sited_TimeFlag=0 AND Sited_FreeFlag=0 AND Room_No<>'已退房' AND Room_No<>'临时帐' GROUP BY left(convert(varchar(10),HotelDate,120),7)"
        ' Time-rate stays are counted apart from the day-rent stays above, which needed both flags
        ' to be 0. Rows whose Room_No has either excluded marker are left out of each of these
        ' counts.
        sqlstr = sqlstr & " UNION SELECT left(convert(varchar(10),HotelDate,120),7) AS HotelDate,0 AS RoomCount,COUNT(ListNo) AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayList WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='"
        sqlstr = sqlstr & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Sited_TimeFlag=1 AND Room_No<>'已退房' AND Room_No<>'临时帐' GROUP BY left(convert(varchar(10),HotelDate,120),7)"
        sqlstr = sqlstr & " UNION SELECT left(convert(varchar(10),HotelDate,120),7) AS HotelDate,0 AS RoomCount,0 AS TimeCount,COUNT(ListNo) AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayList WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='"
        sqlstr = sqlstr & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Sited_FreeFlag=1 AND Room_No<>'已退房' AND Room_No<>'临时帐' GROUP BY left(convert(varchar(10),HotelDate,120),7)"
        ' The count of rooms under repair is a SUM of DayVal over the daily report item '维修房数',
        ' not a count of rows.
        sqlstr = sqlstr & " UNION SELECT left(convert(varchar(10),HotelDate,120),7) AS HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,SUM(DayVal) AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='"
        sqlstr = sqlstr & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='维修房数' GROUP BY left(convert(varchar(10),HotelDate,120),7)"
        ' The daily occupancy values are summed over the month here and are divided later by the
        ' number of days found.
        sqlstr = sqlstr & " UNION SELECT left(convert(varchar(10),HotelDate,120),7) AS HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",SUM(DayVal) AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='"
        sqlstr = sqlstr & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='客房出租率' GROUP BY left(convert(varchar(10),HotelDate,120),7)"
        ' AVPVal counts the days in the month that have the RAP item. RefreshReport uses that
        ' count as the divisor that turns the summed daily occupancy and RAP into monthly
        ' averages.
        sqlstr = sqlstr & " UNION SELECT left(convert(varchar(10),HotelDate,120),7) AS HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,COUNT(HotelDate) AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='"
        sqlstr = sqlstr & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='RAP(房费/总房数)' GROUP BY left(convert(varchar(10),HotelDate,120),7)"
        ' This reads the same item as the day count above but sums DayVal, so each month has both
        ' the total and the number of days.
        sqlstr = sqlstr & " UNION SELECT left(convert(varchar(10),HotelDate,120),7) AS HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,SUM(DayVal) AS RAPVal,0 AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='"
        sqlstr = sqlstr & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='RAP(房费/总房数)' GROUP BY left(convert(varchar(10),HotelDate,120),7)"
        sqlstr = sqlstr & " UNION SELECT left(convert(varchar(10),HotelDate,120),7) AS HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,SUM(DayVal) AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='"
        sqlstr = sqlstr & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='收款项目统计Σ' GROUP BY left(convert(varchar(10),HotelDate,120),7)"
        ' The money columns come from the per-stay list with no flag or room filter, so they also
        ' cover time-rate, free and excluded rows.
        sqlstr = sqlstr & " UNION SELECT left(convert(varchar(10),HotelDate,120),7) AS HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,SUM(TJ_RoomVal)AS SumRoomVal,SUM(TJ_TelVal)AS SumTelVal,SUM(TJ_FBVal)AS SumFBVal,SUM(TJ_PCVal)AS SumPCVal,SUM(TJ_VIPVal)AS SumVIPVal,SUM(TJ_OtherVal)AS SumOtherVal,SUM(TJ_SumVal)AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayList WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='"
        sqlstr = sqlstr & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' GROUP BY left(convert(varchar(10),HotelDate,120),7)"

        sqlstr = sqlstr & ") t GROUP BY t.HotelDate ORDER BY t.HotelDate ASC"
        ' GetDateSet fills mds. The row loop and the totals row run only when it returns at least
        ' one table with at least one row.
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intJ = mds.Tables(0).Rows.Count
                If intJ > 0 Then
                    intJ = intJ - 1
                    For intI = 0 To intJ
                        Dim NewItem As New ListViewItem
                        ' A null month shows as a single space, and the same blank is used for
                        ' every empty or zero cell.
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("HotelDate")) Then
                            strListNo = mds.Tables(0).Rows(intI)("HotelDate")
                            ' "yyyy-03" becomes "yyyy年03月" with that year's digits.
                            strListNo = strListNo.Replace("-", "年") + "月"
                            NewItem.Text = strListNo
                        Else
                            NewItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumRoomCount")) Then
                            intIndex = mds.Tables(0).Rows(intI)("SumRoomCount")
                            ' lngA keeps only the day-rent count, which is the divisor for the
                            ' average room price further down. The database value is converted on
                            ' assignment to the Integer intIndex.
                            lngA = intIndex ' 日租房
                            lngRoomCount = lngRoomCount + intIndex
                            If intIndex = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(intIndex.ToString))
                            End If
                        Else
                            lngA = 0
                            NewItem.SubItems.Add(" ")
                        End If
                        ' lngE starts from the day-rent count. The time and free counts are added
                        ' to it, so it becomes the total number of stays used for the average
                        ' rent.
                        lngE = lngA

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumTimeCount")) Then
                            intIndex = mds.Tables(0).Rows(intI)("SumTimeCount")
                            lngTimeCount = lngTimeCount + intIndex
                            If intIndex = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(intIndex.ToString))
                            End If
                            ' A null time count adds nothing to lngE, and a null free count below
                            ' works the same way.
                            lngE = lngE + intIndex ' 钟点房
                        Else
                            NewItem.SubItems.Add(" ")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumFreeCount")) Then
                            intIndex = mds.Tables(0).Rows(intI)("SumFreeCount")
                            lngFreeCount = lngFreeCount + intIndex
                            If intIndex = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(intIndex.ToString))
                            End If
                            lngE = lngE + intIndex ' 免费房
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumWXCount")) Then
                            ' This value comes from a SUM of DayVal but is held in an Integer, so
                            ' any fractional part is rounded away before it is shown and added to
                            ' the total.
                            intIndex = mds.Tables(0).Rows(intI)("SumWXCount")
                            lngWXCount = lngWXCount + intIndex
                            If intIndex = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(intIndex.ToString))
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        ' Despite its name, curListSumAllVal holds only the room-fee sum for the
                        ' month. It is the numerator of the average rent computed further down.
                        curListSumAllVal = 0
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumRoomVal")) Then ' 房费
                            dblValue = mds.Tables(0).Rows(intI)("SumRoomVal")
                            curListSumAllVal = dblValue
                            dblUsed(0) = dblUsed(0) + dblValue
                            If dblValue = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(dblValue.ToString))
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumTelVal")) Then
                            dblValue = mds.Tables(0).Rows(intI)("SumTelVal") ' 电话
                            dblUsed(1) = dblUsed(1) + dblValue
                            If dblValue = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(dblValue.ToString))
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumFBVal")) Then
                            dblValue = mds.Tables(0).Rows(intI)("SumFBVal") ' 房吧
                            dblUsed(2) = dblUsed(2) + dblValue
                            If dblValue = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(dblValue.ToString))
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumPCVal")) Then
                            dblValue = mds.Tables(0).Rows(intI)("SumPCVal") ' 赔偿
                            dblUsed(3) = dblUsed(3) + dblValue
                            If dblValue = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(dblValue.ToString))
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumVIPVal")) Then
                            dblValue = mds.Tables(0).Rows(intI)("SumVIPVal") ' 会员卡
                            dblUsed(4) = dblUsed(4) + dblValue
                            If dblValue = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(dblValue.ToString))
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumOtherVal")) Then
                            dblValue = mds.Tables(0).Rows(intI)("SumOtherVal") ' 杂项
                            dblUsed(5) = dblUsed(5) + dblValue
                            If dblValue = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(dblValue.ToString))
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumAllVal")) Then
                            dblValue = mds.Tables(0).Rows(intI)("SumAllVal") ' 合计金额
                            dblUsed(6) = dblUsed(6) + dblValue
                            If dblValue = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(dblValue.ToString))
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If


                        ' intK is the number of days found for the month. It divides both the
                        ' occupancy and the RAP columns, and if it is 0 the raw sums are shown
                        ' instead.
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumAVPVal")) Then
                            intK = mds.Tables(0).Rows(intI)("SumAVPVal")
                        Else
                            intK = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumCZLVal")) Then
                            dblValue = mds.Tables(0).Rows(intI)("SumCZLVal") ' 出租率
                            If dblValue = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                ' Example: occupancy values that add up to 2400 over intK = 30
                                ' days show as 80.
                                If intK <> 0 Then
                                    dblValue = Math.Round(dblValue / intK, 2)
                                End If
                                NewItem.SubItems.Add(Trim(dblValue.ToString))
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumPJFJVal")) Then
                            dblValue = mds.Tables(0).Rows(intI)("SumPJFJVal") ' 平均房价
                            If dblValue = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                ' Example: RoomPrice adding up to 30000 over lngA = 100 day-rent
                                ' stays shows 300. Without any day-rent stays the cell shows 0
                                ' instead of a blank.
                                If lngA = 0 Then
                                    dblTemp = 0
                                Else
                                    dblTemp = Math.Round(dblValue / lngA, 2)
                                End If
                                NewItem.SubItems.Add(Trim(dblTemp.ToString))
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        ' Example: a room fee of 9000 over 100 day + 20 time + 5 free stays (lngE
                        ' = 125) gives 72. With no stays the cell is blank.
                        If lngE = 0 Then
                            NewItem.SubItems.Add(" ")
                        Else
                            dblTemp = Math.Round(curListSumAllVal / lngE, 2)
                            NewItem.SubItems.Add(Trim(dblTemp.ToString)) ' 平均房租
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumRAPVal")) Then
                            dblValue = mds.Tables(0).Rows(intI)("SumRAPVal") ' 客房RAP
                            If dblValue = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                If intK <> 0 Then
                                    dblValue = Math.Round(dblValue / intK, 2)
                                End If
                                NewItem.SubItems.Add(Trim(dblValue.ToString))
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        ' The last column is the monthly sum of the item '收款项目统计Σ'. Only this
                        ' column and the money columns go into dblUsed for the totals row.
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumPayFor")) Then
                            dblValue = mds.Tables(0).Rows(intI)("SumPayFor")
                            dblUsed(7) = dblUsed(7) + dblValue
                            If dblValue = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(dblValue.ToString))
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        Me.ListView1.Items.Add(NewItem)
                    Next
                    ' The totals row is always added last, after every month row.
                    ' GetRandomDataPoints finds it by its text to leave it out of the chart. Zero totals
                    ' show as "0", not as a blank.
                    Dim objListViewItem As New ListViewItem
                    objListViewItem.Text = "合计:"
                    objListViewItem.SubItems.Add(Trim(lngRoomCount.ToString))
                    objListViewItem.SubItems.Add(Trim(lngTimeCount.ToString))
                    objListViewItem.SubItems.Add(Trim(lngFreeCount.ToString))
                    objListViewItem.SubItems.Add(Trim(lngWXCount.ToString))
                    objListViewItem.SubItems.Add(Trim(dblUsed(0).ToString)) ' 房费
                    objListViewItem.SubItems.Add(Trim(dblUsed(1).ToString)) ' 电话
                    objListViewItem.SubItems.Add(Trim(dblUsed(2).ToString)) ' 房吧
                    objListViewItem.SubItems.Add(Trim(dblUsed(3).ToString)) ' 赔偿
                    objListViewItem.SubItems.Add(Trim(dblUsed(4).ToString)) ' 会员卡
                    objListViewItem.SubItems.Add(Trim(dblUsed(5).ToString)) ' 杂项
                    objListViewItem.SubItems.Add(Trim(dblUsed(6).ToString)) ' 合计金额
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")

                    objListViewItem.SubItems.Add(Trim(dblUsed(7).ToString)) ' 收款项目统计Σ
                    objListViewItem.UseItemStyleForSubItems = True
                    objListViewItem.BackColor = Color.MistyRose
                    Me.ListView1.Items.Add(objListViewItem)
                End If
            End If
            mds.Clear()
        End If
        ' The old index is selected again only if it still exists, so a shorter result leaves no
        ' row selected.
        If ListView1.Items.Count > lngD Then
            ListView1.Items(CInt(lngD)).Selected = True
        End If
        ' The chart is rebuilt from the grid that was just filled, and the wait overlay is closed
        ' only afterwards.
        Call RefreshChartDisplay()
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub

pErr:
        ' The overlay must be closed on the error path as well. The error is then discarded, and
        ' the grid is left with whatever rows were added before the error.
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the print setup dialog for ListView1, using the form title and a subtitle built from
    ''' the date range, the user name and the current time. If the dialog saved a layout, the layout
    ''' is read again so the header click setting matches it.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo pErr
        Dim frmListViewPrintSet1 As New frmListViewPrintSet
        frmListViewPrintSet1.m_objListView = ListView1
        frmListViewPrintSet1.m_strReportTitle = Me.Text
        frmListViewPrintSet1.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & _
                ", 打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        frmListViewPrintSet1.ShowDialog()
        If frmListViewPrintSet1.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmListViewPrintSet1.Dispose()
        frmListViewPrintSet1 = Nothing
        Exit Sub

pErr:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        RefreshReport()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo pErr

        ' Unless long date ranges are allowed, a start date earlier than the server report day is
        ' moved up to that day.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' Only the date part is replaced and the picked time of day is kept. For example,
                ' an earlier date at 08:00 becomes the server day at 08:00:00.
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub

pErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds Chart1 from scratch each time: it reads new points from the grid, creates one area
    ''' and one series named after the chosen column, applies the selected chart type and styling,
    ''' and adds the points in grid order.
    ''' </summary>
    Private Sub RefreshChartDisplay()
        On Error GoTo pErr
        Dim intI As Integer, intJ As Integer

        ' This call must come first, because it sets ListView2's column header, which names the
        ' series, and it refills m_points and m_pointsT.
        Call GetRandomDataPoints()
        '清除图表中的所有区域
        Chart1.ChartAreas.Clear()
        Chart1.ChartAreas.Add("Area1")
        '清除图表中的所有图形
        Chart1.Series.Clear()
        ' Clearing and adding the area and series again removes every point from the previous
        ' column before the new ones are added.
        Chart1.Series.Add(ListView2.Columns(1).Text)
        '设置是否显示每个点的值   
        Chart1.Series(0).IsValueShownAsLabel = True

        ' The same text-to-type mapping as in ReSetChartType. Text that matches none of the names
        ' leaves the new series at its default type.
        Dim strChartValue As String = Trim(ComboBox2.Text)
        If strChartValue = "柱状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        ElseIf strChartValue = "条状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
        ElseIf strChartValue = "折线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        ElseIf strChartValue = "曲线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        ElseIf strChartValue = "区域图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
        ElseIf strChartValue = "饼状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
        ElseIf strChartValue = "圆环图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
        ElseIf strChartValue = "漏斗图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
        ElseIf strChartValue = "金字塔" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        End If

        Chart1.ChartAreas(0).ShadowColor = Color.Transparent

        Chart1.ChartAreas(0).BackColor = Color.FromArgb(&HD1, &HED, &HFE)
        Chart1.ChartAreas(0).BackGradientStyle = DataVisualization.Charting.GradientStyle.TopBottom
        Chart1.ChartAreas(0).BackSecondaryColor = Color.White

        Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(&H40, &H40, &H40, &H40)
        Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(&H40, &H40, &H40, &H40)
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(&H40, &H40, &H40, &H40)
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.FromArgb(&H40, &H40, &H40, &H40)

        ' X-axis ticks and labels are set up with a step of one day in "MM-dd" format, while the
        ' points themselves are added with the month strings as X values.
        Chart1.ChartAreas(0).AxisX.Interval = 1
        Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Days
        Chart1.ChartAreas(0).AxisX.IntervalOffset = 0
        Chart1.ChartAreas(0).AxisX.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Days
        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MM-dd"

        ' m_points and m_pointsT are filled together in GetRandomDataPoints, so the same index is
        ' valid in both lists.
        intJ = m_points.Count
        For intI = 0 To intJ - 1
            Chart1.Series(0).Points.AddXY(m_pointsT(intI), m_points(intI))
        Next

        Exit Sub

pErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Copies the ListView1 column chosen in ComboBox1 into ListView2 and into the two point lists,
    ''' one entry per month row and none for the totals row. It returns -1 on success. On the error
    ''' path it returns the default 0, and RefreshChartDisplay ignores the return value.
    ''' </summary>
    Private Function GetRandomDataPoints() As Double
        On Error GoTo pErr
        Dim dblValue As Double = 0
        Dim intI As Integer, intJ As Integer, intColumn As Integer
        Dim objTempItem As ListViewItem, tempPoints As New List(Of Double)
        Dim pointsT As New List(Of String), strColumnText As String = ""

        ' ComboBox1 lists the ListView1 headers from column 1 on, so item i stands for ListView1
        ' column i + 1.
        intColumn = ComboBox1.SelectedIndex + 1
        strColumnText = Trim(ComboBox1.Text)
        ' When nothing is selected (index -1), the function exits and leaves ListView2 and the
        ' point lists as they were.
        If intColumn < 1 Then
            Exit Function
        End If

        ListView2.Items.Clear()
        ListView2.Columns(1).Text = strColumnText
        intJ = ListView1.Items.Count

        ' With fewer than two rows there can be no month row next to the totals row, so a single
        ' zero point with an empty label is charted instead, and ListView2 stays empty.
        If intJ < 2 Then
            tempPoints.Add(dblValue)
            pointsT.Add("")
        Else
            ' The totals row is found by its text wherever a column sort has put it, and is not
            ' charted.
            For intI = 0 To intJ - 1
                ' Blank cells are parsed by StringToDouble like every other cell, so a month shown
                ' as blank is charted with whatever value that parser gives for a space.
                If Trim(ListView1.Items(intI).Text) = "合计:" Then Continue For
                dblValue = main_ParamList.StringToDouble(ListView1.Items(intI).SubItems(intColumn).Text)
                tempPoints.Add(dblValue)
                pointsT.Add(Trim(ListView1.Items(intI).Text))
                objTempItem = New ListViewItem
                objTempItem.Text = ListView1.Items(intI).Text
                objTempItem.SubItems.Add(Trim(dblValue.ToString))
                ListView2.Items.Add(objTempItem)
            Next
        End If

        ' The old lists are cleared and then replaced by the new ones, so RefreshChartDisplay
        ' never reads a mix of the old and new columns.
        If Not m_points Is Nothing Then
            m_points.Clear()
        End If

        If Not m_pointsT Is Nothing Then
            m_pointsT.Clear()
        End If

        m_points = tempPoints
        m_pointsT = pointsT

        ' The return value is the only result that is not a side effect, and it carries no data.
        Return -1

pErr:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Fills ComboBox2 with the chart type names that ReSetChartType and RefreshChartDisplay
    ''' recognise, and fills ComboBox1 with the ListView1 column headers. Both get defaults before
    ''' the first refresh.
    ''' </summary>
    Private Sub InitChartType()
        On Error GoTo pErr
        Dim intI As Integer, intJ As Integer
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("柱状图")
        ComboBox2.Items.Add("条状图")
        ComboBox2.Items.Add("折线图")
        ComboBox2.Items.Add("曲线图")
        ComboBox2.Items.Add("区域图")
        ComboBox2.Items.Add("饼状图")
        ComboBox2.Items.Add("圆环图")
        ComboBox2.Items.Add("漏斗图")
        ComboBox2.Items.Add("金字塔")
        ' Setting Text here and on ComboBox1 below can raise the SelectedIndexChanged handlers,
        ' which do nothing while the first-refresh flag is still set.
        ComboBox2.Text = "柱状图"
        ComboBox1.Items.Clear()

        ' Column 0 holds the month label and is not listed, which gives the offset of one that
        ' GetRandomDataPoints adds back.
        intJ = Me.ListView1.Columns.Count
        For intI = 1 To intJ - 1
            ComboBox1.Items.Add(Trim(Me.ListView1.Columns(intI).Text))
        Next intI
        ' The default column works only if some header text matches this string exactly. Otherwise
        ' the index stays -1 and no chart data is built.
        ComboBox1.Text = "出租率%"
        Exit Sub

pErr:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo pErr
        ' Changing the column needs a full rebuild, because the points themselves change.
        If m_blnIsFristRefresh = True Then Exit Sub
        Call RefreshChartDisplay()
        Exit Sub

pErr:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo pErr
        ' Changing the chart type only restyles the existing series and does not read the grid
        ' again.
        If m_blnIsFristRefresh = True Then Exit Sub
        Call ReSetChartType()
        Exit Sub

pErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Applies the ComboBox2 type to the existing series without rebuilding the chart or its
    ''' points. It returns early when no series exists yet.
    ''' </summary>
    Private Sub ReSetChartType()
        On Error GoTo pErr
        If Chart1.Series.Count <= 0 Then Exit Sub
        Dim strChartValue As String = Trim(ComboBox2.Text)
        If strChartValue = "柱状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        ElseIf strChartValue = "条状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
        ElseIf strChartValue = "折线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        ElseIf strChartValue = "曲线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        ElseIf strChartValue = "区域图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
        ElseIf strChartValue = "饼状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
        ElseIf strChartValue = "圆环图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
        ElseIf strChartValue = "漏斗图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
        ElseIf strChartValue = "金字塔" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        End If
        Exit Sub

pErr:
        Err.Clear()
    End Sub
End Class
