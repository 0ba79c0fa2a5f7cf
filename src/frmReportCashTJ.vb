' Builds a per-business-day takings report for the current chain, with one column per payment
' type, and lets the user filter it by operator, refresh it and print it. On load the form sets
' the date range, fills the operator list and then calls RefreshReport. RefreshReport runs two
' queries through the shared sqlstr/mds pair: one builds the payment-type columns, and the other
' fills one row per business day. GetPayForTypeIndex maps each payment type to its column, and a
' highlighted totals row closes the list. Most handlers trap errors with On Error and clear them
' silently, so a failed step just leaves the form as it was.
Imports DevComponents.DotNetBar

Public Class frmReportCashTJ
    ''' <summary>
    ''' Has no work beyond its error trap, so closing always goes ahead normally.
    ''' </summary>
    Private Sub frmReportCashTJ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo Err_
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape only closes the form through ButtonX3's click while that button is enabled.
    ''' </summary>
    Private Sub frmReportCashTJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo Err_
        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled = True Then
                ButtonX3_Click(sender, e)
            End If
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub frmReportCashTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo Err_
        SetFormIcon(Me)
        '
        DateTime1.Value = Date.Today
        ' Adding 23.9999 hours puts the end at 23:59:59.64 today. RefreshReport reads only the
        ' date part of DateTime2; the time part appears only in the print subtitle.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        DateTime0.Value = main_ParamList.m_datNightCheckTime
        ' InitBasicItem must run before RefreshReport, because it sets ComboBox1.Text to "<所有>",
        ' which RefreshReport reads as "no operator filter".
        InitBasicItem()
        RefreshReport()
        ' Whether a header click can sort the columns depends on the saved report configuration
        ' for this ListView.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Err_
        ' The sorter's flag comes from the current order, so the order alternates on each click:
        ' Ascending becomes Descending, and None or Descending becomes Ascending.
        Dim LvwColumnSorter As New clsListViewSort(e.Column)
        LvwColumnSorter.bAscending = (ListView1.Sorting = SortOrder.Ascending)
        If LvwColumnSorter.bAscending = True Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ' Assigning the sorter sorts the items at once. Clearing it straight after keeps it from
        ' being applied again when RefreshReport adds items later.
        ListView1.ListViewItemSorter = LvwColumnSorter
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' GroupBox1 stretches to the right edge, GroupBox2 takes the same width and the remaining
    ''' height, and the ListView sits inset 4 px and 10 px inside GroupBox2.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo Err_
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub frmReportCashTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with "&lt;所有&gt;" followed by the names of users whose group belongs to the
    ''' current chain or to the "&lt;所有&gt;" chain, in query order.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo Err_
        Dim l_intRMID As Integer
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        '清除原有的记录
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                Dim rowCount As Integer = mds.Tables(0).Rows.Count
                If rowCount > 0 Then
                    Dim i As Integer
                    For i = 0 To rowCount - 1
                        If IsDBNull(mds.Tables(0).Rows(i).Item("RMID")) = False Then
                            l_intRMID = CInt(mds.Tables(0).Rows(i).Item("RMID"))
                        Else
                            l_intRMID = 0
                        End If
                        ' The query fixes RMID at 1, so every row with a non-null name passes this
                        ' check.
                        If l_intRMID = 1 Then
                            '
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                                ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Selecting "<所有>" means RefreshReport applies no TradeUser filter.
        ComboBox1.Text = "<所有>"
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the columns and rows from scratch on every call. The wait indicator is closed both
    ''' on success and on the error path.
    ''' </summary>
    Private Sub RefreshReport()
        Dim l_dblCol46 As Double = 0
        On Error GoTo Err_
        '显示正在生成数据的字样
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后...", 0)
        '
        Dim l_dblTotal As Double = 0, l_dblValue As Double
        Dim l_lngSelectIndex As Integer, l_lngListCount As Integer
        Dim l_lngRowIndex, l_lngColIndex, l_lngColCount As Integer
        ' The selected row index is kept so the same position can be reselected after the rebuild;
        ' it falls back to row 0.
        If ListView1.SelectedItems.Count > 0 Then l_lngSelectIndex = ListView1.SelectedItems(0).Index Else l_lngSelectIndex = 0
        ListView1.Items.Clear()
        ' With Sorting set to None, rows stay in query order (ascending by day) and the totals row
        ' stays last, even after a column click.
        ListView1.Sorting = SortOrder.None
        Dim rowCount, i As Integer
        ' This is the day-boundary time. With 04:00:00, for example, a business day runs from
        ' 04:00 one day to 04:00 the next.
        Dim l_objstr As String = main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss")
        Label4.Text = "注:日期分界时间点为 " & l_objstr
        Dim l_strChinaName As String = Trim(ComboBox1.Text), l_strEndTime As String, l_strStarTime As String, l_strPayType As String
        l_strStarTime = DateTime1.Value.ToString("yyyy-MM-dd")
        l_strEndTime = DateTime2.Value.ToString("yyyy-MM-dd")
        If l_strChinaName = "<所有>" Then l_strChinaName = ""
        '
        sqlstr = "SELECT a.PayFor_Type,SUM(a.PayFor_Value)AS PayFor_Value FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.PayFor_Value<>0"
        If l_strChinaName.Length > 0 Then
            sqlstr = sqlstr & " AND a.TradeUser='" & Replace(Trim(l_strChinaName), "'", "''") & "'"
        End If
        ' Unless CheckBox1 is ticked, only rows with Credit_Flag 0 or 2 are counted.
        If CheckBox1.Checked = False Then
            sqlstr = sqlstr & " AND (a.Credit_Flag=0 OR a.Credit_Flag=2)"
        End If
        ' This query only decides which payment columns exist and fills their Tags. It uses the
        ' same boundary-shifted business days as the row query.
        sqlstr = sqlstr & " AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.TradeTime>='" & l_strStarTime & " " & l_objstr & "' AND a.TradeTime<'" & DateTime2.Value.AddDays(1).ToString("yyyy-MM-dd") & " " & l_objstr & "' GROUP BY a.PayFor_Type ORDER BY a.PayFor_Type ASC"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        ' Column layout: index 0 is the date, index 1 is cash, then one column per other payment
        ' type in query order, and the last column is the total.
        ListView1.Columns.Clear()
        ListView1.Columns.Add("营业日期", 80, HorizontalAlignment.Left)
        ListView1.Columns.Add("现金", 80, HorizontalAlignment.Right)
        ' Cash keeps index 1 even when no cash was taken, and its Tag stays "0" in that case.
        ListView1.Columns(1).Tag = "0"
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    rowCount = mds.Tables(0).Rows.Count
                    For i = 0 To rowCount - 1
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Type")) = False Then
                            l_strPayType = Trim(mds.Tables(0).Rows(i).Item("PayFor_Type"))
                        Else
                            l_strPayType = ""
                        End If
                        ' A blank or null type gets the label "其他", so it matches the header that
                        ' GetPayForTypeIndex looks for.
                        If l_strPayType = "" Then
                            l_strPayType = "其他"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Value")) = False Then
                            l_dblValue = CDbl(mds.Tables(0).Rows(i).Item("PayFor_Value"))
                        Else
                            l_dblValue = 0
                        End If
                        ' Cash only updates column 1's Tag; every other type appends its own
                        ' column, with its range total in the Tag.
                        If l_strPayType = "现金" Then
                            ListView1.Columns(1).Tag = Trim(l_dblValue.ToString)
                        Else
                            ListView1.Columns.Add(l_strPayType, 80, HorizontalAlignment.Right)
                            ListView1.Columns(ListView1.Columns.Count - 1).Tag = Trim(l_dblValue.ToString)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ListView1.Columns.Add("合计", 90, HorizontalAlignment.Right)
        ListView1.Columns(ListView1.Columns.Count - 1).Tag = "0"
        ' The column count is fixed here, and each day row later gets count-1 subitems, one per
        ' column after the date.
        l_lngColCount = ListView1.Columns.Count
        Dim listX As New ListViewItem
        ' Empty Text marks "no row started yet", so nothing is added before the first day appears.
        listX.Text = ""
        '
        sqlstr = "SELECT t.PayDay,t.PayFor_Type,SUM(t.PayFor_Value)AS PayForValue FROM ("
        ' Subtracting the boundary time, then taking the 10-character style-120 date, names the
        ' business day. With a 04:00 boundary, a trade at 02:30 on day D counts for D-1, and one
        ' at 05:00 stays on D.
        sqlstr = sqlstr & "SELECT CONVERT(CHAR(10),(a.TradeTime - '" & l_objstr & "'),120)AS PayDay,a.PayFor_Type,SUM(a.PayFor_Value)AS PayFor_Value"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.PayFor_Value<>0"
        If l_strChinaName.Length > 0 Then
            sqlstr = sqlstr & " AND a.TradeUser='" & Replace(Trim(l_strChinaName), "'", "''") & "'"
        End If
        If CheckBox1.Checked = False Then
            sqlstr = sqlstr & " AND (a.Credit_Flag=0 OR a.Credit_Flag=2)"
        End If
        l_strStarTime = DateTime1.Value.ToString("yyyy-MM-dd")
        ' Ending one day later at the boundary time takes in the whole last business day: the
        ' range D1..D2 becomes TradeTime >= D1 04:00 and < (D2+1) 04:00.
        l_strEndTime = DateTime2.Value.AddDays(1).ToString("yyyy-MM-dd")
        sqlstr = sqlstr & " AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.TradeTime>='" & l_strStarTime & " " & l_objstr & "' AND a.TradeTime<'" & l_strEndTime & " " & l_objstr & "'"
        ' The outer GROUP BY merges the per-TradeTime subtotals into one row per day and type.
        ' Ordering by day keeps each day's rows together, which the row-building loop relies on.
        sqlstr = sqlstr & " GROUP BY a.TradeTime,a.PayFor_Type) t GROUP BY t.PayDay,t.PayFor_Type ORDER BY t.PayDay,t.PayFor_Type ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    rowCount = mds.Tables(0).Rows.Count
                    Dim l_strDateT As String = ""
                    For i = 0 To rowCount - 1
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayDay")) = False Then
                            l_strStarTime = Trim(mds.Tables(0).Rows(i).Item("PayDay"))
                        Else
                            l_strStarTime = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Type")) = False Then
                            l_strPayType = Trim(mds.Tables(0).Rows(i).Item("PayFor_Type"))
                        Else
                            l_strPayType = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayForValue")) = False Then
                            l_dblValue = CDbl(mds.Tables(0).Rows(i).Item("PayForValue"))
                        Else
                            l_dblValue = 0
                        End If
                        ' A new day flushes the previous row with its running total in the last
                        ' column. It then starts a row with a blank subitem for every column and
                        ' restarts the day total at this value.
                        If l_strStarTime <> l_strDateT Then
                            If listX.Text.Length > 0 Then
                                '将数据输入到list中
                                listX.SubItems(l_lngColCount - 1).Text = Trim(l_dblCol46.ToString)
                                ListView1.Items.Add(listX)
                                l_dblTotal = l_dblTotal + l_dblCol46
                            End If
                            l_strDateT = l_strStarTime
                            listX = New ListViewItem
                            listX.Text = l_strStarTime
                            For l_lngColIndex = 1 To l_lngColCount - 1
                                listX.SubItems.Add(" ")
                            Next
                            l_dblCol46 = l_dblValue
                        Else
                            ' The day total sums every type for that day. For example, cash 100
                            ' and another type 50 give 150 in the total column.
                            l_dblCol46 = l_dblCol46 + l_dblValue
                        End If
                        l_lngColIndex = GetPayForTypeIndex(l_strPayType)
                        ' An index of 0 means no matching column, and index 0 is the date cell, so
                        ' the value is not written.
                        If l_lngColIndex > 0 Then
                            listX.SubItems(l_lngColIndex).Text = Trim(l_dblValue.ToString)
                        End If
                    Next
                    ' The last day has no following day to flush it, so it is added here.
                    If listX.Text.Length > 0 Then
                        '将数据输入到list中
                        listX.SubItems(l_lngColCount - 1).Text = Trim(l_dblCol46.ToString)
                        ListView1.Items.Add(listX)
                        l_dblTotal = l_dblTotal + l_dblCol46
                    End If
                    '
                    listX = New System.Windows.Forms.ListViewItem
                    listX.Text = "合计:"
                    ' The count is taken before the totals row is added, so that row is never
                    ' summed into itself.
                    l_lngListCount = ListView1.Items.Count
                    For l_lngColIndex = 1 To l_lngColCount - 1
                        ' Each column is summed on its own. The loop also covers the total column,
                        ' so its sum is the grand total for the range.
                        l_dblTotal = 0
                        For l_lngRowIndex = 0 To l_lngListCount - 1
                            l_dblValue = main_ParamList.StringToDouble(ListView1.Items(l_lngRowIndex).SubItems(l_lngColIndex).Text)
                            l_dblTotal = l_dblTotal + l_dblValue
                        Next
                        listX.SubItems.Add(Trim(l_dblTotal.ToString))
                    Next
                    listX.SubItems.Add(Trim(l_dblTotal.ToString))
                    listX.UseItemStyleForSubItems = True
                    ' UseItemStyleForSubItems makes the MistyRose background cover the whole
                    ' totals row.
                    listX.BackColor = System.Drawing.Color.MistyRose
                    ListView1.Items.Add(listX)
                    '
                End If
            End If
            mds.Clear()
        End If
        ' The previous selection is restored only if the rebuilt list still has that many rows.
        If ListView1.Items.Count > l_lngSelectIndex Then ListView1.Items.Item(l_lngSelectIndex).Selected = True
        '关闭等待
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
Err_:
        '关闭等待
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Searches columns 1 to Count-2, skipping the date and total columns, for a header equal to
    ''' the trimmed type. A blank type looks for "其他", and the result is 0 when nothing matches. For
    ''' example, with the columns date, cash and total, "现金" returns 1.
    ''' </summary>
    Private Function GetPayForTypeIndex(ByVal p_strPayType As String) As Integer
        On Error GoTo Err_
        Dim i As Integer
        '返回值
        GetPayForTypeIndex = 0
        '
        Dim rowCount As Integer = ListView1.Columns.Count
        p_strPayType = Trim(p_strPayType)
        If p_strPayType = "" Then
            p_strPayType = "其他"
        End If
        If rowCount > 2 Then
            For i = 1 To rowCount - 2
                If Trim(ListView1.Columns(i).Text) = p_strPayType Then
                    GetPayForTypeIndex = i
                    Exit For
                End If
            Next
        End If
        Exit Function
Err_:
        Err.Clear()
    End Function

    ''' <summary>
    ''' The print dialog gets the ListView itself plus a title and subtitle. If it saved a new
    ''' layout, header clickability is read again from the configuration.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo Err_
        Dim l_frm As New frmListViewPrintSet
        l_frm.m_objListView = ListView1
        l_frm.m_strReportTitle = Me.Text
        l_frm.m_strReportSubTitle = "登记时间:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 类型:" & Trim(ComboBox1.Text)
        l_frm.ShowDialog()
        If l_frm.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        l_frm.Dispose()
        l_frm = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX1.Click
        RefreshReport()
    End Sub

    ''' <summary>
    ''' Choosing an operator only moves focus; the report changes only when ButtonX1 runs
    ''' RefreshReport.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo Err_
        ListView1.Focus()
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo Err_
        ' Unless long-range lookups are allowed, a start earlier than the report server day is
        ' moved onto that day's date, keeping the chosen time of day.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub
End Class
