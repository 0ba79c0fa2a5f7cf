' Builds a per-room-type occupancy report for the current chain over a chosen date range, shows it
' in a list with a totals row, and charts one chosen column of that list. Load sets the range,
' reads the chain's total room count, fills the chart pickers and runs the report. The report
' counts business days, queries rooms per type and sold room-nights and revenue per type, derives
' shares, occupancy and average price, then redraws the chart. The chart reads its values back out
' of the finished list, so the list must be filled first. Every routine swallows its own errors
' and exits quietly.
Imports DevComponents.Editors
Imports System.Data.OleDb
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Data.Odbc
Imports DevComponents.DotNetBar
Imports System.Threading.Thread
Imports HotelRoomT6.mdlIniFile
Imports excel = Microsoft.Office.Interop.Excel
Imports System.Management
Imports System.Data.SqlClient
Public Class frmReportRoomTypeTJ
    ''' <summary>
    ''' True until Load finishes; both picker handlers check it, so filling and presetting the
    ''' pickers in InitChartType cannot start chart work before the first report exists.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Chart Y values, one per room-type row, rebuilt by GetRandomDataPoints and kept index-paired
    ''' with m_pointsT, which holds the matching labels.
    ''' </summary>
    Private m_points As List(Of Double) = New List(Of Double) ' data
    Private m_pointsT As List(Of String) = New List(Of String)
    Private m_lngFixRoomCount As Long ' 出租率: 出租率 = 出租数 X 100 / (房间数 X 营业天数)
    ''' <summary>
    ''' Rooms per room type from the last report run. GetRandomRoomCount lookups remove each row
    ''' they match, so after a run only types with no sales rows remain.
    ''' </summary>
    Private m_mds As DataSet = New DataSet()
    Private Sub frmReportRoomTypeTJ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo line_error
        ' Runs on every close; the dataset is emptied and released with the form.
        If Not m_mds Is Nothing Then m_mds.Clear()
        m_mds.Dispose()
        m_mds = Nothing
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    Private Sub frmReportRoomTypeTJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo line_error
        If e.KeyCode = Keys.Escape Then
            ' Escape acts like the close button, but only while that button is enabled.
            If ButtonX3.Enabled = True Then ButtonX3_Click(sender, e)
        End If
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    Private Sub frmReportRoomTypeTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo line_error
        Dim str As String
        str = Today.ToString("yyyy-MM-dd")
        ' Keeps the "yyyy-MM" part and appends "-01", so the range starts on the first day of the
        ' current month.
        str = Mid(str, 1, 7) + "-01"
        DateTime1.Value = main_ParamList.StringToDate(str)
        ' Adding 23.9999 hours ends the range at 23:59:59.64 today, so the whole of today is
        ' inside it.
        DateTime2.Value = Today.Date.AddHours(23.9999)

        '刷新固定房间数
        RefreshHotelFixRoomCount()
        ' Order matters: the room count must be read before RefreshReport, which stops with a
        ' message when it is zero. The pickers must be filled before the report, so its closing
        ' chart refresh finds a selected column.
        InitChartType()
        '刷新报表显示
        RefreshReport()

        ' Column headers become clickable, and so sortable, only when ReadReportConfigSub returns
        ' True.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' From here on, changes to either picker redraw the chart.
        m_blnIsFristRefresh = False
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    '排序
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo line_error
        Dim objSort As clsListViewSort    '表头排序类
        ' The sorter is built for the clicked column, and it is told the current direction before
        ' that direction is flipped below.
        objSort = New clsListViewSort(e.Column)
        objSort.bAscending = (ListView1.Sorting = SortOrder.Ascending)    '当前点击列的排列顺序，如果是升序，改为降序；如果是降序，改为升序 
        If objSort.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ' Assigning a sorter makes the ListView sort at once. The sorter is not kept.
        ListView1.ListViewItemSorter = objSort
        ListView1.ListViewItemSorter = Nothing   '防止和以前的排序有冲突 
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    '指定对窗体大小进行调整
    Private Sub ReSizeForm()
        On Error GoTo line_error
        ' Stretches the filter box and tabs to the form's right and bottom edges. Left and top
        ' positions are kept.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    '指定控件面积增加时的响应事件
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo line_error
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        ' The small fixed margins keep the list inside the group box border.
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo line_error
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB2.Width = TabControlPanel2.ClientSize.Width - GroupBoxB2.Left
        GroupBoxB2.Height = TabControlPanel2.ClientSize.Height - GroupBoxB2.Top - 2
        GroupBoxB3.Height = GroupBoxB2.Height
        ' The chart fills GroupBoxB2 minus fixed margins. ListView2 follows GroupBoxB3, which
        ' takes GroupBoxB2's height.
        Chart1.Width = GroupBoxB2.Width - Chart1.Left - 15
        Chart1.Height = GroupBoxB2.Height - Chart1.Top - 20
        ListView2.Height = GroupBoxB3.Height - 10
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    '窗体大小变化时检查控件位置
    Private Sub frmReportRoomTypeTJ_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ReSizeForm()
    End Sub
    '获取客房日历中的可供出租间数
    Private Sub RefreshHotelFixRoomCount()
        On Error GoTo line_error
        Dim intCount As Integer
        m_lngFixRoomCount = 0
        ' Counts every room of every type for the current chain. Quotes in the chain number are
        ' doubled so it stays one SQL literal.
        sqlstr = "SELECT COUNT(a.ListNo)As RoomCount FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        ' With no result, m_lngFixRoomCount stays 0, which RefreshReport treats as "no rooms set
        ' up".
        If mds Is Nothing = True Then Exit Sub
        intCount = mds.Tables.Count
        If intCount > 0 Then
            intCount = mds.Tables(0).Rows.Count
            If intCount > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomCount")) Then
                    m_lngFixRoomCount = mds.Tables(0).Rows(0).Item("RoomCount")
                End If
            End If
        End If
        ' mds is a shared dataset reused by the next query, so it is emptied after reading.
        mds.Clear()
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Looks up the room count for one room type in m_mds and removes the matching row. The loop
    ''' runs backwards so RemoveAt does not shift rows still to be visited. Because rows are
    ''' consumed, a second call for the same type returns 0. An unmatched or empty type also returns
    ''' 0, as does any error.
    ''' </summary>
    Private Function GetRoomTypeRoomCount(ByVal p_strRoomType As String) As Long
        On Error GoTo line_error
        Dim i As Integer
        Dim lngCount As Long = 0
        Dim strRoomType As String
        If Not m_mds Is Nothing Then
            If m_mds.Tables.Count > 0 Then
                If m_mds.Tables(0).Rows.Count > 0 Then
                    For i = m_mds.Tables(0).Rows.Count - 1 To 0 Step -1
                        If IsDBNull(m_mds.Tables(0).Rows(i).Item("Room_Type")) = False Then
                            strRoomType = Trim(m_mds.Tables(0).Rows(i).Item("Room_Type"))
                            If strRoomType = p_strRoomType Then
                                If Not IsDBNull(m_mds.Tables(0).Rows(i).Item("RoomCount")) Then
                                    lngCount = CLng(m_mds.Tables(0).Rows(i).Item("RoomCount"))
                                End If
                                ' The row is removed whether or not its count was null, so each
                                ' type is counted at most once per report run.
                                m_mds.Tables(0).Rows.RemoveAt(i)
                            End If
                        End If
                    Next
                End If
            End If
        End If
        Return lngCount
line_error:
        Err.Clear()
        Return lngCount
    End Function
    '刷新报表显示
    Private Sub RefreshReport()
        On Error GoTo line_error
        Dim i As Integer
        Dim lngSelectedIndex As Integer
        Dim LvItem As ListViewItem
        Dim dblRoomTypeRoomCount As Double
        Dim dblRoomTypeFixRoomCount As Double
        Dim lngRoomCount, lngFixRoomCount As Long
        Dim lngCount As Integer = 0
        Dim dblM99, dblRoomPriceCount, dblAvgRoomPrice As Double
        Dim lngM95 As Long = 0
        Dim dblM101 As Double = 0
        Dim lngRoomTypeRoomCount As Long = 0
        Dim lngFixRoomCountB As Long = 0
        Dim strRoomType As String
        ' The waiting indicator is closed on every exit path below, including the error handler.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        lngSelectedIndex = 0
        ' Remembers the selected row so the same position can be reselected after the rebuild.
        ' Defaults to the first row.
        If ListView1.SelectedItems.Count > 0 Then
            lngSelectedIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Sorting is switched off so rows stay in query order and the totals row, added last,
        ' stays at the bottom.
        ListView1.Sorting = System.Windows.Forms.SortOrder.None
        ' With no rooms set up, the list stays empty and the chart is left as it was.
        If m_lngFixRoomCount = 0 Then
            Label6.Text = "固定房间数 = 房间数 X 营业天数 = 0"
            Label6.Refresh()
            MsgBox("当前酒店没有设置房间信息！", MsgBoxStyle.Information, "提示")
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        '得到选择日期的总间天数(统计期间房间数累加,增加或减少)
        lngFixRoomCount = 0 ' 固定总房间数：固定房间数 = 房间数 X 营业天数
        lngRoomCount = 0
        ' 固定房间数 = 房间数 X 营业天数
        sqlstr = "SELECT COUNT(ListNo)AS RoomCount FROM TR_Rephoteldaylist where Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And rowid=1"
        sqlstr += " And HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomCount")) Then
                        lngRoomCount = mds.Tables(0).Rows(0).Item("RoomCount")
                    End If
                End If
            End If
            mds.Clear()
        End If
        'm_lngFixRoomCount每天酒店拥有的总房间数，数据变化来源：房间数的增改
        'lngFixRoomCount 统计期间总的固定房间数
        lngFixRoomCount = lngRoomCount * m_lngFixRoomCount
        ' 固定房间数 = 房间数 X 营业天数
        Label6.Text = "固定房间数 = 房间数 X 营业天数 = " & Trim(lngFixRoomCount.ToString)
        ' The label is shown even when the result is 0, so the user sees why the list below stays
        ' empty.
        Label6.Refresh()
        ' Zero days (or zero rooms) would make every percentage meaningless, so the report stops
        ' here with an empty list.
        If lngFixRoomCount = 0 Then
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        ' These per-type room counts replace the previous run's m_mds and are consumed row by row
        ' by GetRoomTypeRoomCount inside the loop below.
        sqlstr = "SELECT b.Room_Type,COUNT(a.ListNo)AS RoomCount FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' "
        sqlstr += " GROUP BY b.Room_Type ORDER BY b.Room_Type ASC"
        m_mds = GetDateSet(sqlstr, True, False)
        ' Only day-list rows with BListNo>0 count as sold. This query compares date-only strings,
        ' unlike the day-count query above.
        sqlstr = "SELECT Room_Type,COUNT(Room_No)AS RoomCount,SUM(RoomPrice)AS SumPrice FROM TR_RepHotelDayList WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr += " And HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr += " And BListNo>0 GROUP BY Room_Type ORDER BY Room_Type ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    ' Each row gets the columns: type, sold room-nights, revenue, share of all
                    ' available room-nights, occupancy of that type, and average price. Any zero
                    ' is shown as a blank cell.
                    For i = 0 To lngCount
                        LvItem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) = False Then
                            strRoomType = Trim(mds.Tables(0).Rows(i).Item("Room_Type"))
                            LvItem.Text = strRoomType
                        Else
                            ' A null type looks up the empty string, which matches no type, so its
                            ' own occupancy cell stays blank.
                            strRoomType = ""
                            LvItem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("RoomCount")) = False Then
                            lngRoomTypeRoomCount = mds.Tables(0).Rows(i).Item("RoomCount")
                            ' lngM95 and dblM99 accumulate room-nights and revenue for the totals
                            ' row.
                            lngM95 += lngRoomTypeRoomCount
                        Else
                            lngRoomTypeRoomCount = 0
                        End If
                        If lngRoomTypeRoomCount = 0 Then
                            LvItem.SubItems.Add(" ")
                        Else
                            LvItem.SubItems.Add(Trim(lngRoomTypeRoomCount.ToString))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumPrice")) = False Then
                            dblRoomPriceCount = mds.Tables(0).Rows(i).Item("SumPrice")
                            dblM99 += dblRoomPriceCount
                        Else
                            dblRoomPriceCount = 0
                        End If
                        If dblRoomPriceCount = 0 Then
                            LvItem.SubItems.Add(" ")
                        Else
                            LvItem.SubItems.Add(Trim(dblRoomPriceCount.ToString))
                        End If
                        If lngFixRoomCount = 0 Then
                            dblRoomTypeFixRoomCount = 0
                        Else
                            ' Share of the whole hotel: for example, 30 rooms × 10 days = 300, and
                            ' 40 sold room-nights gives 40 × 100 / 300 = 13.33.
                            dblRoomTypeFixRoomCount = Math.Round(lngRoomTypeRoomCount * 100 / lngFixRoomCount, 2)
                        End If
                        ' The type's available room-nights are its rooms × days. For example, 5
                        ' rooms × 10 days = 50, and 40 sold gives 80 occupancy.
                        lngFixRoomCountB = GetRoomTypeRoomCount(strRoomType) * lngRoomCount
                        If lngFixRoomCountB = 0 Then
                            dblRoomTypeRoomCount = 0
                        Else
                            dblRoomTypeRoomCount = Math.Round(lngRoomTypeRoomCount * 100 / lngFixRoomCountB, 2)
                            ' Only types that have both sales rows and rooms add to dblM101. The
                            ' totals occupancy therefore excludes types with no sales.
                            dblM101 += lngFixRoomCountB
                        End If
                        If lngRoomTypeRoomCount = 0 Then
                            dblAvgRoomPrice = 0
                        Else
                            ' Average price per sold room-night, to one decimal. For example, 8000
                            ' / 40 = 200.
                            dblAvgRoomPrice = Math.Round(dblRoomPriceCount / lngRoomTypeRoomCount, 1)
                        End If
                        If dblRoomTypeFixRoomCount = 0 Then
                            LvItem.SubItems.Add(" ")
                        Else
                            LvItem.SubItems.Add(Trim(dblRoomTypeFixRoomCount.ToString))
                        End If
                        If dblRoomTypeRoomCount = 0 Then
                            LvItem.SubItems.Add(" ")
                        Else
                            LvItem.SubItems.Add(Trim(dblRoomTypeRoomCount.ToString))
                        End If
                        If dblAvgRoomPrice = 0 Then
                            LvItem.SubItems.Add(" ")
                        Else
                            LvItem.SubItems.Add(Trim(dblAvgRoomPrice.ToString))
                        End If
                        ListView1.Items.Add(LvItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        '加上合计行
        LvItem = New ListViewItem
        ' The totals row uses the same columns and blank-for-zero rule as the type rows. The chart
        ' code recognises it by this exact text.
        LvItem.Text = "合计："
        LvItem.SubItems.Add(Trim(lngM95.ToString))
        LvItem.SubItems.Add(Trim(Math.Round(dblM99, 2).ToString))
        If lngFixRoomCount = 0 Then
            dblRoomTypeFixRoomCount = 0
        Else
            ' The total share is all sold room-nights over the hotel's available room-nights,
            ' matching the per-row share column.
            dblRoomTypeFixRoomCount = Math.Round(lngM95 * 100 / lngFixRoomCount, 2)
        End If
        If dblM101 = 0 Then
            dblRoomTypeRoomCount = 0
        Else
            ' The total occupancy uses dblM101, so it can differ from the share when some types
            ' had no sales.
            dblRoomTypeRoomCount = Math.Round(lngM95 * 100 / dblM101, 2)
        End If
        If lngM95 = 0 Then
            dblAvgRoomPrice = 0
        Else
            dblAvgRoomPrice = Math.Round(dblM99 / lngM95, 1)
        End If
        If dblRoomTypeFixRoomCount = 0 Then
            LvItem.SubItems.Add(" ")
        Else
            LvItem.SubItems.Add(Trim(dblRoomTypeFixRoomCount.ToString))
        End If
        If dblRoomTypeRoomCount = 0 Then
            LvItem.SubItems.Add(" ")
        Else
            LvItem.SubItems.Add(Trim(dblRoomTypeRoomCount.ToString))
        End If
        If dblAvgRoomPrice = 0 Then
            LvItem.SubItems.Add(" ")
        Else
            LvItem.SubItems.Add(Trim(dblAvgRoomPrice.ToString))
        End If
        ' With item style applied to sub-items, the whole totals row is shaded.
        LvItem.UseItemStyleForSubItems = True
        LvItem.BackColor = Color.WhiteSmoke
        ListView1.Items.Add(LvItem)
        ' The old position is reselected only if the rebuilt list still has that many rows.
        If ListView1.Items.Count > lngSelectedIndex Then
            ListView1.Items(lngSelectedIndex).Selected = True
        End If

        ' The chart comes last because GetRandomDataPoints reads the finished ListView1.
        RefreshChartDisplay()

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
line_error:
        ' On error the indicator is still closed. The list may be only partly filled.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo line_error
        Dim setfrm As frmListViewPrintSet
        setfrm = New frmListViewPrintSet

        ' The print dialog receives the live list plus a subtitle built from the range, the
        ' current user and the print time.
        setfrm.m_objListView = ListView1
        setfrm.m_strReportTitle = Me.Text
        setfrm.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & ", 打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        setfrm.ShowDialog()
        ' If the dialog saved its settings, header clickability is re-read from the stored
        ' configuration.
        If setfrm.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        setfrm.Dispose()
        setfrm = Nothing
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    Private Sub ButtonX3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        RefreshReport()
    End Sub
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo line_error
        ' When the long-range search flag is set, the start date is not restricted.
        If main_ParamList.m_blnReportFindLongDay = True Then Exit Sub
        ' A start date earlier than m_datReportServerDay is moved to that day, keeping its time of
        ' day, by converting the rebuilt string back to a date.
        If DateTime1.Value < main_ParamList.m_datReportServerDay Then
            DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") + " " + DateTime1.Value.ToString("HH:mm:ss")
        End If
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' 刷新数据动态图表
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshChartDisplay()
        On Error GoTo line_error
        ' This must run first: it rebuilds m_points and sets ListView2's column 1 text, which
        ' names the series below.
        GetRandomDataPoints()

        ' The area and series are rebuilt on every call so points from the previous metric do not
        ' pile up.
        Chart1.ChartAreas.Clear()
        Chart1.ChartAreas.Add("Area1")
        Chart1.Series.Clear()
        Chart1.Series.Add(ListView2.Columns(1).Text)
        Chart1.Series(0).IsValueShownAsLabel = True

        Dim strChartType As String
        strChartType = Trim(ComboBox2.Text)
        ' Text that matches none of these leaves the series at its default type. This mapping
        ' repeats ReSetChartType and the two must list the same names.
        If strChartType = "柱状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        ElseIf strChartType = "条状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
        ElseIf strChartType = "折线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        ElseIf strChartType = "曲线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        ElseIf strChartType = "区域图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
        ElseIf strChartType = "饼状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
        ElseIf strChartType = "圆环图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
        ElseIf strChartType = "漏斗图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
        ElseIf strChartType = "金字塔" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        End If

        Chart1.ChartAreas(0).ShadowColor = Color.Transparent
        '设置图表的背景色 
        Chart1.ChartAreas(0).BackColor = Color.FromArgb(&HD1, &HED, &HFE)
        '设置图表背景色的渐变方式 
        Chart1.ChartAreas(0).BackGradientStyle = DataVisualization.Charting.GradientStyle.TopBottom
        '设置图表的第二背景色 
        Chart1.ChartAreas(0).BackSecondaryColor = Color.White
        '设置图表区域线条颜色 
        Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(64, 64, 64, 64)
        '设置图表区域网格颜色 
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)

        ' An interval of 1 gives every room-type category its own axis label.
        Chart1.ChartAreas(0).AxisX.Interval = 1
        'Time interval type for X-axis interval if interval is set to Auto  
        Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Days
        'X-axis interval offset 
        Chart1.ChartAreas(0).AxisX.IntervalOffset = 0
        'X-axis offset positioning mode 
        Chart1.ChartAreas(0).AxisX.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Days

        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MM-dd"

        ' X 为类型,Y为计数 
        Dim i As Integer
        Dim intCount As Integer
        intCount = m_points.Count
        ' Labels and values are paired by index. Both lists are replaced together in
        ' GetRandomDataPoints, so their counts match.
        For i = 0 To intCount - 1
            Chart1.Series(0).Points.AddXY(m_pointsT(i), m_points(i))
        Next

        Exit Sub
line_error:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' 获取数据列表
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetRandomDataPoints() As Double
        On Error GoTo line_error
        Dim dblSF As Double = 0
        Dim dblDF As Double = 0
        Dim M02 As List(Of Double) = New List(Of Double)
        Dim M02T As List(Of String) = New List(Of String)
        Dim intIndex As Integer
        Dim i, lngCount As Integer
        Dim strM01 As String
        Dim LvItem As ListViewItem

        ' ComboBox1 lists ListView1 columns from the second one, so adding 1 gives the sub-item
        ' index: combo item 0 reads sub-item 1. No selection gives 0 and skips.
        intIndex = ComboBox1.SelectedIndex + 1
        strM01 = Trim(ComboBox1.Text)
        '0为组名,<1跳过
        If intIndex < 1 Then Return dblSF

        ListView2.Items.Clear()
        ListView2.Columns(1).Text = strM01

        lngCount = ListView1.Items.Count
        ' Fewer than two rows means at most the totals row. One zero point with an empty label is
        ' charted, and ListView2 stays empty.
        If lngCount < 2 Then
            M02.Add(dblDF)
            M02T.Add("")
        Else
            ' The totals row is found by its text and left out, wherever a header sort puts it.
            For i = 0 To lngCount - 1
                If Trim(ListView1.Items(i).Text) = "合计：" Then Continue For
                If Trim(ListView1.Items(i).Text) = "已退房/临时账" Then Continue For '排除
                ' The blanks that RefreshReport writes for zeros pass through StringToDouble here.
                dblDF = main_ParamList.StringToDouble(ListView1.Items(i).SubItems(intIndex).Text)
                M02.Add(dblDF)
                M02T.Add(Trim(ListView1.Items(i).Text))

                'ListView1中的数据
                LvItem = New ListViewItem
                LvItem.Text = ListView1.Items(i).Text
                LvItem.SubItems.Add(Trim(dblDF.ToString))
                ListView2.Items.Add(LvItem)

            Next
        End If
        ' The old lists are emptied and then replaced, not refilled.
        If Not m_points Is Nothing Then m_points.Clear()
        If Not m_pointsT Is Nothing Then m_pointsT.Clear()
        m_points = M02
        m_pointsT = M02T
        Return -1
line_error:
        Err.Clear()
        Return dblSF
    End Function
    ''' <summary>
    ''' Fills the chart-type picker and the metric picker. ComboBox1 mirrors ListView1's columns
    ''' from the second onward, so its indices line up with GetRandomDataPoints.
    ''' </summary>
    Private Sub InitChartType()
        On Error GoTo line_error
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
        ' Preset chart type; RefreshChartDisplay maps this text to a column chart.
        ComboBox2.Text = "柱状图"

        Dim i, intCount As Integer
        ComboBox1.Items.Clear()
        intCount = ListView1.Columns.Count
        For i = 1 To intCount - 1
            ComboBox1.Items.Add(Trim(ListView1.Columns(i).Text))
        Next
        ComboBox1.Text = "出租率%"
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo line_error
        ' During Load the report itself draws the chart, so picker changes are ignored.
        If m_blnIsFristRefresh = True Then Exit Sub
        RefreshChartDisplay()
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo line_error
        If m_blnIsFristRefresh = True Then Exit Sub
        ' Only the chart type of the existing series changes. The data is not reread.
        ReSetChartType()
        Exit Sub
line_error:
        Err.Clear()
    End Sub
    Private Sub ReSetChartType()
        On Error GoTo line_error
        ' There is no series to change before the first chart is drawn.
        If Chart1.Series.Count <= 0 Then Exit Sub
        Dim strChartType As String
        strChartType = Trim(ComboBox2.Text)
        If strChartType = "柱状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        ElseIf strChartType = "条状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
        ElseIf strChartType = "折线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        ElseIf strChartType = "曲线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        ElseIf strChartType = "区域图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
        ElseIf strChartType = "饼状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
        ElseIf strChartType = "圆环图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
        ElseIf strChartType = "漏斗图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
        ElseIf strChartType = "金字塔" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        End If
        Exit Sub
line_error:
        Err.Clear()
    End Sub
End Class
