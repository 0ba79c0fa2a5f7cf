' Handles the toolbar buttons, filter controls and chart tab of the per-staff job report form. The
' query button reloads only the selected tab. The print button gives that tab's list view to a
' print-settings dialog. The detail button opens the consumption record for the order selected in
' the first list. On the chart tab, GetRandomDataPoints queries per-staff totals into ListView3,
' and RefreshChartDisplay then plots those rows. Change handlers for the filter combos check
' m_blnIsFristRefresh so that filling the controls during start-up does not trigger queries.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DotNetBarcode
Imports System.IO.Ports
Imports System.IO.StringReader
Partial Public Class frmReportUserJobTJ
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errProc

        ' All three tags are cleared first, so each tab is marked stale and the selected one is
        ' always reloaded. Tabs not selected reload later, when their own refresh runs and finds
        ' an empty tag.
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""

        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshItemList()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshItemTJ()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    Call RefreshChartDisplay()
                End If
            Case Else
        End Select

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errProc

        Dim objfrmListViewPrintSet As New frmListViewPrintSet

        With objfrmListViewPrintSet
                ' The subtitle lists the date range ("至" means "to"), the receptionist and
                ' customer-source filters, the user who prints and the current time, so the
                ' printout shows how it was filtered.
                .m_strReportSubTitle = Me.Label1.Text & " " & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 接待员:" & Trim(Me.ComboBox1.Text) & ",客源类型:" & Trim(Me.ComboBox2.Text) & ", 打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now
            objfrmListViewPrintSet.m_strReportTitle = Me.Text & "——" & Me.TabControl1.SelectedTab.Text
        End With

        ' Only the list on the visible tab is printed. Any other tab index leaves without showing
        ' the dialog, and the dialog is then not disposed.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                objfrmListViewPrintSet.m_objListView = Me.ListView1
            Case 1
                objfrmListViewPrintSet.m_objListView = Me.ListView2
            Case 2
                objfrmListViewPrintSet.m_objListView = Me.ListView3
            Case Else
                Exit Sub
        End Select

        objfrmListViewPrintSet.ShowDialog()

        ' When the dialog reports a saved layout, the column config is re-read into the list.
        ' Headers become clickable only if that read succeeds.
        If objfrmListViewPrintSet.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(objfrmListViewPrintSet.m_objListView) Then
                objfrmListViewPrintSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                objfrmListViewPrintSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If


        objfrmListViewPrintSet.Dispose()
        objfrmListViewPrintSet = Nothing

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo errProc

        Dim strOrderNo As String = ""
        Dim strChainFlag As String

        strOrderNo = ""
        strChainFlag = "0"

        ' Only the first tab carries order rows. The other tabs hold aggregated rows that have no
        ' order behind them, so nothing happens there.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If ListView1.Items.Count = 0 Then
                    Exit Sub
                End If
                If ListView1.SelectedItems.Count = 0 Then
                    Exit Sub
                End If
                ' The totals row ("合计:") has no order, so it is skipped.
                If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then
                    Exit Sub
                End If
                ' Each row stores its order number in the item Tag and its chain flag in the Tag
                ' of the first sub-item. Both are passed to ShowOrderConsume, and it is called
                ' only when an order number is present.
                strOrderNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
                strChainFlag = Trim(CStr(ListView1.SelectedItems(0).SubItems(1).Tag))

                If strOrderNo.Length > 0 Then
                    ShowOrderConsume(strOrderNo, strChainFlag, False, False, Nothing, False)
                End If
            Case Else
        End Select

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row does the same as the detail button.
        Button4_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Changing the receptionist or customer-source filter does not query. It only moves focus to
    ''' the query button, so the user confirms the reload.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
        On Error GoTo errProc

        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If

        Me.Button1.Focus()

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter acts as a shortcut for the query button, with the same tab-refresh logic.
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errProc

        ' Unless long-range searches are allowed, the start time cannot fall before the server's
        ' report day. The date part is replaced by that day and the chosen time of day is kept.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub CheckBoxX1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxX1.CheckedChanged
        ' The label follows the mode used by GetRandomDataPoints. When checked, the range filters
        ' on checkout time (ReckonTime) and only orders in state 3. Otherwise it filters on
        ' check-in time and excludes state 2.
        If Me.CheckBoxX1.Checked Then
            Me.Label1.Text = "结账日期:"
        Else
            Me.Label1.Text = "接待日期:"
        End If
    End Sub

    ''' <summary>
    ''' Fills the chart's item-type filter. "营业合计" (business total) comes first and "其他" (other)
    ''' comes last. GetRandomDataPoints treats both as special values rather than literal item
    ''' types.
    ''' </summary>
    Private Sub InitChartItemType()
        On Error GoTo errProc

        Dim i As Integer
        Dim intRows As Integer
        Dim strItemType As String

        Me.ComboBoxG1.Items.Clear()
        Me.ComboBoxG1.Items.Add("营业合计")

        ' Types defined for the current chain and types with an empty chain number are both
        ' listed. Single quotes in the chain number are doubled so they stay inside the SQL
        ' literal.
        sqlstr = "SELECT Item_Type FROM TR_Item_Type WHERE (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"

        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intRows = mds.Tables(0).Rows.Count

                If intRows > 0 Then
                    intRows = intRows - 1

                    For i = 0 To intRows
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Type")) = False Then
                            strItemType = Trim(CStr(mds.Tables(0).Rows(i)("Item_Type")))
                            ' Blank types and "其他" are never added inside the loop, so "其他"
                            ' appears exactly once, appended after the loop.
                            If strItemType = "" Then
                                strItemType = "其他"
                            End If
                            If strItemType <> "其他" Then
                                Me.ComboBoxG1.Items.Add(strItemType)
                            End If
                        End If
                    Next
                End If
            End If

            mds.Clear()
        End If
        ' "其他" is added even when the query fails or returns no rows, so the combo always offers
        ' the total and the "other" choice.
        Me.ComboBoxG1.Items.Add("其他")

        Me.ComboBoxG1.Text = "营业合计"

        Exit Sub
errProc:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Rebuilds the whole chart from scratch: it requeries the data, resets the area and series,
    ''' applies the chosen chart type and plots the rows. The "1" tag marks the chart tab as loaded
    ''' until the next query-button click clears it.
    ''' </summary>
    Private Sub RefreshChartDisplay()
        On Error GoTo errProc

        TabControl1.Tabs(2).Tag = "1"

        Call GetRandomDataPoints()

        ' Areas and series are recreated on every refresh, so repeated refreshes never stack old
        ' points or extra series.
        Me.Chart1.ChartAreas.Clear()
        Me.Chart1.ChartAreas.Add("Area1")

        Me.Chart1.Series.Clear()
        Me.Chart1.Series.Add("金额")
        Me.Chart1.Series(0).IsValueShownAsLabel = True

        ' This mapping from combo text to chart type is repeated in ReSetChartType. Both must be
        ' changed together, or the type will differ between a requery and a type-only change. Any
        ' unknown text keeps the default type of the new series.
        Select Case Trim(Me.ComboBoxG2.Text)
            Case "柱状图"
                Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
            Case "条状图"
                Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
            Case "折线图"
                Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Case "曲线图"
                Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            Case "区域图"
                Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
            Case "饼状图"
                Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
            Case "圆环图"
                Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
            Case "漏斗图"
                Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
            Case "金字塔"
                Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
            Case Else
        End Select

        Me.Chart1.ChartAreas(0).ShadowColor = Color.Transparent
        ' Alpha 64 of 255 draws the axis and grid lines as faint, semi-transparent gray.
        Me.Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(64, 64, 64, 64)
        Me.Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(64, 64, 64, 64)
        Me.Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)
        Me.Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)

        Me.Chart1.ChartAreas(0).AxisX.Interval = 1
        Me.Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Days
        Me.Chart1.ChartAreas(0).AxisX.IntervalOffset = 0
        Me.Chart1.ChartAreas(0).AxisX.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Days
        Me.Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MM-dd"

        Dim i As Integer
        Dim intRows As Integer
        Dim strItemType As String
        Dim dblItemValue As Double

        intRows = Me.ListView3.Items.Count

        ' The last row of ListView3 is the cyan totals row, so the loop stops one row early. For
        ' example, 3 staff rows plus the total give 4 items, and points are added for indexes 0 to
        ' 2. A list with a single row, or an empty one, plots nothing.
        If intRows > 1 Then
            For i = 0 To intRows - 2
                strItemType = Trim(Me.ListView3.Items(i).Text)
                ' Column 2 holds the summed amount, which becomes the Y value. The staff name in
                ' the first column becomes the X label.
                dblItemValue = main_ParamList.StringToDouble(Me.ListView3.Items(i).SubItems(2).Text)

                Me.Chart1.Series(0).Points.AddXY(strItemType, dblItemValue)
            Next
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListView3 with one row per order maker. Each row holds the summed item count and
    ''' summed item value over the current filters, followed by a totals row. It returns -1 when it
    ''' runs through and 0 when an error is trapped; RefreshChartDisplay ignores the result.
    ''' </summary>
    Private Function GetRandomDataPoints() As Double
        On Error GoTo errProc

        Dim dblItemValue As Double = 0
        Dim dblItemCount As Double = 0
        Dim dblSumCount As Double = 0
        Dim dblSumValue As Double = 0

        Dim i As Integer
        Dim intRows As Integer

        Dim lstItem As ListViewItem

        Dim strWhereItemType As String
        Dim strItemType As String

        Me.ListView3.Items.Clear()

        strWhereItemType = Trim(Me.ComboBoxG1.Text)

        mdlDataBase.sqlstr = "SELECT a.MadeMan,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Value)AS SumValue FROM TR_Order_Inform a,TR_Consume_List b"
        ' Only lines with a non-zero value count. Orders are joined to their consume lines by
        ' order number and limited to the current chain.
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " WHERE a.Order_No=b.Order_No AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND b.Item_Value<>0"

        If Me.CheckBoxX1.Checked Then
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " AND a.Order_State=3"
        Else
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " AND a.Order_State<>2"
        End If

        ' Both bounds are inclusive and compare formatted date strings. The checkbox chooses
        ' between ReckonTime and CheckInTime, in the same way as the order-state filter above.
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " AND " & If(Me.CheckBoxX1.Checked, "a.ReckonTime", "a.CheckInTime") & ">='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND " & If(Me.CheckBoxX1.Checked, "a.ReckonTime", "a.CheckInTime") & "<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        ' "其他" matches items whose type is empty or literally "其他", as InitChartItemType folds
        ' both into that choice. "营业合计" adds no type filter, so every item is summed. Any other
        ' value is matched exactly, with quotes escaped.
        If strWhereItemType = "其他" Then
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " AND (b.Item_Type='' OR b.Item_Type='其他') GROUP BY a.MadeMan ORDER BY a.MadeMan ASC"
        ElseIf strWhereItemType = "营业合计" Then
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " GROUP BY a.MadeMan ORDER BY a.MadeMan ASC"
        Else
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " AND b.Item_Type='" & Replace(strWhereItemType, "'", "''") & "' GROUP BY a.MadeMan ORDER BY a.MadeMan ASC"
        End If

        If mdlDataBase.mds IsNot Nothing Then
            mdlDataBase.mds.Clear()
        End If
        mdlDataBase.mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, True, False)

        If mdlDataBase.mds IsNot Nothing Then
            If mdlDataBase.mds.Tables.Count > 0 Then
                intRows = mdlDataBase.mds.Tables(0).Rows.Count
                If intRows > 0 Then
                    For i = 0 To intRows - 1
                        If IsDBNull(mdlDataBase.mds.Tables(0).Rows(i)("MadeMan")) = False Then
                            strItemType = Trim(CStr(mdlDataBase.mds.Tables(0).Rows(i)("MadeMan")))
                        Else
                            strItemType = ""
                        End If

                        ' A null or blank maker is shown as "其他". Rows from different blank values
                        ' stay separate lines rather than being merged.
                        If strItemType = "" Then
                            strItemType = "其他"
                        End If

                        If IsDBNull(mdlDataBase.mds.Tables(0).Rows(i)("SumCount")) = False Then
                            ' A null sum shows as 0 and is left out of the running total. For
                            ' example, counts of 5, null and 3 give row values 5, 0 and 3 and a
                            ' total of 8.
                            dblItemCount = CDbl(mdlDataBase.mds.Tables(0).Rows(i)("SumCount"))
                            dblSumCount = dblSumCount + dblItemCount
                        Else
                            dblItemCount = 0.0
                        End If

                        lstItem = New ListViewItem
                        lstItem.Text = strItemType
                        lstItem.SubItems.Add(Trim(dblItemCount.ToString))

                        If IsDBNull(mdlDataBase.mds.Tables(0).Rows(i)("SumValue")) = False Then
                            ' The same variable is reused here for the summed value, so after this
                            ' point it no longer holds the count.
                            dblItemCount = CDbl(mdlDataBase.mds.Tables(0).Rows(i)("SumValue"))
                            dblSumValue = dblSumValue + dblItemCount
                        Else
                            dblItemCount = 0.0
                        End If

                        lstItem.SubItems.Add(Trim(dblItemCount.ToString))

                        Me.ListView3.Items.Add(lstItem)
                    Next

                    ' The totals row is added only when the query returned rows.
                    ' RefreshChartDisplay relies on it being the last item, so it skips that row.
                    lstItem = New ListViewItem
                    lstItem.Text = "合计:"
                    lstItem.SubItems.Add(Trim(dblSumCount.ToString))

                    lstItem.SubItems.Add(Trim(dblSumValue.ToString))

                    lstItem.BackColor = Color.Cyan
                    lstItem.UseItemStyleForSubItems = True

                    Me.ListView3.Items.Add(lstItem)
                End If
            End If

            mdlDataBase.mds.Clear()
        End If

        Return -1

        Exit Function
errProc:
        Err.Clear()
        Return dblItemValue
    End Function

    ''' <summary>
    ''' Fills the chart-type choices. Their texts must match the cases in RefreshChartDisplay and
    ''' ReSetChartType exactly, and the column chart is the default.
    ''' </summary>
    Private Sub InitChartType()
        On Error GoTo errProc

        Me.ComboBoxG2.Items.Clear()
        Me.ComboBoxG2.Items.Add("柱状图")
        Me.ComboBoxG2.Items.Add("条状图")
        Me.ComboBoxG2.Items.Add("折线图")
        Me.ComboBoxG2.Items.Add("曲线图")
        Me.ComboBoxG2.Items.Add("区域图")
        Me.ComboBoxG2.Items.Add("饼状图")
        Me.ComboBoxG2.Items.Add("圆环图")
        Me.ComboBoxG2.Items.Add("漏斗图")
        Me.ComboBoxG2.Items.Add("金字塔")
        Me.ComboBoxG2.Text = "柱状图"

        Exit Sub
errProc:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' A new item type changes the data, so a full requery and redraw is needed. This is skipped
    ''' during first-load setup.
    ''' </summary>
    Private Sub ComboBoxG1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxG1.SelectedIndexChanged
        On Error GoTo errProc

        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If

        Call RefreshChartDisplay()

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A new chart type only restyles the existing series without querying the database again.
    ''' </summary>
    Private Sub ComboBoxG2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxG2.SelectedIndexChanged
        On Error GoTo errProc

        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If

        Call ReSetChartType()

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ReSetChartType()
        On Error GoTo errProc

        ' Before the first chart refresh there is no series to restyle, so nothing happens.
        If Me.Chart1.Series.Count > 0 Then
            Select Case Trim(Me.ComboBoxG2.Text)
                Case "柱状图"
                    Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
                Case "条状图"
                    Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
                Case "折线图"
                    Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                Case "曲线图"
                    Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
                Case "区域图"
                    Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
                Case "饼状图"
                    Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
                Case "圆环图"
                    Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
                Case "漏斗图"
                    Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
                Case "金字塔"
                    Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
                Case Else
            End Select
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub CheckBoxX3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxX3.CheckedChanged
        On Error GoTo errProc

        ' Room-date mode turns off and locks both other date modes. Unchecking CheckBoxX1 runs its
        ' handler, which rewrites the label first, so the label set here must come after those
        ' assignments.
        If Me.CheckBoxX3.Checked Then
            Me.CheckBoxX1.Checked = False
            Me.CheckBoxX2.Checked = False
            Me.CheckBoxX1.Enabled = False
            Me.CheckBoxX2.Enabled = False
            Me.Label1.Text = "住房日期:"
        Else
            ' Leaving room-date mode sets the label back from CheckBoxX1, which is always
            ' unchecked at this point because it was cleared on entry.
            Me.CheckBoxX1.Enabled = True
            Me.CheckBoxX2.Enabled = True
            If Me.CheckBoxX1.Checked Then
                Me.Label1.Text = "结账日期:"
            Else
                Me.Label1.Text = "接待日期:"
            End If
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

End Class
