' Builds three order-item reports on a tabbed form by querying the bill header and bill item
' tables and filling one ListView per tab. The tab-change handler loads each tab only the first
' time it is shown, and uses the tab's Tag as an "already loaded" mark. Each report routine reads
' the same shared filters: the two date pickers, the five order-state check boxes and the search
' text box. It builds a SQL string in the shared sqlstr field, fetches rows into the shared mds
' dataset through GetDateSet, then appends one highlighted total row.
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Management
Imports DevComponents.DotNetBar

Partial Public Class frmWXReportItemTJ
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' While True, the tab-change handler returns at once, so switching tabs loads no report.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean                            '是否第一次刷新

    ''' <summary>
    ''' The tab-change handler enables this button only on tabs 0 and 3 and disables it on every
    ''' other tab.
    ''' </summary>
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Sets the shared controls for the selected tab and loads that tab's report only when its Tag
    ''' is still empty. Tabs 0 to 6 call RefreshReportE, A, B, C, D, F and G, in that order.
    ''' </summary>
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo errProc
        ' This guard runs before any control state changes, so Button2 and GroupBox2 keep their
        ' old state while it is set.
        If m_blnIsFristRefresh = True Then Exit Sub

        Select Case TabControl1.SelectedTabIndex
            Case 0
                Button2.Enabled = True
                GroupBox2.Enabled = True
                ' An empty Tag means the tab has not been loaded, or that its last load failed.
                ' Each refresh routine sets the Tag to "1" itself.
                If TabControl1.Tabs(0).Tag = "" Then RefreshReportE()
            Case 1
                Button2.Enabled = False
                GroupBox2.Enabled = True
                If TabControl1.Tabs(1).Tag = "" Then RefreshReportA()
            Case 2
                Button2.Enabled = False
                GroupBox2.Enabled = True
                If TabControl1.Tabs(2).Tag = "" Then RefreshReportB()
            Case 3
                Button2.Enabled = True
                GroupBox2.Enabled = True
                If TabControl1.Tabs(3).Tag = "" Then RefreshReportC()
            Case 4
                Button2.Enabled = False
                GroupBox2.Enabled = True
                If TabControl1.Tabs(4).Tag = "" Then RefreshReportD()
            Case 5
                Button2.Enabled = False
                GroupBox2.Enabled = True
                If TabControl1.Tabs(5).Tag = "" Then RefreshReportF()
            Case 6
                Button2.Enabled = False
                ' Tab 6 is the only tab that disables GroupBox2, so its filters cannot be changed
                ' there.
                GroupBox2.Enabled = False
                If TabControl1.Tabs(6).Tag = "" Then RefreshReportG()
        End Select
        '------------------------------------------------
        Exit Sub
' An error here is cleared without a message, so the user sees only a tab that did not load.
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListView1 with one row per wxitemtype, giving the summed quantity and summed
    ''' price×quantity, then a total row. The previously selected row index is selected again if the
    ''' new list is long enough. With no prior selection the index defaults to 0, so the first row
    ''' is selected.
    ''' </summary>
    Private Sub RefreshReportA()
        On Error GoTo errProc
        Dim lstItem As System.Windows.Forms.ListViewItem
        Dim lngN As Int64
        Dim intI As Int64, intJ As Int64
        Dim dblTemp As Double, dblSumA(1) As Double
        Dim intN As Integer = 0

        ' Only the index is kept, not the row's content, so after a reload the same position may
        ' hold a different item type.
        If ListView1.SelectedItems.Count > 0 Then intN = ListView1.SelectedItems(0).Index    '记住原来的选择位置
        ListView1.Items.Clear()
        ' dblSumA(0) sums quantities and dblSumA(1) sums values for the total row. Both are reset
        ' on every refresh.
        For intJ = 0 To 1
            dblSumA(intJ) = 0
        Next intJ
        ' The tab is marked as loaded before the query runs. If no status is ticked, it stays
        ' marked with an empty list, and it will not reload when the tab is shown again. On an
        ' error the mark is cleared so the tab loads again on its next visit.
        TabControl1.Tabs(1).Tag = "1"

        '-----------订单状态-----------------------
        Dim strK As String = ""
        ' Each ticked box adds " OR b.BillState=n". For example, boxes 1 and 3 give " OR
        ' b.BillState=0 OR b.BillState=2".
        If CheckBox1.Checked Then strK &= " OR b.BillState=0"
        If CheckBox2.Checked Then strK &= " OR b.BillState=1"
        If CheckBox3.Checked Then strK &= " OR b.BillState=2"
        If CheckBox4.Checked Then strK &= " OR b.BillState=3"
        If CheckBox5.Checked Then strK &= " OR b.BillState=4"
        '------------------------------------------
        If strK.Length > 8 Then
            ' Mid from position 4 drops the leading " OR". The example above becomes "
            ' b.BillState=0 OR b.BillState=2". One clause is 17 characters long, so the length
            ' test above passes whenever any box is ticked.
            strK = Mid(strK, 4)
        Else
            strK = ""
            ' This early return also skips restoring the selection, so the list is left empty with
            ' nothing selected.
            Exit Sub
        End If

        '----------------------------------
        sqlstr = "SELECT a.wxitemtype,SUM(a.Item_Count)AS SumCount,Sum(a.Item_Price * a.Item_Count)AS SumValue FROM WX_Bill_Item a,WX_Bill_Inform b Where a.Bill_No=b.Bill_No And b.DListNo=0"
        '------按时间段--------------
        sqlstr &= " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        '-------按订单状态---------------
        If strK.Length > 10 Then
            ' After trimming, one clause is still 14 characters long, so this test passes whenever
            ' a state was ticked. The clauses are wrapped in brackets so that their ORs do not
            ' escape the surrounding ANDs.
            sqlstr &= " And (" & strK & ")"
        End If
        ' Empty or blank search text adds no filter. Otherwise one text is matched against many
        ' columns at once.
        Dim strT As String = Trim(TextBox1.Text)
        If strT.Length > 0 Then
            ' Single quotes are doubled so the text stays inside the quoted SQL literals it is
            ' placed in.
            strT = strT.Replace("'", "''")
            ' Bill number, people, phone, item type and item number must match exactly. Address
            ' and item name match as substrings through LIKE '%text%'.
            sqlstr &= " And (b.Bill_No='" & strT & "' Or b.FinishMan='" & strT & "' Or b.SendOutMan='" & strT & "' Or b.ReceiveMan='" & strT & "' Or b.ReceiveTel='" & strT & "' Or b.ReceiveAddr Like '%" & strT & "%'"    '过滤条件
            sqlstr &= " Or a.wxitemtype='" & strT & "' Or a.Item_No='" & strT & "' Or a.Item_Name LIKE '%" & strT & "%')"
        End If
        ' Grouping by item type alone gives one row per type. Rows with a NULL type collapse into
        ' one group, which is shown as a blank cell below.
        sqlstr &= " Group By a.wxitemtype" & " Order By a.wxitemtype" & " ASC"   '排序条件
        '---------------------------------
        mds = GetDateSet(sqlstr, True, False)
        ' mds and sqlstr are not declared in these routines, so other code that uses them sees the
        ' values left by the last refresh.
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' lngN holds the row count here and is reused as the last row index below. The
                ' total row adds 1 back.
                lngN = mds.Tables(0).Rows.Count
                If lngN > 0 Then
                    lngN = lngN - 1
                    For intI = 0 To lngN
                        lstItem = New System.Windows.Forms.ListViewItem
                        '第一列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("wxitemtype")) Then '货物分类
                            ' Trim takes the DBNull-checked field value and yields a string,
                            ' removing padding from fixed-width columns.
                            lstItem.Text = Trim(mds.Tables(0).Rows(intI).Item("wxitemtype"))
                        Else
                            ' A single space is used instead of an empty string for NULL cells,
                            ' which keeps the column count fixed for every row.
                            lstItem.Text = " "
                        End If
                        '第二列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("SumCount")) Then
                            ' A NULL sum adds nothing to the total and is shown as a blank cell.
                            dblTemp = mds.Tables(0).Rows(intI).Item("SumCount")
                            dblSumA(0) = dblSumA(0) + dblTemp
                            lstItem.SubItems.Add(dblTemp.ToString)
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第三列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("SumValue")) Then
                            dblTemp = mds.Tables(0).Rows(intI).Item("SumValue")
                            dblSumA(1) = dblSumA(1) + dblTemp
                            lstItem.SubItems.Add(dblTemp.ToString)
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '----------------------
                        ListView1.Items.Add(lstItem)
                    Next intI
                    '--统计--
                    lstItem = New System.Windows.Forms.ListViewItem
                    ' With 3 data rows, lngN is 2 and the label reads "合计: 3 条". The two sums are
                    ' placed under the quantity and value columns.
                    lstItem.Text = "合计: " & Trim((lngN + 1).ToString) & " 条"
                    lstItem.SubItems.Add(Trim(dblSumA(0).ToString))
                    lstItem.SubItems.Add(Trim(dblSumA(1).ToString))
                    '设置背景颜色
                    lstItem.BackColor = System.Drawing.Color.Linen
                    ' The total row's Linen background then also covers its sub-items, which marks
                    ' it apart from the data rows.
                    lstItem.UseItemStyleForSubItems = True '应用ITEM样式到子项
                    ListView1.Items.Add(lstItem)
                End If
            End If
            ' The dataset is emptied once its rows have been copied into the ListView. The
            ' ListView holds the only copy of the report afterwards.
            mds.Clear()
        End If
        '---------------------------------
        If ListView1.Items.Count > intN Then ListView1.Items.Item(intN).Selected = True    '回到原来的选择位置
        lstItem = Nothing
        Exit Sub
errProc:
        lstItem = Nothing
        ' Clearing the mark lets the tab-change handler retry this report the next time tab 1 is
        ' selected.
        TabControl1.Tabs(1).Tag = ""
        ' The error text is shown in a box. The list keeps any rows it had added before the
        ' failure.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same flow as RefreshReportA, but grouped per item, and it fills ListView2 on tab 2 with six
    ''' columns: number, name, type, unit, summed quantity and summed value.
    ''' </summary>
    Private Sub RefreshReportB()
        On Error GoTo errProc
        Dim lstItem As System.Windows.Forms.ListViewItem
        Dim lngN As Int64
        Dim intI As Int64, intJ As Int64
        Dim dblTemp As Double, dblSumA(1) As Double
        Dim intN As Integer = 0

        If ListView2.SelectedItems.Count > 0 Then intN = ListView2.SelectedItems(0).Index    '记住原来的选择位置
        ListView2.Items.Clear()
        For intJ = 0 To 1
            dblSumA(intJ) = 0
        Next intJ
        ' The load mark is set before the checks, so a return with no state ticked still counts as
        ' loaded.
        TabControl1.Tabs(2).Tag = "1"

        '-----------订单状态-----------------------
        Dim strK As String = ""
        If CheckBox1.Checked Then strK &= " OR b.BillState=0"
        If CheckBox2.Checked Then strK &= " OR b.BillState=1"
        If CheckBox3.Checked Then strK &= " OR b.BillState=2"
        If CheckBox4.Checked Then strK &= " OR b.BillState=3"
        If CheckBox5.Checked Then strK &= " OR b.BillState=4"
        '----------------------------------
        If strK.Length > 8 Then
            ' The same leading " OR" removal as in RefreshReportA. With one box ticked the result
            ' is " b.BillState=n".
            strK = Mid(strK, 4)
        Else
            strK = ""
            Exit Sub
        End If

        '----------------------------------
        sqlstr = "SELECT a.Item_No,a.Item_Name,a.wxitemtype,a.Item_Unite,SUM(a.Item_Count)AS SumCount,Sum(a.Item_Price * a.Item_Count)AS SumValue FROM WX_Bill_Item a,WX_Bill_Inform b Where a.Bill_No=b.Bill_No And b.DListNo=0"
        '------按时间段--------------
        sqlstr &= " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        '-------按订单状态---------------
        If strK.Length > 10 Then
            ' The bracketed OR list limits rows to the ticked states, and the date range and
            ' search filter still apply.
            sqlstr &= " And (" & strK & ")"
        End If
        Dim strT As String = Trim(TextBox1.Text)
        If strT.Length > 0 Then
            strT = strT.Replace("'", "''")
            sqlstr &= " And (b.Bill_No='" & strT & "' Or b.FinishMan='" & strT & "' Or b.SendOutMan='" & strT & "' Or b.ReceiveMan='" & strT & "' Or b.ReceiveTel='" & strT & "' Or b.ReceiveAddr Like '%" & strT & "%'"    '过滤条件
            sqlstr &= " Or a.wxitemtype='" & strT & "' Or a.Item_No='" & strT & "' Or a.Item_Name LIKE '%" & strT & "%')"
        End If
        ' Grouping uses all four descriptive columns, so one Item_No with two different names or
        ' units appears as two rows.
        sqlstr &= " Group By a.Item_No,a.Item_Name,a.wxitemtype,a.Item_Unite" & " Order By a.Item_No" & " ASC"   '排序条件
        '---------------------------------
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngN = mds.Tables(0).Rows.Count
                If lngN > 0 Then
                    lngN = lngN - 1
                    For intI = 0 To lngN
                        lstItem = New System.Windows.Forms.ListViewItem
                        '第一列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Item_No")) Then
                            lstItem.Text = Trim(mds.Tables(0).Rows(intI).Item("Item_No"))
                        Else
                            lstItem.Text = " "
                        End If
                        '第二列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Item_Name")) Then
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Item_Name")))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第三列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("wxitemtype")) Then
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("wxitemtype")))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第四列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Item_Unite")) Then   '台，瓶，双，副，只
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Item_Unite")))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第五列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("SumCount")) Then
                            dblTemp = mds.Tables(0).Rows(intI).Item("SumCount")
                            dblSumA(0) = dblSumA(0) + dblTemp
                            lstItem.SubItems.Add(dblTemp.ToString)
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第六列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("SumValue")) Then
                            dblTemp = mds.Tables(0).Rows(intI).Item("SumValue")
                            dblSumA(1) = dblSumA(1) + dblTemp
                            lstItem.SubItems.Add(dblTemp.ToString)
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '----------------------
                        ListView2.Items.Add(lstItem)
                    Next intI
                    '--统计--
                    lstItem = New System.Windows.Forms.ListViewItem
                    ' Three blank sub-items fill the name, type and unit columns. This keeps the
                    ' two sums under the fifth and sixth columns.
                    lstItem.Text = "合计: " & Trim((lngN + 1).ToString) & " 条"
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(Trim(dblSumA(0).ToString))
                    lstItem.SubItems.Add(Trim(dblSumA(1).ToString))
                    '设置背景颜色
                    lstItem.BackColor = System.Drawing.Color.Linen
                    lstItem.UseItemStyleForSubItems = True '应用ITEM样式到子项
                    ListView2.Items.Add(lstItem)
                End If
            End If
            ' Same as in RefreshReportA: the data now lives only in ListView2.
            mds.Clear()
        End If
        '---------------------------------
        If ListView2.Items.Count > intN Then ListView2.Items.Item(intN).Selected = True    '回到原来的选择位置
        lstItem = Nothing
        Exit Sub
errProc:
        lstItem = Nothing
        ' On failure the tab is marked not loaded again, so it reloads on its next visit.
        TabControl1.Tabs(2).Tag = ""
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Lists every matching bill item line without grouping, in ListView3 on tab 3. Each row shows
    ''' item details, unit price, quantity, line value, bill and sub numbers and trade time. The
    ''' final row holds the row count and the totals of quantity and value.
    ''' </summary>
    Private Sub RefreshReportC()
        On Error GoTo errProc
        Dim lstItem As System.Windows.Forms.ListViewItem
        Dim lngN As Int64
        Dim intI As Int64, intJ As Int64
        Dim dblTemp As Double, dblSumA(1) As Double
        Dim dtmTemp As Date
        Dim intN As Integer = 0

        If ListView3.SelectedItems.Count > 0 Then intN = ListView3.SelectedItems(0).Index    '记住原来的选择位置
        ListView3.Items.Clear()
        For intJ = 0 To 1
            dblSumA(intJ) = 0
        Next intJ
        ' Tab 3 is marked loaded here, under the same rule as the other two reports.
        TabControl1.Tabs(3).Tag = "1"

        '-----------订单状态-----------------------
        Dim strK As String = ""
        If CheckBox1.Checked Then strK &= " OR b.BillState=0"
        If CheckBox2.Checked Then strK &= " OR b.BillState=1"
        If CheckBox3.Checked Then strK &= " OR b.BillState=2"
        If CheckBox4.Checked Then strK &= " OR b.BillState=3"
        If CheckBox5.Checked Then strK &= " OR b.BillState=4"
        '----------------------------------
        If strK.Length > 8 Then
            strK = Mid(strK, 4)
        Else
            strK = ""
            Exit Sub
        End If

        '----------------------------------
        sqlstr = "SELECT a.Item_No,a.Item_Name,a.wxitemtype,a.Item_Unite,a.Item_Price,a.Item_Count,(a.Item_Price * a.Item_Count)AS ItemValue,b.Bill_No,b.Sub_No,b.TradeTime FROM WX_Bill_Item a,WX_Bill_Inform b Where a.Bill_No=b.Bill_No And b.DListNo=0"
        '------按时间段--------------
        sqlstr &= " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        '-------按订单状态---------------
        If strK.Length > 10 Then
            ' The state filter joins the same way as in the grouped reports, one bracketed OR
            ' list.
            sqlstr &= " And (" & strK & ")"
        End If
        Dim strT As String = Trim(TextBox1.Text)
        If strT.Length > 0 Then
            strT = strT.Replace("'", "''")
            sqlstr &= " And (b.Bill_No='" & strT & "' Or b.FinishMan='" & strT & "' Or b.SendOutMan='" & strT & "' Or b.ReceiveMan='" & strT & "' Or b.ReceiveTel='" & strT & "' Or b.ReceiveAddr Like '%" & strT & "%'"    '过滤条件
            sqlstr &= " Or a.wxitemtype='" & strT & "' Or a.Item_No='" & strT & "' Or a.Item_Name LIKE '%" & strT & "%')"
        End If
        ' No GROUP BY here, so one row comes back per item line. Lines with the same Item_No keep
        ' the order the database returns them in.
        sqlstr &= "Order By a.Item_No" & " ASC"   '排序条件
        '---------------------------------
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngN = mds.Tables(0).Rows.Count
                If lngN > 0 Then
                    lngN = lngN - 1
                    For intI = 0 To lngN
                        lstItem = New System.Windows.Forms.ListViewItem
                        '第一列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Item_No")) Then
                            lstItem.Text = Trim(mds.Tables(0).Rows(intI).Item("Item_No"))
                        Else
                            lstItem.Text = " "
                        End If
                        '第二列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Item_Name")) Then
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Item_Name")))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第三列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("wxitemtype")) Then
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("wxitemtype")))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第四列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Item_Unite")) Then   '台，瓶，双，副，只
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Item_Unite")))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第五列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Item_Price")) Then
                            dblTemp = mds.Tables(0).Rows(intI).Item("Item_Price")
                            ' Unit price is shown but not added to any total. Summing prices
                            ' across lines would not give a meaningful figure.
                            lstItem.SubItems.Add(Trim(dblTemp))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第六列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Item_Count")) Then
                            dblTemp = mds.Tables(0).Rows(intI).Item("Item_Count")
                            dblSumA(0) = dblSumA(0) + dblTemp
                            lstItem.SubItems.Add(dblTemp.ToString)
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第七列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("ItemValue")) Then
                            ' ItemValue is worked out per line in the query. For example, a price
                            ' of 2.5 with a count of 4 gives 10, which is added to the value
                            ' total.
                            dblTemp = mds.Tables(0).Rows(intI).Item("ItemValue")
                            dblSumA(1) = dblSumA(1) + dblTemp
                            lstItem.SubItems.Add(dblTemp.ToString)
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第八列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Bill_No")) Then
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Bill_No")))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第九列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Sub_No")) Then
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Sub_No")))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '第十列
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("TradeTime")) Then
                            ' Trade time is cut to minutes for display, so two lines from the same
                            ' minute look the same.
                            dtmTemp = mds.Tables(0).Rows(intI).Item("TradeTime")
                            lstItem.SubItems.Add(dtmTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '----------------------
                        ListView3.Items.Add(lstItem)
                    Next intI
                    '--统计--
                    lstItem = New System.Windows.Forms.ListViewItem
                    ' Unlike the other reports, the label and the count are in separate columns.
                    ' The count goes under the item-name column.
                    lstItem.Text = "合计: "
                    lstItem.SubItems.Add(Trim((lngN + 1).ToString) & " 条")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    ' These two sums line up under the quantity and value columns, after the
                    ' blanks for type, unit and price.
                    lstItem.SubItems.Add(Trim(dblSumA(0).ToString))
                    lstItem.SubItems.Add(Trim(dblSumA(1).ToString))
                    ' Three trailing blanks fill the bill number, sub number and time columns, so
                    ' the total row has all ten cells.
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    '设置背景颜色
                    lstItem.BackColor = System.Drawing.Color.Linen
                    lstItem.UseItemStyleForSubItems = True '应用ITEM样式到子项
                    ListView3.Items.Add(lstItem)
                End If
            End If
            mds.Clear()
        End If
        '---------------------------------
        If ListView3.Items.Count > intN Then ListView3.Items.Item(intN).Selected = True    '回到原来的选择位置
        lstItem = Nothing
        Exit Sub
errProc:
        lstItem = Nothing
        ' A failure leaves tab 3 unmarked, so the tab-change handler reloads this report the next
        ' time the tab is selected.
        TabControl1.Tabs(3).Tag = ""
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
End Class
