' Builds a monthly hotel report for the current chain over a chosen date range. RefreshReport runs
' several SQL queries through GetDateSet and fills ListView1 with one row per hotel date, a totals
' row, a block of per-item columns and a payment section. Inside each refresh,
' ReCreateListViewColum must run first, because it rebuilds the item columns (from index 17) and
' their Tag totals, which the later steps write into. Once the list is filled, GetRandomDataPoints
' copies one chosen column of the daily rows into ListView2 and the m_points/m_pointsT lists, and
' RefreshChartDisplay draws them on Chart1. Every query reuses the shared mds dataset and sqlstr
' text, and m_blnIsFristRefresh keeps the combo box handlers quiet until Load has finished.
Imports System.Windows.Forms.DataVisualization.Charting
Public Class frmReportHotelMonthReport
    ''' <summary>
    ''' Stays True until Load has built the combo boxes and run the first refresh. While it is set,
    ''' both combo SelectedIndexChanged handlers return early, so filling the combo boxes in
    ''' InitChartType cannot start chart work before ListView1 has data.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Y values for the chart, one per daily row. GetRandomDataPoints replaces the whole list on
    ''' each refresh, and RefreshChartDisplay reads it by index alongside m_pointsT.
    ''' </summary>
    Private m_points As New System.Collections.Generic.List(Of Double)
    ''' <summary>
    ''' X labels (each daily row's date text), matched to m_points index for index. Both lists must
    ''' stay the same length, or the AddXY loop in RefreshChartDisplay would read past the end of
    ''' one of them.
    ''' </summary>
    Private m_pointsT As New System.Collections.Generic.List(Of String)
    ''' <summary>
    ''' Number of columns that exist when Load runs, captured before any item columns are added.
    ''' ReCreateListViewColum removes every column at or above this index and appends the new ones
    ''' starting here.
    ''' </summary>
    Private m_intColCountFix As Integer

    Private Sub frmReportHotelMonthReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo err_

        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Escape goes through the close button's handler, and only when that button is enabled, so
    ''' disabling ButtonX3 also disables closing from the keyboard.
    ''' </summary>
    Private Sub frmReportHotelMonthReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_
        If e.KeyCode = Keys.Escape Then
            'ESC键
            If ButtonX3.Enabled Then
                ButtonX3_Click(sender, e)
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Order matters here. The dates must be set before RefreshReport uses them in every query, the
    ''' column count must be captured before ReCreateListViewColum adds columns, and InitChartType
    ''' must fill ComboBox1 while only the fixed columns exist.
    ''' </summary>
    Private Sub frmReportHotelMonthReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo err_
        Dim strCurDate As String
        strCurDate = Today.ToString("yyyy-MM-dd")
        ' Keeps the first seven characters (the yyyy-MM part) and appends "-01", so the start date
        ' becomes the first day of the current month at midnight.
        strCurDate = Mid(strCurDate, 1, 7) & "-01"
        DateTime1.Value = main_ParamList.StringToDate(strCurDate)
        ' 23.9999 hours is 86399.64 seconds, so the end bound is today at 23:59:59 plus 640
        ' milliseconds, which covers the whole current day when the queries compare with <=.
        DateTime2.Value = Today.Date.AddHours(23.9999)

        m_intColCountFix = ListView1.Columns.Count
        Call InitChartType()

        Call RefreshReport()

        ' The header becomes clickable, which lets the column-sort handler fire, only when
        ' ReadReportConfigSub returns True for this list view.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Cleared last, so the combo box handlers start reacting only after the first complete
        ' refresh.
        m_blnIsFristRefresh = False

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Toggles the sort direction on each header click. bAscending is True when the list is
    ''' currently ascending, then Sorting is flipped, so successive clicks alternate between the two
    ''' orders.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_

        Dim objListViewSort As New clsListViewSort(e.Column)

        objListViewSort.bAscending = (ListView1.Sorting = SortOrder.Ascending)

        If objListViewSort.bAscending Then
            ListView1.Sorting = SortOrder.Descending

        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ' Assigning ListViewItemSorter sorts the existing items with this comparer; it is set back
        ' to Nothing right after, so the comparer is used for this one sort.
        ListView1.ListViewItemSorter = objListViewSort
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches the filter group box to the form's right edge, and the tab control to the right
    ''' and bottom edges. For example, a client width of 1000 with GroupBox1.Left at 8 gives a width
    ''' of 992.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo err_

        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the first tab page with GroupBoxA1, leaving a 2-pixel bottom margin. ListView1 is then
    ''' fitted inside it, 4 pixels narrower and 10 pixels shorter.
    ''' </summary>
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo err_

        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2

        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Lays out the chart tab. GroupBoxB1 and GroupBoxB2 stretch to the right edge, GroupBoxB3
    ''' takes GroupBoxB2's height, and Chart1 and ListView2 are sized from those boxes, so changing
    ''' one margin here shifts the others.
    ''' </summary>
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo err_

        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left

        GroupBoxB2.Width = TabControlPanel2.ClientSize.Width - GroupBoxB2.Left
        GroupBoxB2.Height = TabControlPanel2.ClientSize.Height - GroupBoxB2.Top - 2

        GroupBoxB3.Height = GroupBoxB2.Height

        Chart1.Width = GroupBoxB2.Width - Chart1.Left - 15
        Chart1.Height = GroupBoxB2.Height - Chart1.Top - 20

        ListView2.Height = GroupBoxB3.Height - 10

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmReportHotelMonthReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole report from the database in three passes (daily measures, per-item daily
    ''' values, payment totals), then refreshes the chart. Any runtime error jumps to err_, which
    ''' closes the wait indicator and keeps whatever rows were already added.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo err_
        Dim dayX As Date
        ' Running totals for the totals row. Indices 0 to 6 hold the revenue columns and 7 the
        ' payment sum. Indices 8 and 9 sum the nonzero rate and average-price values for later
        ' averaging, and 10 and 11 sum the AVP and RAP values.
        Dim TypeArr(11) As Double
        Dim sumVal As Double
        Dim intTM, intCount, intCol, intTemp As Integer
        Dim intCZLValCount As Integer = 0
        Dim intPJFJValCount As Integer = 0
        intTemp = 0
        intCount = 0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        Dim sumRoomCount, sumTimeCount, sumFreeCount, sumWXCount As Long
        sumRoomCount = 0
        sumTimeCount = 0
        sumFreeCount = 0
        sumWXCount = 0
        Dim Item As ListViewItem
        Dim iCount, RowIndex As Integer
        Dim intRowCount As Integer
        Dim fltValxx As Single
        Dim intRoomCount As Integer
        Dim fltValueDouble As Double
        Dim strHotelDate, strItemName As String
        Dim intColIndex As Integer
        Dim strHotelDatezz As String
        Dim fltDayVal As Double

        TypeArr(0) = 0
        TypeArr(1) = 0
        TypeArr(2) = 0
        TypeArr(3) = 0
        TypeArr(4) = 0
        TypeArr(5) = 0
        TypeArr(6) = 0
        TypeArr(7) = 0
        TypeArr(8) = 0
        TypeArr(9) = 0
        TypeArr(10) = 0
        TypeArr(11) = 0
        RowIndex = 0
        ' Remembers the selected row so the same position can be reselected after the list is
        ' rebuilt.
        If ListView1.SelectedItems.Count > 0 Then
            RowIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Sorting is switched off before rows are added, so rows keep the date order returned by
        ' the query, with the totals and payment rows after them.
        ListView1.Sorting = SortOrder.None
        ' Must run before any row is built, because it resets and re-adds the item columns that
        ' the padding loops and GetColIndex rely on.
        Call ReCreateListViewColum()
        ' Index of the last column. The code treats indices 0 to 16 as the date plus the sixteen
        ' measures filled below, and anything above 16 as an item column.
        iCount = ListView1.Columns.Count - 1

        '================================================================================================================
        sqlstr = "SELECT t.HotelDate,SUM(RoomCount)AS SumRoomCount,SUM(TimeCount)AS SumTimeCount,SUM(FreeCount)AS SumFreeCount,SUM(WeiXCount)AS SumWXCount,SUM(SumRoomVal)AS SumRoomVal,SUM(SumTelVal)AS SumTelVal,SUM(SumFBVal)AS SumFBVal,"
        sqlstr = sqlstr & "SUM(SumPCVal)AS SumPCVal,SUM(SumVIPVal)AS SumVIPVal,SUM(SumOtherVal)AS SumOtherVal,SUM(SumAllVal)AS SumAllVal,SUM(CZLVal)AS SumCZLVal,Sum(PJFJVal)AS SumPJFJVal,Sum(AVPVal)AS SumAVPVal,Sum(RAPVal)AS SumRAPVal,Sum(SumPayFor) AS SumPayFor FROM ("
        sqlstr = sqlstr & "SELECT HotelDate,COUNT(ListNo) AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        ' Room count covers entries flagged neither as time-based nor as free, excluding the two
        ' special Room_No values. Single quotes in the chain number are doubled before it goes
        ' into the literal.
        sqlstr = sqlstr & " FROM TR_RepHotelDayList WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Sited_TimeFlag=0 AND Sited_FreeFlag=0 AND Room_No<>'已退房' AND Room_No<>'临时帐' GROUP BY HotelDate"
        sqlstr = sqlstr & " UNION SELECT HotelDate,0 AS RoomCount,COUNT(ListNo) AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        ' Time-based entries (Sited_TimeFlag=1) are counted per date into TimeCount.
        sqlstr = sqlstr & " FROM TR_RepHotelDayList WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Sited_TimeFlag=1 AND Room_No<>'已退房' AND Room_No<>'临时帐' GROUP BY HotelDate"
        sqlstr = sqlstr & " UNION SELECT HotelDate,0 AS RoomCount,0 AS TimeCount,COUNT(ListNo) AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        ' Free entries (Sited_FreeFlag=1) are counted per date into FreeCount.
        sqlstr = sqlstr & " FROM TR_RepHotelDayList WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Sited_FreeFlag=1 AND Room_No<>'已退房' AND Room_No<>'临时帐' GROUP BY HotelDate"
        sqlstr = sqlstr & " UNION SELECT HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,SUM(DayVal) AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        ' This and the following branches read TR_RepHotelDayReport, and each sums DayVal for a
        ' single ItemName into its own column.
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='维修房数' GROUP BY HotelDate"
        sqlstr = sqlstr & " UNION SELECT HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",SUM(DayVal) AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='客房出租率' GROUP BY HotelDate"
        sqlstr = sqlstr & " UNION SELECT HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,SUM(DayVal) AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='平均房价' GROUP BY HotelDate"
        sqlstr = sqlstr & " UNION SELECT HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,SUM(DayVal) AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='AVP(房费/住房数)' GROUP BY HotelDate"
        sqlstr = sqlstr & " UNION SELECT HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,SUM(DayVal) AS RAPVal,0 AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='RAP(房费/总房数)' GROUP BY HotelDate"
        sqlstr = sqlstr & " UNION SELECT HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,0 AS SumRoomVal,0 AS SumTelVal,0 AS SumFBVal,0 AS SumPCVal,0 AS SumVIPVal,0 AS SumOtherVal,0 AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,SUM(DayVal) AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ItemName='收款项目统计Σ' GROUP BY HotelDate"
        '营业收入统计
        sqlstr = sqlstr & " UNION SELECT HotelDate,0 AS RoomCount,0 AS TimeCount,0 AS FreeCount,0 AS WeiXCount,SUM(TJ_RoomVal)AS SumRoomVal,SUM(TJ_TelVal)AS SumTelVal,SUM(TJ_FBVal)AS SumFBVal,SUM(TJ_PCVal)AS SumPCVal,SUM(TJ_VIPVal)AS SumVIPVal,SUM(TJ_OtherVal)AS SumOtherVal,SUM(TJ_SumVal)AS SumAllVal"
        sqlstr = sqlstr & ",0 AS CZLVal,0 AS PJFJVal,0 AS AVPVal,0 AS RAPVal,0 AS SumPayFor"
        sqlstr = sqlstr & " FROM TR_RepHotelDayList WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' GROUP BY HotelDate) t GROUP BY t.HotelDate ORDER BY t.HotelDate ASC"
        ' The result is checked for Nothing and for having at least one table before any row is
        ' read.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intTM = mds.Tables(0).Rows.Count
                If intTM > 0 Then
                    intTM = intTM - 1
                    ' One ListView row per date. Each measure becomes a cell, and zero or NULL is
                    ' shown as a single space so empty cells stay blank.
                    For i = 0 To intTM
                        Item = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("HotelDate")) Then
                            dayX = mds.Tables(0).Rows(i).Item("HotelDate")
                            Item.Text = dayX.ToString("yyyy-MM-dd")
                        Else
                            Item.Text = " "
                        End If

                        ' Counts accumulate into Long totals; a NULL adds nothing.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumRoomCount")) Then
                            intRoomCount = mds.Tables(0).Rows(i).Item("SumRoomCount")
                            sumRoomCount = sumRoomCount + intRoomCount
                            If intRoomCount = 0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(intRoomCount.ToString))
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumTimeCount")) Then
                            intRoomCount = CInt(mds.Tables(0).Rows(i).Item("SumTimeCount"))
                            sumTimeCount = sumTimeCount + intRoomCount
                            If intRoomCount = 0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(intRoomCount.ToString))
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumFreeCount")) Then
                            intRoomCount = mds.Tables(0).Rows(i).Item("SumFreeCount")
                            sumFreeCount = sumFreeCount + intRoomCount
                            If intRoomCount = 0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(intRoomCount.ToString))
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumWXCount")) Then
                            intRoomCount = mds.Tables(0).Rows(i).Item("SumWXCount")
                            sumWXCount = sumWXCount + intRoomCount
                            If intRoomCount = 0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(intRoomCount.ToString))
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumRoomVal")) Then
                            fltValueDouble = mds.Tables(0).Rows(i).Item("SumRoomVal")
                            TypeArr(0) = TypeArr(0) + fltValueDouble
                            If fltValueDouble = 0.0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumTelVal")) Then
                            fltValueDouble = mds.Tables(0).Rows(i).Item("SumTelVal")
                            TypeArr(1) = TypeArr(1) + fltValueDouble
                            If fltValueDouble = 0.0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumFBVal")) Then
                            fltValueDouble = mds.Tables(0).Rows(i).Item("SumFBVal")
                            TypeArr(2) = TypeArr(2) + fltValueDouble
                            If fltValueDouble = 0.0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumPCVal")) Then
                            fltValueDouble = mds.Tables(0).Rows(i).Item("SumPCVal")
                            TypeArr(3) = TypeArr(3) + fltValueDouble
                            If fltValueDouble = 0.0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumVIPVal")) Then
                            fltValueDouble = mds.Tables(0).Rows(i).Item("SumVIPVal")
                            TypeArr(4) = TypeArr(4) + fltValueDouble
                            If fltValueDouble = 0.0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumOtherVal")) Then
                            fltValueDouble = mds.Tables(0).Rows(i).Item("SumOtherVal")
                            TypeArr(5) = TypeArr(5) + fltValueDouble
                            If fltValueDouble = 0.0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumAllVal")) Then
                            fltValueDouble = mds.Tables(0).Rows(i).Item("SumAllVal")
                            TypeArr(6) = TypeArr(6) + fltValueDouble
                            If fltValueDouble = 0.0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If


                        ' For the occupancy-rate and average-price columns, only nonzero days are
                        ' counted, so the totals row can average over days that actually have a
                        ' value.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumCZLVal")) Then
                            fltValueDouble = mds.Tables(0).Rows(i).Item("SumCZLVal")
                            If fltValueDouble = 0.0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                                intCZLValCount = intCZLValCount + 1
                                TypeArr(8) = TypeArr(8) + fltValueDouble
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumPJFJVal")) Then
                            fltValueDouble = mds.Tables(0).Rows(i).Item("SumPJFJVal")
                            If fltValueDouble = 0.0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                                intPJFJValCount = intPJFJValCount + 1
                                TypeArr(9) = TypeArr(9) + fltValueDouble
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ' AVP and RAP sums also skip zero days, but the totals row divides them by
                        ' the full row count, not by a count of nonzero days.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumAVPVal")) Then
                            fltValueDouble = mds.Tables(0).Rows(i).Item("SumAVPVal")
                            If fltValueDouble = 0.0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                                TypeArr(10) = TypeArr(10) + fltValueDouble
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumRAPVal")) Then
                            fltValueDouble = mds.Tables(0).Rows(i).Item("SumRAPVal")
                            If fltValueDouble = 0.0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                                TypeArr(11) = TypeArr(11) + fltValueDouble
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumPayFor")) Then
                            fltValueDouble = mds.Tables(0).Rows(i).Item("SumPayFor")
                            TypeArr(7) = TypeArr(7) + fltValueDouble
                            If fltValueDouble = 0.0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                            End If
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ' Pads the row with blank, Ivory-tinted cells for the item columns so the
                        ' second pass can write into them by index. UseItemStyleForSubItems must
                        ' be False for the per-cell colour to show.
                        If iCount > 16 Then
                            For intCol = 16 To iCount
                                Item.SubItems.Add(" ")
                                Item.SubItems(intCol + 1).BackColor = Color.Ivory
                            Next
                        End If
                        Item.UseItemStyleForSubItems = False
                        ListView1.Items.Add(Item)
                    Next i

                    ' Totals row. Its Tag of "***" marks it as a non-daily row, which
                    ' GetRandomDataPoints uses to stop reading chart data.
                    Item = New ListViewItem
                    Item.Text = "合计:"

                    Item.Tag = "***"
                    Item.SubItems.Add(Trim(sumRoomCount.ToString))
                    Item.SubItems.Add(Trim(sumTimeCount.ToString))
                    Item.SubItems.Add(Trim(sumFreeCount.ToString))
                    Item.SubItems.Add(Trim(sumWXCount.ToString))
                    Item.SubItems.Add(Trim(TypeArr(0).ToString))
                    Item.SubItems.Add(Trim(TypeArr(1).ToString))
                    Item.SubItems.Add(Trim(TypeArr(2).ToString))
                    Item.SubItems.Add(Trim(TypeArr(3).ToString))
                    Item.SubItems.Add(Trim(TypeArr(4).ToString))
                    Item.SubItems.Add(Trim(TypeArr(5).ToString))
                    Item.SubItems.Add(Trim(TypeArr(6).ToString))

                    ' Average over nonzero days: values 80, 0 and 90 give a count of 2, so 170 / 2
                    ' = 85.
                    If intCZLValCount > 0 Then
                        fltValueDouble = Math.Round(TypeArr(8) / intCZLValCount, 2)
                        Item.SubItems.Add(Trim(fltValueDouble.ToString))
                    Else
                        Item.SubItems.Add(" ")
                    End If

                    If intPJFJValCount > 0 Then
                        fltValueDouble = Math.Round(TypeArr(9) / intPJFJValCount, 2)
                        Item.SubItems.Add(Trim(fltValueDouble.ToString))
                    Else
                        Item.SubItems.Add(" ")
                    End If

                    ' AVP and RAP are averaged over every daily row: three days with AVP 120, 0
                    ' and 180 give 300 / 3 = 100.
                    If intTM >= 0 Then
                        fltValueDouble = Math.Round(TypeArr(10) / (intTM + 1), 2)
                        Item.SubItems.Add(Trim(fltValueDouble.ToString))

                        fltValueDouble = Math.Round(TypeArr(11) / (intTM + 1), 2)
                        Item.SubItems.Add(Trim(fltValueDouble.ToString))
                    Else
                        Item.SubItems.Add(" ")
                        Item.SubItems.Add(" ")
                    End If

                    Item.SubItems.Add(Trim(TypeArr(7).ToString))

                    ' Blank cells for the item columns, filled later from each column's Tag total.
                    If iCount > 16 Then
                        For intCol = 17 To iCount
                            Item.SubItems.Add(" ")
                        Next
                    End If
                    ' With item style on, the whole row takes the MistyRose back colour.
                    Item.UseItemStyleForSubItems = True
                    Item.BackColor = Color.MistyRose
                    ListView1.Items.Add(Item)
                End If
            End If
            ' mds is cleared so the next query starts from an empty dataset.
            mds.Clear()
        End If

        '====================================================================================================================
        sqlstr = "SELECT HotelDate,ItemName,SUM(DayVal)AS SubDayVal FROM TR_RepHotelDayReport WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & "' And TypeID=2 And SubID>0 "
        sqlstr = sqlstr & " GROUP BY HotelDate,ItemName ORDER BY HotelDate ASC,ItemName ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intTM = mds.Tables(0).Rows.Count
                If intTM > 0 Then
                    intTM = intTM - 1
                    strHotelDatezz = ""
                    For i = 0 To intTM
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("HotelDate")) Then
                            dayX = mds.Tables(0).Rows(i).Item("HotelDate")
                            strHotelDate = dayX.ToString("yyyy-MM-dd")
                        Else
                            strHotelDate = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) Then
                            strItemName = Trim(mds.Tables(0).Rows(i).Item("ItemName"))
                        Else
                            strItemName = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SubDayVal")) Then
                            fltValxx = mds.Tables(0).Rows(i).Item("SubDayVal")
                        Else
                            fltValxx = 0.0
                        End If

                        ' Zero sums are skipped, leaving the padded blank cell in place.
                        If fltValxx <> 0 Then
                            If strHotelDatezz <> strHotelDate Then
                                intRowCount = GetRowIndex(strHotelDate)
                            End If
                            intColIndex = GetColIndex(strItemName)

                            ' Both lookups have a not-found value (-1 for the row, 0 for the
                            ' column), and the cell is written only when both match.
                            If intRowCount >= 0 And intColIndex > 0 Then
                                ListView1.Items(intRowCount).SubItems(intColIndex).Text = Trim(fltValxx.ToString)
                            End If
                        End If
                    Next i
                End If
            End If
            mds.Clear()
        End If

        '====================================================================================================================

        intTM = ListView1.Items.Count
        ' At this point the last item is the totals row, so its item cells receive the period
        ' totals that ReCreateListViewColum stored in each column's Tag.
        If intTM > 0 Then
            intTM = intTM - 1
            For intCol = 17 To ListView1.Columns.Count - 1
                ListView1.Items(intTM).SubItems(intCol).Text = Trim(ListView1.Columns(intCol).Tag)
            Next intCol
        End If

        ' Payment section: a blank spacer row tagged "***", a header row, one row per payment item
        ' with a nonzero total, and a grand total row. Every row is padded to the column count so
        ' later access by index stays in range.
        If ListView1.Items.Count > 0 Then
            fltDayVal = 0.0

            Item = New ListViewItem
            Item.Text = " "
            For intTM = 1 To ListView1.Columns.Count - 1
                Item.SubItems.Add(" ")
            Next intTM
            Item.Tag = "***"
            ListView1.Items.Add(Item)

            Item = New ListViewItem
            Item.Text = "付款方式统计"
            Item.SubItems.Add("付款金额")
            For intTM = 2 To ListView1.Columns.Count - 1
                Item.SubItems.Add(" ")
            Next
            Item.UseItemStyleForSubItems = False
            Item.BackColor = Color.MistyRose
            Item.SubItems(1).BackColor = Color.MistyRose
            ListView1.Items.Add(Item)

            ' Groups TypeID=11 rows by item name, leaving out the item whose value already appears
            ' above as the SumPayFor column.
            sqlstr = "SELECT ItemName,Sum(DayVal) AS PaySumVal FROM TR_RepHotelDayReport WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            sqlstr = sqlstr & " AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & "'"

            sqlstr = sqlstr & " And TypeID=11 AND ItemName<>'收款项目统计Σ' GROUP BY ItemName Order By ItemName ASC"
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    intTM = mds.Tables(0).Rows.Count
                    If intTM > 0 Then
                        intTM = intTM - 1
                        For i = 0 To intTM
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) Then
                                strItemName = Trim(mds.Tables(0).Rows(i).Item("ItemName"))
                            Else
                                strItemName = ""
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("PaySumVal")) Then
                                fltValueDouble = mds.Tables(0).Rows(i).Item("PaySumVal")
                            Else
                                fltValueDouble = 0.0
                            End If
                            ' The grand total adds every item, including zero ones, which do not
                            ' change it.
                            fltDayVal = fltDayVal + fltValueDouble
                            If fltValueDouble <> 0 Then
                                Item = New ListViewItem
                                Item.Text = strItemName
                                Item.SubItems.Add(Trim(fltValueDouble.ToString))
                                For intCol = 2 To ListView1.Columns.Count - 1
                                    Item.SubItems.Add(" ")
                                Next
                                ListView1.Items.Add(Item)
                            End If

                        Next i

                        Item = New ListViewItem
                        Item.Text = "Σ合计："
                        Item.SubItems.Add(Trim(fltDayVal.ToString))
                        For intCol = 2 To ListView1.Columns.Count - 1
                            Item.SubItems.Add(" ")
                        Next
                        Item.UseItemStyleForSubItems = False
                        Item.BackColor = Color.MistyRose
                        Item.SubItems(1).BackColor = Color.MistyRose
                        ListView1.Items.Add(Item)
                    End If
                End If
                mds.Clear()
            End If
        End If


        '===================================================================================================================

        If ListView1.Items.Count > RowIndex Then
            ' Reselects the remembered row only if that index still exists after the rebuild.
            ListView1.Items.Item(RowIndex).Selected = True
        End If

        ' The chart is rebuilt from the refreshed rows.
        Call RefreshChartDisplay()

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Linear search for the first row whose trimmed text equals the given date text. The result is
    ''' set to -1 before the search, so an empty list, no match or an error all return -1. For
    ''' example, the text of the second daily row returns 1.
    ''' </summary>
    Private Function GetRowIndex(ByVal p_strDayName As String) As Integer
        On Error GoTo err_
        GetRowIndex = -1
        Dim iTotRowCount As Integer = ListView1.Items.Count

        If iTotRowCount > 0 Then
            For i As Integer = 0 To iTotRowCount - 1
                If Trim(ListView1.Items(i).Text) = p_strDayName Then
                    Return i
                End If
            Next
        End If

        Exit Function
err_:
        Err.Clear()
        Exit Function
    End Function
    ''' <summary>
    ''' Searches only the item columns, from index 17, by trimmed header text, and returns 0 when
    ''' nothing matches. 0 works as the not-found value because column 0 holds the date and is never
    ''' a target.
    ''' </summary>
    Private Function GetColIndex(ByVal p_strItemName As String) As Integer
        On Error GoTo err_
        GetColIndex = 0
        Dim iTotColCount As Integer = ListView1.Columns.Count

        If iTotColCount > 16 Then
            For i As Integer = 17 To iTotColCount - 1
                If Trim(ListView1.Columns(i).Text) = p_strItemName Then
                    Return i
                End If
            Next
        End If

        Exit Function
err_:
        Err.Clear()
        Exit Function
    End Function
    ''' <summary>
    ''' Hands ListView1, the form title and a subtitle (date range, user name, print time) to the
    ''' print settings dialog. If the dialog reports that settings were saved, header clickability
    ''' is re-read the same way as in Load.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo err_
        Dim objfrmListViewPrintSet As New frmListViewPrintSet()
        objfrmListViewPrintSet.m_objListView = ListView1
        objfrmListViewPrintSet.m_strReportTitle = Me.Text
        objfrmListViewPrintSet.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & ", 打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        objfrmListViewPrintSet.ShowDialog()
        If objfrmListViewPrintSet.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        ' The dialog was shown modally, so it is disposed explicitly once its result flag has been
        ' read.
        objfrmListViewPrintSet.Dispose()
        objfrmListViewPrintSet = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        'ESC键
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Opens or refreshes the sited-list report for the selected date, reusing an existing MDI
    ''' child of that type instead of opening a second one.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo err_

        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            If Trim(ListView1.SelectedItems(0).Text) <> "合计:" Then
                Dim datCurrent As Date
                ' Converts the row text to a Date implicitly. For rows whose text is not a date,
                ' such as the spacer or payment rows, the conversion raises an error and err_ ends
                ' the handler with nothing opened.
                datCurrent = ListView1.SelectedItems(0).Text

                Dim frm As Form

                ' The first open child of the matching type is activated, maximized and given the
                ' new date, and the handler returns.
                For Each frm In frmMain.MdiChildren
                    If TypeOf frm Is frmReportHotelSitedList Then
                        frm.Activate()
                        frm.WindowState = FormWindowState.Maximized
                        DirectCast(frm, frmReportHotelSitedList).RefreshNewHotelDay(datCurrent)
                        Exit Sub
                    End If
                Next

                ' No matching child exists, so a new one is created for the date and shown inside
                ' frmMain.
                frm = New frmReportHotelSitedList(datCurrent)
                frm.MdiParent = frmMain
                frm.Show()
                frm.WindowState = FormWindowState.Maximized

            End If
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking a row does the same as the open-detail button, including its skipping of the
    ''' totals row.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call ButtonX4_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Unless long-range queries are allowed, a start date earlier than the report server day is
    ''' moved onto that day, keeping the chosen time of day.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_

        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Redraws Chart1 from scratch. It refreshes the point lists, recreates one chart area and one
    ''' series named after the selected column, applies the type chosen in ComboBox2, and adds one
    ''' point per entry of m_points with m_pointsT as the X value.
    ''' </summary>
    Private Sub RefreshChartDisplay()
        On Error GoTo err_
        Dim intTM, intCount As Integer
        ' Must run first: it fills m_points, m_pointsT and ListView2, and sets the ListView2
        ' header that names the series below.
        GetRandomDataPoints()

        Chart1.ChartAreas.Clear()
        Chart1.ChartAreas.Add("Area1")
        Chart1.Series.Clear()
        Chart1.Series.Add(ListView2.Columns(1).Text)

        Chart1.Series(0).IsValueShownAsLabel = True
        Dim strType As String
        strType = Trim(ComboBox2.Text)

        ' Text that matches none of these names leaves the series at its default chart type.
        If strType = "柱状图" Then
            Chart1.Series(0).ChartType = SeriesChartType.Column
        ElseIf strType = "条状图" Then
            Chart1.Series(0).ChartType = SeriesChartType.Bar
        ElseIf strType = "折线图" Then
            Chart1.Series(0).ChartType = SeriesChartType.Line
        ElseIf strType = "曲线图" Then
            Chart1.Series(0).ChartType = SeriesChartType.Spline
        ElseIf strType = "区域图" Then
            Chart1.Series(0).ChartType = SeriesChartType.Area
        ElseIf strType = "饼状图" Then
            Chart1.Series(0).ChartType = SeriesChartType.Pie
        ElseIf strType = "圆环图" Then
            Chart1.Series(0).ChartType = SeriesChartType.Doughnut
        ElseIf strType = "漏斗图" Then
            Chart1.Series(0).ChartType = SeriesChartType.Funnel
        ElseIf strType = "金字塔" Then
            Chart1.Series(0).ChartType = SeriesChartType.Pyramid
        End If

        '图表统一样式
        Chart1.ChartAreas(0).ShadowColor = Color.Transparent
        Chart1.ChartAreas(0).BackColor = Color.FromArgb(209, 237, 254)
        Chart1.ChartAreas(0).BackGradientStyle =
           GradientStyle.TopBottom
        Chart1.ChartAreas(0).BackSecondaryColor = Color.White
        ' An alpha of 64 makes the axis and grid lines a translucent grey.
        Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor =
            Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor =
            Color.FromArgb(64, 64, 64, 64)

        ' One label interval per day, formatted as month-day.
        Chart1.ChartAreas(0).AxisX.Interval = 1.0
        Chart1.ChartAreas(0).AxisX.IntervalType = DateTimeIntervalType.Days
        Chart1.ChartAreas(0).AxisX.IntervalOffset = 0.0
        Chart1.ChartAreas(0).AxisX.IntervalOffsetType = DateTimeIntervalType.Days
        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MM-dd"

        intTM = m_points.Count
        ' Points are paired by index, so m_points and m_pointsT must be the same length, which
        ' GetRandomDataPoints guarantees by building them together.
        For intCount = 0 To intTM - 1
            Chart1.Series(0).Points.AddXY(m_pointsT(intCount), m_points(intCount))

        Next intCount

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reads the chart data rather than generating it. It takes the ListView1 column picked in
    ''' ComboBox1, converts each daily cell with StringToDouble, and builds new value and label
    ''' lists plus matching ListView2 rows. It returns -1.0 after swapping the lists in, or 0.0 if
    ''' nothing is selected or an error occurs; in those cases the previous lists stay in place.
    ''' </summary>
    Private Function GetRandomDataPoints() As Double
        On Error GoTo err_
        GetRandomDataPoints = 0.0
        Dim m_sngVal2 As Double = 0.0
        Dim intTotRowCount, intCount As Integer
        Dim Item As ListViewItem

        Dim m_points2 As New System.Collections.Generic.List(Of Double)
        Dim m_pointsT2 As New System.Collections.Generic.List(Of String)

        Dim strSelect2 As String
        ' ComboBox1 lists columns 1 onward in order, so combo index i maps to ListView1 column
        ' i+1; for example, the third entry (index 2) reads column 3. With no selection the value
        ' is 0 and the function exits.
        Dim intSelect As Integer = ComboBox1.SelectedIndex + 1
        strSelect2 = Trim(ComboBox1.Text)

        If intSelect < 1 Then
            Exit Function
        End If

        ListView2.Items.Clear()
        ListView2.Columns(1).Text = strSelect2
        intTotRowCount = ListView1.Items.Count
        ' Fewer than two rows means no daily data, so a single zero point with an empty label
        ' keeps the chart from being empty.
        If intTotRowCount < 2 Then
            m_points2.Add(m_sngVal2)
            m_pointsT2.Add("")
        Else
            ' Stops at the first row tagged "***" (the totals row), so only daily rows are
            ' charted; the loop bound also never reaches the last row.
            For intCount = 0 To intTotRowCount - 2
                If Trim(ListView1.Items(intCount).Tag) = "***" Then
                    Exit For
                End If
                m_sngVal2 = main_ParamList.StringToDouble(ListView1.Items(intCount).SubItems(intSelect).Text)
                m_points2.Add(m_sngVal2)
                m_pointsT2.Add(Trim(ListView1.Items(intCount).Text))
                Item = New ListViewItem
                Item.Text = ListView1.Items(intCount).Text
                Item.SubItems.Add(Trim(m_sngVal2.ToString))
                ListView2.Items.Add(Item)
            Next
        End If


        ' The old lists are cleared and replaced by the new ones, so RefreshChartDisplay sees only
        ' the current selection.
        If Not m_points Is Nothing Then
            m_points.Clear()
        End If

        If Not m_pointsT Is Nothing Then
            m_pointsT.Clear()
        End If

        m_points = m_points2
        m_pointsT = m_pointsT2

        Return -1.0
err_:
        Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' Fills ComboBox2 with the nine chart type names handled by RefreshChartDisplay and
    ''' ReSetChartType. ComboBox1 gets the headers of columns 1 onward, which is the source of the
    ''' index mapping in GetRandomDataPoints. Because this runs in Load before RefreshReport,
    ''' ComboBox1 holds only the columns that exist before any item columns are added.
    ''' </summary>
    Private Sub InitChartType()
        On Error GoTo err_
        Dim intTM, intCount As Integer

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
        ComboBox2.Text = "柱状图"

        ComboBox1.Items.Clear()
        intTM = ListView1.Columns.Count
        For intCount = 1 To intTM - 1
            ComboBox1.Items.Add(Trim(ListView1.Columns(intCount).Text))
        Next

        ' Sets the default chart column by header text. Any selection change this causes does not
        ' redraw, because m_blnIsFristRefresh is still True.
        ComboBox1.Text = "出租率%"

        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Redraws the chart for the newly chosen column from the rows already in ListView1, without
    ''' querying again.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err_
        If m_blnIsFristRefresh Then Exit Sub

        Call RefreshChartDisplay()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A type change only retypes the existing series and leaves its points as they are.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo err_
        If m_blnIsFristRefresh Then Exit Sub
        Call ReSetChartType()
        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Applies the same text-to-type mapping as RefreshChartDisplay to series 0, and only when a
    ''' series exists; the two lists of names must be kept in step.
    ''' </summary>
    Private Sub ReSetChartType()
        On Error GoTo err_
        If Chart1.Series.Count > 0 Then
            Dim strType As String
            strType = Trim(ComboBox2.Text)

            If strType = "柱状图" Then
                Chart1.Series(0).ChartType = SeriesChartType.Column
            ElseIf strType = "条状图" Then
                Chart1.Series(0).ChartType = SeriesChartType.Bar
            ElseIf strType = "折线图" Then
                Chart1.Series(0).ChartType = SeriesChartType.Line
            ElseIf strType = "曲线图" Then
                Chart1.Series(0).ChartType = SeriesChartType.Spline
            ElseIf strType = "区域图" Then
                Chart1.Series(0).ChartType = SeriesChartType.Area
            ElseIf strType = "饼状图" Then
                Chart1.Series(0).ChartType = SeriesChartType.Pie
            ElseIf strType = "圆环图" Then
                Chart1.Series(0).ChartType = SeriesChartType.Doughnut
            ElseIf strType = "漏斗图" Then
                Chart1.Series(0).ChartType = SeriesChartType.Funnel
            ElseIf strType = "金字塔" Then
                Chart1.Series(0).ChartType = SeriesChartType.Pyramid
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Resets ListView1 to the columns counted in Load. It then adds one right-aligned, 70-pixel
    ''' column for each TypeID=2, SubID&gt;0 item with a nonzero total in the date range, in
    ''' item-name order. Each new column's Tag holds that total as text, which RefreshReport later
    ''' copies into the totals row.
    ''' </summary>
    Private Sub ReCreateListViewColum()
        On Error GoTo err_
        Dim intTM, intCount, intCol As Integer
        Dim sngVal As Single
        Dim strItemName As String

        '恢复系统字段
        intTM = ListView1.Columns.Count
        If intTM > m_intColCountFix Then
            ' Removal runs from the last column down so earlier indices stay valid. For example,
            ' with 20 columns and a fixed count of 17, it removes 19, 18 and 17.
            For intCount = intTM - 1 To m_intColCountFix Step -1
                ListView1.Columns.RemoveAt(intCount)
            Next
        End If

        sqlstr = "SELECT ItemName,SUM(DayVal)AS SubDayVal FROM TR_RepHotelDayReport WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And TypeID=2 And SubID>0 GROUP BY ItemName ORDER BY ItemName ASC"
        ' mds is shared with RefreshReport, so it is cleared before this query reuses it.
        If Not mds Is Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intTM = mds.Tables(0).Rows.Count
                If intTM > 0 Then
                    intCol = m_intColCountFix
                    For intCount = 0 To intTM - 1
                        If Not IsDBNull(mds.Tables(0).Rows(intCount).Item("ItemName")) Then
                            strItemName = Trim(mds.Tables(0).Rows(intCount).Item("ItemName"))
                        Else
                            strItemName = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intCount).Item("SubDayVal")) Then
                            sngVal = mds.Tables(0).Rows(intCount).Item("SubDayVal")
                        Else
                            sngVal = 0.0
                        End If

                        ' Items with an empty name or a zero total get no column, so GetColIndex
                        ' finds no match for them and the second pass skips their cells.
                        If strItemName.Length > 0 And sngVal <> 0 Then
                            ListView1.Columns.Add(strItemName, 70, HorizontalAlignment.Right)
                            ' intCol tracks the index of the column just added, starting at the
                            ' fixed count, so the Tag lands on the new column.
                            ListView1.Columns(intCol).Tag = Trim(sngVal.ToString)
                            intCol = intCol + 1
                        End If

                    Next
                End If
            End If
        End If


        Exit Sub
err_:
        Err.Clear()
    End Sub
End Class
