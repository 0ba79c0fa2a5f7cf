' Builds a room-revenue report for the current chain in ListView1, grouped by customer type over a
' chosen date range, and charts one chosen column in Chart1 with a copy in ListView2. Load sets
' the range, reads the room count into m_lngFixRoomCount, fills both pickers and calls
' RefreshReport. RefreshReport computes occupancy, average price and RevPer for each row and for a
' total row, then calls RefreshChartDisplay. m_blnIsFristRefresh keeps the picker handlers idle
' until Load finishes. Every handler clears its own errors, so a failure quietly ends that step.
Imports DevComponents.DotNetBar

Public Class frmReportCustomTypeTJ

    ''' <summary>
    ''' True until Load finishes. While it is set, the ComboBox1 and ComboBox2 change events do
    ''' nothing, because InitChartType changes their text before the first RefreshReport has filled
    ''' ListView1.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Values of the charted column, one per customer-type row. GetRandomDataPoints replaces the
    ''' whole list, and it always has the same length as m_pointsT.
    ''' </summary>
    Private m_points As New List(Of Double)         '图表数据
    ''' <summary>
    ''' Category labels that match m_points by index.
    ''' </summary>
    Private m_pointsT As New List(Of String)        '图表名称
    ''' <summary>
    ''' Room count of the current chain as counted by RefreshHotelFixRoomCount. RefreshReport
    ''' multiplies it by the number of business days in the range to get available room-nights. Zero
    ''' means no rooms were found, and the report is then blocked.
    ''' </summary>
    Private m_lngFixRoomCount As Long        '固定的房间数 = 房间数 * 营业天数
    '***********************************************************************
    '函 数 名：
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub frmReportCustomTypeTJ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo err_head
        Exit Sub
err_head:
        Err.Clear()
    End Sub


    '***********************************************************************
    '函 数 名：frmReportCustomTypeTJ_KeyDown
    '功能描述：按键处理
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub frmReportCustomTypeTJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_head
        ' Escape acts like the close button, but only while that button is enabled.
        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled = True Then
                ButtonX3_Click(sender, e)
            End If
        End If
        Exit Sub
err_head:
        Err.Clear()
    End Sub

    '***********************************************************************
    '函 数 名：frmReportCustomTypeTJ_Load
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub frmReportCustomTypeTJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo err_head
        Dim strDate As String
        ' Keeps the "yyyy-MM" part of today's date and appends "-01", so the range starts on the
        ' first day of the current month.
        strDate = Today.ToString("yyyy-MM-dd")
        strDate = Mid(strDate, 1, 7) & "-01"
        DateTime1.Value = main_ParamList.StringToDate(strDate)
        ' 23.9999 hours is 23:59:59 plus a fraction of a second. Formatted with HH:mm:ss in the
        ' queries, the end bound therefore covers all of today.
        DateTime2.Value = Today.Date.AddHours(23.9999)
        ' Order matters here. The room count must be known before RefreshReport runs, and
        ' ComboBox1 must hold its column choice before RefreshReport ends by drawing the chart.
        Call RefreshHotelFixRoomCount()
        Call InitChartType()
        Call RefreshReport()
        '设置listview1的排序
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' From here on, combo box changes redraw the chart.
        m_blnIsFristRefresh = False
        Exit Sub
err_head:
        Err.Clear()
    End Sub

    '***********************************************************************
    '函 数 名：ListView1_ColumnClick
    '功能描述：listview1的标题事件
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_head
        Dim lvwColumnSorter As clsListViewSort
        lvwColumnSorter = New clsListViewSort(e.Column)
        ' The sorter receives the direction currently shown, and then Sorting is flipped, so
        ' successive clicks alternate. RefreshReport resets Sorting to None, so the first click
        ' after a refresh starts from False.
        lvwColumnSorter.bAscending = (ListView1.Sorting = SortOrder.Ascending)
        If lvwColumnSorter.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ' Assigning the sorter sorts the rows once. Clearing it straight afterwards leaves no
        ' comparer attached when RefreshReport later adds rows.
        ListView1.ListViewItemSorter = lvwColumnSorter
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
err_head:
        Err.Clear()
    End Sub
    '***********************************************************************
    '函 数 名：
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub ReSizeForm()
        On Error GoTo err_head
        ' Stretches the top group box and the tab control to the right edge, and the tab control
        ' to the bottom, keeping their left and top offsets.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        Exit Sub
err_head:
        Err.Clear()
    End Sub
    '***********************************************************************
    '函 数 名：TabControlPanel1_Resize
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub TabControlPanel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo err_head
        ' The list group box fills the first tab page apart from a 2-pixel bottom margin, and the
        ' list sits inside it with small fixed margins.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
err_head:
        Err.Clear()
    End Sub
    '***********************************************************************
    '函 数 名：TabControlPanel2_Resize
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub TabControlPanel2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo err_head
        ' On the chart tab, GroupBoxB3 follows the height of GroupBoxB2, and the chart keeps 15
        ' and 20 pixel margins inside GroupBoxB2.
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB2.Width = TabControlPanel2.ClientSize.Width - GroupBoxB2.Left
        GroupBoxB2.Height = TabControlPanel2.ClientSize.Height - GroupBoxB2.Top - 2
        GroupBoxB3.Height = GroupBoxB2.Height
        Chart1.Width = GroupBoxB2.Width - Chart1.Left - 15
        Chart1.Height = GroupBoxB2.Height - Chart1.Top - 20
        ListView2.Height = GroupBoxB3.Height - 10
        Exit Sub
err_head:
        Err.Clear()
    End Sub

    '***********************************************************************
    '函 数 名：frmReportCustomTypeTJ_Resize
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub frmReportCustomTypeTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    '***********************************************************************
    '函 数 名：RefreshHotelFixRoomCount
    '功能描述：酒店的固定房间数
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub RefreshHotelFixRoomCount()
        On Error GoTo err_head

        ' Resets the count first, so a missing, null or failed result leaves zero, which
        ' RefreshReport treats as "no rooms set up".
        m_lngFixRoomCount = 0
        ' The inner join counts only rooms whose TypeListNo exists in TR_Room_Type. Single quotes
        ' in the chain number are doubled so that it stays one SQL literal.
        sqlstr = "SELECT COUNT(a.ListNo)As RoomCount FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("RoomCount")) = False Then
                        m_lngFixRoomCount = mds.Tables(0).Rows(0)("RoomCount")
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
err_head:
        Err.Clear()
    End Sub
    '***********************************************************************
    '函 数 名：RefreshReport
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub RefreshReport()
        ' Builds ListView1 in three passes: one row per customer type, one row for the checked-out
        ' and temporary-account entries, and a total row. It then redraws the chart.
        On Error GoTo err_head
        Dim dblAvgPrice As Double               '平均房价
        Dim dblRoomRate As Double               '出租率
        Dim dblRevPer As Double                 'RevPer
        Dim dblSumValue As Double               '营业金额
        Dim dblRoomScore As Double
        Dim dbl合计房费 As Double = 0
        Dim dbl合计营业金额 As Double = 0
        Dim lngSelIndex As Integer
        Dim lvwTmp As ListViewItem
        Dim lngRoomCount As Long
        Dim lngCount As Integer
        Dim lngIndex As Integer
        Dim lng已出租间数 As Long = 0
        Dim lng出租间夜数 As Long

        ' The wait indicator is closed on each exit path below, including the error handler.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        '保存当前选中的行
        lngSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            lngSelIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Clears any sort direction left by a column click, so the rows stay in the query's
        ' CustomType order.
        ListView1.Sorting = SortOrder.None
        ' Without rooms no rate can be computed, so the user is told and the report stays empty.
        If m_lngFixRoomCount = 0 Then
            Label6.Text = "固定房间数 = 房间数 X 营业天数 = 0"
            Label6.Refresh()
            MsgBox("当前酒店没有设置房间信息！", MsgBoxStyle.Information, "提示")
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If
        lngRoomCount = 0
        ' Counts the day-list rows with rowid=1 in the range; the label below treats this count as
        ' the number of business days. Both date bounds are inclusive and formatted to the second.
        sqlstr = "SELECT COUNT(ListNo)AS RoomCount FROM TR_Rephoteldaylist where Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And rowid=1"
        sqlstr = sqlstr & " And HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("RoomCount")) = False Then
                        lngRoomCount = mds.Tables(0).Rows(0)("RoomCount")
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' Turns the day count into available room-nights. For example, 31 days times 40 rooms
        ' gives 1240.
        lngRoomCount = lngRoomCount * m_lngFixRoomCount
        Label6.Text = "固定房间数 = 房间数 X 营业天数 = " & Trim(lngRoomCount.ToString)
        Label6.Refresh()
        ' If the range has no business days, the list stays empty and the chart is not redrawn.
        If lngRoomCount = 0 Then
            UcWaiterFor1.CloseWaitFor()
            Exit Sub
        End If

        ' Groups the room entries by customer type. Entries whose Room_No marks a checked-out or
        ' temporary account are left out here and reported in their own row below.
        sqlstr = "SELECT CustomType,COUNT(ListNo)AS RoomCount,SUM(TJ_RoomVal)RoomScore,SUM(TJ_SumVal)AS SumValue FROM TR_RepHotelDayList WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " AND Room_No<>'已退房' AND Room_No<>'临时帐' And HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        '分组汇总
        sqlstr = sqlstr & " GROUP BY CustomType ORDER BY CustomType ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    ' lngCount was reduced by one, so the loop runs over every returned row index.
                    For lngIndex = 0 To lngCount
                        lvwTmp = New ListViewItem
                        '客源类型 CustomType
                        If IsDBNull(mds.Tables(0).Rows(lngIndex)("CustomType")) = False Then
                            lvwTmp.Text = Trim(mds.Tables(0).Rows(lngIndex)("CustomType"))
                        Else
                            ' A null customer type still gets a row, labelled with a single space.
                            lvwTmp.Text = " "
                        End If
                        '出租间夜数 RoomCount
                        If IsDBNull(mds.Tables(0).Rows(lngIndex)("RoomCount")) = False Then
                            lng出租间夜数 = mds.Tables(0).Rows(lngIndex)("RoomCount")
                            ' Only non-null counts feed the total room-nights that the total row
                            ' uses.
                            lng已出租间数 = lng已出租间数 + lng出租间夜数
                        Else
                            lng出租间夜数 = 0
                        End If
                        ' A zero value is shown as a single space rather than 0. The same pattern
                        ' repeats for each column below.
                        If lng出租间夜数 = 0 Then
                            lvwTmp.SubItems.Add(" ")
                        Else
                            lvwTmp.SubItems.Add(Trim(lng出租间夜数.ToString))
                        End If
                        '房费收入 RoomScore
                        If IsDBNull(mds.Tables(0).Rows(lngIndex)("RoomScore")) = False Then
                            dblRoomScore = mds.Tables(0).Rows(lngIndex)("RoomScore")
                            dbl合计房费 = dbl合计房费 + dblRoomScore
                        Else
                            dblRoomScore = 0
                        End If
                        If dblRoomScore = 0 Then
                            lvwTmp.SubItems.Add(" ")
                        Else
                            lvwTmp.SubItems.Add(Trim(dblRoomScore.ToString))
                        End If
                        '营业金额  SumValue
                        If IsDBNull(mds.Tables(0).Rows(lngIndex)("SumValue")) = False Then
                            dblSumValue = mds.Tables(0).Rows(lngIndex)("SumValue")
                            dbl合计营业金额 = dbl合计营业金额 + dblSumValue
                        Else
                            dblSumValue = 0
                        End If
                        If dblSumValue = 0 Then
                            lvwTmp.SubItems.Add(" ")
                        Else
                            lvwTmp.SubItems.Add(Trim(dblSumValue.ToString))
                        End If
                        '出租率  
                        If lngRoomCount = 0 Then
                            dblRoomRate = 0
                        Else
                            ' Occupancy in percent, to one decimal: 30 room-nights out of 1240
                            ' gives 2.4.
                            dblRoomRate = Math.Round((lng出租间夜数 * 100) / lngRoomCount, 1)
                        End If
                        '平均房价
                        If lng出租间夜数 = 0 Then
                            dblAvgPrice = 0
                        Else
                            ' Average price per room-night, to one decimal: 6000 of room revenue
                            ' over 30 room-nights gives 200.0.
                            dblAvgPrice = Math.Round(dblRoomScore / lng出租间夜数, 1)
                        End If
                        'RevPer
                        dblRevPer = Math.Round(dblAvgPrice * dblRoomRate * 0.01, 1)
                        '出租率   
                        If dblRoomRate = 0 Then
                            lvwTmp.SubItems.Add(" ")
                        Else
                            lvwTmp.SubItems.Add(Trim(dblRoomRate.ToString))
                        End If
                        '平均房价
                        If dblAvgPrice = 0 Then
                            lvwTmp.SubItems.Add(" ")
                        Else
                            lvwTmp.SubItems.Add(Trim(dblAvgPrice.ToString))
                        End If
                        'RevPer
                        If dblRevPer = 0 Then
                            lvwTmp.SubItems.Add(" ")
                        Else
                            lvwTmp.SubItems.Add(Trim(dblRevPer.ToString))
                        End If
                        ' Each row has its columns in this order: customer type, room-nights, room
                        ' revenue, business amount, occupancy, average price, RevPer.
                        ' GetRandomDataPoints and ComboBox1 depend on this order.
                        ListView1.Items.Add(lvwTmp)
                    Next
                End If
            End If
            mds.Clear()
        End If


        ' Sums only the checked-out and temporary-account entries. An aggregate query without
        ' GROUP BY returns one row even when nothing matches, so this row is normally added, with
        ' blank values.
        sqlstr = "SELECT SUM(TJ_RoomVal)RoomScore,SUM(TJ_SumVal)AS SumValue FROM TR_RepHotelDayList WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " AND (Room_No='已退房' OR Room_No='临时帐') And HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    lvwTmp = New ListViewItem
                    ' GetRandomDataPoints matches this label text exactly to keep the row out of
                    ' the chart.
                    lvwTmp.Text = "已退房/临时账"
                    '出租间夜数 RoomCount
                    lvwTmp.SubItems.Add(" ")
                    '房费收入 RoomScore
                    If IsDBNull(mds.Tables(0).Rows(0)("RoomScore")) = False Then
                        dblRoomScore = mds.Tables(0).Rows(0)("RoomScore")
                        dbl合计房费 = dbl合计房费 + dblRoomScore
                    Else
                        dblRoomScore = 0
                    End If
                    If dblRoomScore = 0 Then
                        lvwTmp.SubItems.Add(" ")
                    Else
                        lvwTmp.SubItems.Add(Trim(dblRoomScore.ToString))
                    End If
                    '营业金额  SumValue
                    If IsDBNull(mds.Tables(0).Rows(0)("SumValue")) = False Then
                        dblSumValue = mds.Tables(0).Rows(0)("SumValue")
                        dbl合计营业金额 = dbl合计营业金额 + dblSumValue
                    Else
                        dblSumValue = 0
                    End If
                    If dblSumValue = 0 Then
                        lvwTmp.SubItems.Add(" ")
                    Else
                        lvwTmp.SubItems.Add(Trim(dblSumValue.ToString))
                    End If
                    ' Occupancy, average price and RevPer stay blank for this row.
                    lvwTmp.SubItems.Add(" ")
                    lvwTmp.SubItems.Add(" ")
                    lvwTmp.SubItems.Add(" ")
                    ListView1.Items.Add(lvwTmp)
                End If
            End If
            mds.Clear()
        End If



        '加一个合计项
        lvwTmp = New ListViewItem
        ' In the total row, room-nights come only from the customer-type rows, while room revenue
        ' and business amount also include the checked-out/temporary row. The total average price
        ' is therefore total room revenue over those room-nights.
        lvwTmp.Text = "合计："
        '出租间夜数 RoomCount
        lvwTmp.SubItems.Add(Trim(lng已出租间数.ToString))
        '房费收入  RoomScore
        lvwTmp.SubItems.Add(Trim(Math.Round(dbl合计房费, 2).ToString))
        '营业金额  SumValue
        lvwTmp.SubItems.Add(Trim(Math.Round(dbl合计营业金额, 2).ToString))
        '出租率  
        If lngRoomCount = 0 Then
            dblRoomRate = 0
        Else
            ' Uses the same formulas as the per-type rows, applied to the totals against the same
            ' available room-nights.
            dblRoomRate = Math.Round((lng已出租间数 * 100) / lngRoomCount, 1)
        End If
        '平均房价
        If lng已出租间数 = 0 Then
            dblAvgPrice = 0
        Else
            dblAvgPrice = Math.Round(dbl合计房费 / lng已出租间数, 1)
        End If
        'RevPer
        dblRevPer = Math.Round(dblAvgPrice * dblRoomRate * 0.01, 1)
        '出租率   
        If dblRoomRate = 0 Then
            lvwTmp.SubItems.Add(" ")
        Else
            lvwTmp.SubItems.Add(Trim(dblRoomRate.ToString))
        End If
        '平均房价
        If dblAvgPrice = 0 Then
            lvwTmp.SubItems.Add(" ")
        Else
            lvwTmp.SubItems.Add(Trim(dblAvgPrice.ToString))
        End If
        'RevPer
        If dblRevPer = 0 Then
            lvwTmp.SubItems.Add(" ")
        Else
            lvwTmp.SubItems.Add(Trim(dblRevPer.ToString))
        End If
        ListView1.Items.Add(lvwTmp)
        '还原行
        If ListView1.Items.Count > lngSelIndex Then
            ListView1.Items(lngSelIndex).Selected = True
        End If
        '刷新图表
        Call RefreshChartDisplay()
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_head:
        ' Closes the wait indicator here too, because an error skips the normal close above.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '***********************************************************************
    '函 数 名：ButtonX2_Click
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo err_head
        ' Passes the live ListView1 to the print settings dialog, with a subtitle holding the date
        ' range, the user name and the print time.
        Dim frm As New frmListViewPrintSet
        frm.m_objListView = ListView1
        frm.m_strReportTitle = Me.Text
        frm.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & ", 打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        frm.ShowDialog()
        ' If the dialog saved a configuration, it is re-read so the header clickability matches
        ' the new setting.
        If frm.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frm.Dispose()
        frm = Nothing
        Exit Sub
err_head:
        Err.Clear()
    End Sub

    '***********************************************************************
    '函 数 名：ButtonX3_Click
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub



    '***********************************************************************
    '函 数 名：ButtonX1_Click
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Rebuilds the report with the current date range.
        Call RefreshReport()
    End Sub
    '***********************************************************************
    '函 数 名：DateTime1_ValueChanged
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_head
        ' Unless long-range queries are allowed, the start date may not be earlier than
        ' m_datReportServerDay.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' Keeps the chosen time but moves the date to m_datReportServerDay. The assignment
                ' raises ValueChanged again, and that second pass no longer finds an earlier date.
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
                Exit Sub
            End If
        End If
        Exit Sub
err_head:
        Err.Clear()
    End Sub
    '***********************************************************************
    '函 数 名：RefreshChartDisplay
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub RefreshChartDisplay()
        ' Rebuilds Chart1 from scratch on each call: fresh data, one area, one series named after
        ' the chosen column, the styling, and then the points.
        On Error GoTo err_head
        Dim lngRetVal As Integer

        ' Must run first, because it fills m_points, m_pointsT and ListView2 and sets the
        ' ListView2 header that names the series below.
        Call GetRandomDataPoints()
        '生存一个区域
        Chart1.ChartAreas.Clear()
        Chart1.ChartAreas.Add("Area1")
        Chart1.Series.Clear()
        Chart1.Series.Add(ListView2.Columns(1).Text)
        Chart1.Series(0).IsValueShownAsLabel = True
        ' The text must match the ComboBox2 items added in InitChartType; unmatched text leaves
        ' the series at its default chart type. ReSetChartType holds the same mapping.
        Select Case Trim(ComboBox2.Text)
            Case "柱状图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
            Case "条状图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
            Case "折线图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Case "曲线图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            Case "区域图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
            Case "饼状图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
            Case "圆环图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
            Case "漏斗图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
            Case "金字塔"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        End Select
        Chart1.ChartAreas(0).ShadowColor = Color.Transparent
        ' The background is light blue fading to white from top to bottom, and the axis and grid
        ' lines are a semi-transparent dark grey with alpha 64.
        Chart1.ChartAreas(0).BackColor = Color.FromArgb(209, 237, 254)
        Chart1.ChartAreas(0).BackGradientStyle = DataVisualization.Charting.GradientStyle.TopBottom
        Chart1.ChartAreas(0).BackSecondaryColor = Color.White
        Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisX.Interval = 1
        Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Days
        Chart1.ChartAreas(0).AxisX.IntervalOffset = 0
        Chart1.ChartAreas(0).AxisX.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Days
        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MM-dd"
        lngRetVal = m_points.Count
        ' m_points and m_pointsT are built together, so index i is valid in both.
        For i As Integer = 0 To lngRetVal - 1
            Chart1.Series(0).Points.AddXY(m_pointsT(i), m_points(i))
        Next
        Exit Sub
err_head:
        Err.Clear()
    End Sub
    '***********************************************************************
    '函 数 名：GetRandomDataPoints
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Function GetRandomDataPoints() As Double
        ' Copies the column chosen in ComboBox1 out of ListView1 into ListView2 and into new point
        ' lists, which then replace m_points and m_pointsT. Returns -1 when the lists were
        ' replaced, and 0 when no column is chosen or an error occurs.
        On Error GoTo err_head
        Dim dblTmp As Double = 0
        Dim dblMax As Double = 0
        Dim tmpPoints As New List(Of Double)
        Dim tmpPointsT As New List(Of String)
        Dim lngRoomCount, lngIndex As Integer
        Dim lvwTmp As ListViewItem
        Dim strTmp As String

        Dim lngChartIndex As Integer
        ' ComboBox1 lists the ListView1 columns from index 1 on, so SelectedIndex + 1 is the
        ' matching sub-item index. With nothing selected the index is 0 and the method stops.
        lngChartIndex = ComboBox1.SelectedIndex + 1
        strTmp = Trim(ComboBox1.Text)
        If lngChartIndex < 1 Then
            GetRandomDataPoints = dblTmp
            Exit Function
        End If
        '刷新listview2
        ListView2.Items.Clear()
        ListView2.Columns(1).Text = strTmp
        ' The last row is treated as the total row and is skipped by stopping at Count - 2.
        lngRoomCount = ListView1.Items.Count '最后不统计"合计"
        ' With at most one row there is no data row, so a single zero point with an empty label is
        ' charted.
        If lngRoomCount < 2 Then
            tmpPoints.Add(dblMax)
            tmpPointsT.Add("")
        Else
            For lngIndex = 0 To lngRoomCount - 2
                ' The checked-out/temporary row is left out because its occupancy columns are
                ' blank.
                If Trim(ListView1.Items(lngIndex).Text) <> "已退房/临时账" Then
                    ' Cell text is converted with StringToDouble, and ListView2 shows the
                    ' converted value.
                    dblMax = main_ParamList.StringToDouble(ListView1.Items(lngIndex).SubItems(lngChartIndex).Text)
                    tmpPoints.Add(dblMax)
                    tmpPointsT.Add(Trim(ListView1.Items(lngIndex).Text))
                    lvwTmp = New ListViewItem
                    lvwTmp.Text = ListView1.Items(lngIndex).Text
                    lvwTmp.SubItems.Add(Trim(dblMax.ToString))
                    ListView2.Items.Add(lvwTmp)
                End If
            Next

        End If
        ' The new lists are swapped in only after the whole loop succeeds, so an error keeps the
        ' previous points.
        If Not m_points Is Nothing Then
            m_points.Clear()
        End If
        If Not m_pointsT Is Nothing Then
            m_pointsT.Clear()
        End If
        m_points = tmpPoints
        m_pointsT = tmpPointsT
        GetRandomDataPoints = -1
        Exit Function
err_head:
        Err.Clear()
        GetRandomDataPoints = dblTmp
    End Function
    '***********************************************************************
    '函 数 名：InitChartType
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub InitChartType()
        ' The chart-type names added here are the exact texts that RefreshChartDisplay and
        ' ReSetChartType switch on.
        On Error GoTo err_head
        Dim I As Integer
        Dim lngCount As Integer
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
        lngCount = ListView1.Columns.Count
        ' Skips column 0, the customer type label, so item k of ComboBox1 is column k + 1 of
        ' ListView1.
        For I = 1 To lngCount - 1
            ComboBox1.Items.Add(Trim(ListView1.Columns(I).Text))
        Next
        ' Selects the occupancy column by its header text, if a column has that text, so that it
        ' is charted by default.
        ComboBox1.Text = "出租率%"
        Exit Sub
err_head:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err_head
        ' During Load, RefreshReport draws the chart itself, so the events raised by InitChartType
        ' are ignored.
        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If
        Call RefreshChartDisplay()
        Exit Sub
err_head:
        Err.Clear()
    End Sub
    '***********************************************************************
    '函 数 名：ComboBox2_SelectedIndexChanged
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo err_head
        ' Ignored during Load. Afterwards a change affects only the chart type, and the existing
        ' points are kept.
        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If
        Call ReSetChartType()
        Exit Sub
err_head:
        Err.Clear()
    End Sub
    '***********************************************************************
    '函 数 名：ReSetChartType
    '功能描述：
    '输入参数：
    '返 回 值：
    '***********************************************************************
    Private Sub ReSetChartType()
        On Error GoTo err_head
        ' There is nothing to restyle before RefreshChartDisplay has created a series.
        If Chart1.Series.Count <= 0 Then
            Exit Sub
        End If
        Select Case Trim(ComboBox2.Text)
            Case "柱状图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
            Case "条状图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
            Case "折线图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Case "曲线图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            Case "区域图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
            Case "饼状图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
            Case "圆环图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
            Case "漏斗图"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
            Case "金字塔"
                Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        End Select
        Exit Sub
err_head:
        Err.Clear()
    End Sub

End Class
