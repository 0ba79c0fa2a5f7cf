' Builds three sales reports on this form from settled bills (header BillState of 2) whose
' ReckonTime falls between DateTime1 and DateTime2. RefreshReportD groups them by department and
' item type into ListView4, RefreshReportE by department, type, name and unit into ListView5, and
' RefreshReportF lists each bill item line in ListView6. All three apply the same operator and
' department filters and use the shared sqlstr and mds fields. Each computes a net column as
' amount minus rate value, appends a Linen totals row, tries to restore the earlier selection, and
' sets its own m_blnHaveRef flag only when the refresh finishes without error.
Imports HotelRoomT6.mdlDataBase
Imports DevComponents.DotNetBar

Partial Public Class frmGPDepartReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Fills ListView4 with one row per department and item type, showing quantity, amount, net
    ''' (amount minus rate value) and rate value, followed by a totals row.
    ''' </summary>
    Private Sub RefreshReportD()
        Dim dblSumCount As Double
        On Error GoTo err_RefreshReportD
        Dim dblRegValue() As Double
        Dim dblResultVal As Double
        Dim dblRateValue As Double
        Dim intSelIndex As Integer
        Dim objItem As ListViewItem
        Dim iTotal As Long, i As Long
        Dim strDept As String

        ' The code treats a returned "0" as no single department and widens the query to every
        ' department of the selected chain; any other value is appended to the SQL unquoted as a
        ' list number.
        strDept = GetDepartListNo(Trim(Me.ComboDepart.Text))
        ' The four slots are 0 for the quantity total, 1 for the amount total, 2 for the net total
        ' and 3 for the rate value total. ReDim already zeroes them, and the loop below zeroes
        ' them again.
        ReDim dblRegValue(3)
        'Get The Selected Item Index
        intSelIndex = 0
        ' The selected index is read before the list is cleared, because Clear drops the
        ' selection; it defaults to 0, so the first row is selected after the refill when nothing
        ' was selected.
        If Me.ListView4.SelectedItems.Count > 0 Then
            intSelIndex = Me.ListView4.SelectedItems.Item(0).Index
        End If
        Me.ListView4.Items.Clear()
        For i = 0 To 3
            dblRegValue(CInt(i)) = 0 'summary the value,rate value
        Next

        '=======查询实收帐单========
        sqlstr = "SELECT c.DepartName,a.ItemType,Sum(a.ItemCount)As SumCount,Round(Sum(a.ItemPrice * a.ItemCount),1) AS SumValue,Sum(a.ItemValue)AS SumRateVal"
        ' Joins bill items to their bill headers and the headers to departments, and keeps only
        ' headers whose BillState is 2.
        sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.DListNo=c.ListNo"
        ' The start bound is formatted without seconds and the end bound with seconds, so a start
        ' of 08:30:45 is sent as 08:30 and lines from 08:30:00 onward are included.
        sqlstr = sqlstr & " And b.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' Choosing the "<所有>" entry skips the operator filter; any other name is matched on
        ' TradeMan, with single quotes doubled so a name containing a quote stays inside the
        ' literal.
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.TradeMan='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        If strDept = "0" Then
            sqlstr = sqlstr & " And c.Chain_No='" & Replace(Trim(mdlPublic.main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr & " And c.ListNo=" & strDept
        End If
        ' Grouping on department and type gives one output row per pair. In SQL the amount is
        ' rounded to one decimal, and the rows are sorted by department and then type.
        sqlstr = sqlstr & " Group By c.DepartName,a.ItemType Order By c.DepartName,a.ItemType ASC"

        ' The result goes into the shared mds field, so it is only valid until the next refresh on
        ' this form runs a query.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iTotal = mds.Tables(0).Rows.Count
                If iTotal > 0 Then
                    ' After the decrement iTotal is the last row index, so the loop covers rows 0
                    ' to Count - 1. The totals row adds 1 back to show the row count.
                    iTotal -= 1
                    For i = 0 To iTotal
                        objItem = New ListViewItem
                        ' A null text column is shown as a single space so the row keeps its place
                        ' and its column alignment.
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("DepartName")) Then
                            objItem.Text = Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("DepartName")))
                        Else
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("ItemType")) Then
                            objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("ItemType"))))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '------The Sum Count------
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("SumCount")) Then
                            dblSumCount = CDbl(mds.Tables(0).Rows(CInt(i)).Item("SumCount"))
                            ' Each running total is rounded at every step (counts to one decimal, money
                            ' to the cent), so float drift such as 0.1 + 0.2 = 0.30000000000000004
                            ' shows as 0.3.
                            dblRegValue(0) = Math.Round(dblRegValue(0) + dblSumCount, 1)
                            objItem.SubItems.Add(dblSumCount.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '-----The Sum Value-----
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("SumValue")) Then
                            ' dblSumCount is reused here to hold the amount, and the net value
                            ' below is computed from it.
                            dblSumCount = CDbl(mds.Tables(0).Rows(CInt(i)).Item("SumValue"))
                            dblRegValue(1) = Math.Round(dblRegValue(1) + dblSumCount, 2)
                            objItem.SubItems.Add(dblSumCount.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '------The Rate value------
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("SumRateVal")) Then
                            ' The rate value is added to its own total, slot 3. A null rate value
                            ' is taken as 0, so that row's net equals its amount.
                            dblRateValue = CDbl(mds.Tables(0).Rows(CInt(i)).Item("SumRateVal"))
                            dblRegValue(3) = Math.Round(dblRegValue(3) + dblRateValue, 2)
                        Else
                            dblRateValue = 0
                        End If
                        '------ResultValue----------
                        dblResultVal = Math.Round(dblSumCount - dblRateValue, 2)
                        ' The net value just computed is the amount minus the rate value, rounded
                        ' to the cent. For example, an amount of 125.5 with a rate value of 12.35
                        ' gives 113.15, which is also added to slot 2.
                        dblRegValue(2) = Math.Round(dblRegValue(2) + dblResultVal, 2)
                        ' Net is added before rate value, so the column order is department, type,
                        ' quantity, amount, net, rate value.
                        objItem.SubItems.Add(dblResultVal.ToString)
                        objItem.SubItems.Add(dblRateValue.ToString)
                        Me.ListView4.Items.Add(objItem)
                    Next
                    objItem = New ListViewItem
                    ' The totals row shows the data row count in its first cell. The blank second
                    ' cell keeps the totals under the quantity, amount, net and rate value
                    ' columns.
                    objItem.Text = "合计: " & Trim((iTotal + 1).ToString) & " 条"
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(dblRegValue(0).ToString))
                    objItem.SubItems.Add(Trim(dblRegValue(1).ToString))
                    objItem.SubItems.Add(Trim(dblRegValue(2).ToString))
                    objItem.SubItems.Add(Trim(dblRegValue(3).ToString))
                    objItem.BackColor = System.Drawing.Color.Linen
                    ' With UseItemStyleForSubItems set, every cell of the totals row takes the
                    ' Linen background and not only the first cell.
                    objItem.UseItemStyleForSubItems = True
                    Me.ListView4.Items.Add(objItem)
                End If
            End If
            ' Clearing the shared dataset empties its tables once the rows have been copied into
            ' the list, so no report reads stale rows from it.
            mds.Clear()
        End If
        ' The old index is restored only if the new list is long enough. For example, if row 5 was
        ' selected and the refill yields 3 rows, nothing is selected.
        If Me.ListView4.Items.Count > intSelIndex Then
            Me.ListView4.Items.Item(intSelIndex).Selected = True
        End If
        objItem = Nothing
        ' Slot 3 belongs to this report, and slots 4 and 5 to the two below. It is set only on
        ' this success path.
        m_blnHaveRef(3) = True
        Exit Sub
' Any error ends the refresh with a message, and the list may stay partly filled with its refreshed
' flag unchanged.
err_RefreshReportD:
        objItem = Nothing
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Works like RefreshReportD but groups further by item name and unit, filling ListView5 with
    ''' one row per department, type, name and unit.
    ''' </summary>
    Private Sub RefreshReportE()
        Dim dblSumCount As Double
        On Error GoTo err_RefreshReportE
        Dim dblRegValue() As Double
        Dim dblResultVal As Double
        Dim dblRateValue As Double
        Dim intSelIndex As Integer
        Dim objItem As ListViewItem
        Dim iTotal As Long, i As Long
        Dim strDept As String

        strDept = GetDepartListNo(Trim(Me.ComboDepart.Text))
        ReDim dblRegValue(3)
        'Get The Selected Item Index
        intSelIndex = 0
        If Me.ListView5.SelectedItems.Count > 0 Then
            intSelIndex = Me.ListView5.SelectedItems.Item(0).Index
        End If
        Me.ListView5.Items.Clear()
        For i = 0 To 3
            dblRegValue(CInt(i)) = 0 'summary the value,rate value
        Next

        '=======查询实收帐单========
        sqlstr = "SELECT c.DepartName,a.ItemType,a.ItemName,a.ItemUnite,Sum(a.ItemCount)As SumCount,Round(Sum(a.ItemPrice * a.ItemCount),1)AS SumValue,Sum(a.ItemValue)AS SumRateVal"
        ' The join, the BillState, time window, operator and department filters are the same as in
        ' RefreshReportD, so the two reports cover the same bill lines at different levels of
        ' detail.
        sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.DListNo=c.ListNo"
        sqlstr = sqlstr & " And b.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.TradeMan='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        If strDept = "0" Then
            sqlstr = sqlstr & " And c.Chain_No='" & Replace(Trim(mdlPublic.main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr & " And c.ListNo=" & strDept
        End If
        ' Name and unit are in both Group By and Order By, so the same item sold under two units
        ' appears as two rows.
        sqlstr = sqlstr & " Group By c.DepartName,a.ItemType,a.ItemName,a.ItemUnite Order By c.DepartName,a.ItemType,a.ItemName,a.ItemUnite ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iTotal = mds.Tables(0).Rows.Count
                If iTotal > 0 Then
                    iTotal -= 1
                    For i = 0 To iTotal
                        objItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("DepartName")) Then
                            objItem.Text = Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("DepartName")))
                        Else
                            objItem.Text = " "
                        End If
                        ' Item name is placed before item type in the list, although the query
                        ' selects type first, so the columns follow the ListView5 layout and not
                        ' the SQL order.
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("ItemName")) Then
                            objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("ItemName"))))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("ItemType")) Then
                            objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("ItemType"))))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("ItemUnite")) Then
                            objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("ItemUnite"))))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '------The Sum Count------
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("SumCount")) Then
                            dblSumCount = CDbl(mds.Tables(0).Rows(CInt(i)).Item("SumCount"))
                            ' The totals use the same rounding as in RefreshReportD: quantity to
                            ' one decimal and money to two decimals at every step.
                            dblRegValue(0) = Math.Round(dblRegValue(0) + dblSumCount, 1)
                            objItem.SubItems.Add(dblSumCount.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '-----The Sum Value-----
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("SumValue")) Then
                            dblSumCount = CDbl(mds.Tables(0).Rows(CInt(i)).Item("SumValue"))
                            dblRegValue(1) = Math.Round(dblRegValue(1) + dblSumCount, 2)
                            objItem.SubItems.Add(dblSumCount.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '------The Rate value------
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("SumRateVal")) Then
                            dblRateValue = CDbl(mds.Tables(0).Rows(CInt(i)).Item("SumRateVal"))
                            dblRegValue(3) = Math.Round(dblRegValue(3) + dblRateValue, 2)
                        Else
                            dblRateValue = 0
                        End If
                        '------ResultValue----------
                        dblResultVal = Math.Round(dblSumCount - dblRateValue, 2)
                        dblRegValue(2) = Math.Round(dblRegValue(2) + dblResultVal, 2)
                        objItem.SubItems.Add(dblResultVal.ToString)
                        objItem.SubItems.Add(dblRateValue.ToString)
                        Me.ListView5.Items.Add(objItem)
                    Next
                    objItem = New ListViewItem
                    ' Three blank cells follow the count so the totals sit under quantity, amount,
                    ' net and rate value after the name, type and unit columns.
                    objItem.Text = "合计: " & Trim((iTotal + 1).ToString) & " 条"
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(dblRegValue(0).ToString))
                    objItem.SubItems.Add(Trim(dblRegValue(1).ToString))
                    objItem.SubItems.Add(Trim(dblRegValue(2).ToString))
                    objItem.SubItems.Add(Trim(dblRegValue(3).ToString))
                    objItem.BackColor = System.Drawing.Color.Linen
                    objItem.UseItemStyleForSubItems = True
                    Me.ListView5.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If
        If Me.ListView5.Items.Count > intSelIndex Then
            Me.ListView5.Items.Item(intSelIndex).Selected = True
        End If
        objItem = Nothing
        ' Marks ListView5 as refreshed in slot 4.
        m_blnHaveRef(4) = True
        Exit Sub
' Reached from any failing step, including the query or a failed CDbl conversion. The
' selection-restore step is skipped, so the list may show some rows and no selection.
err_RefreshReportE:
        objItem = Nothing
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Lists every matching bill item line in ListView6 without grouping, one row per line, and
    ''' adds a totals row for quantity, amount, net and rate value.
    ''' </summary>
    Private Sub RefreshReportF()
        Dim dblItemValue As Double
        On Error GoTo err_RefreshReportF
        Dim dtmTime As Date
        Dim dblRegValue() As Double
        Dim dblResultVal As Double
        Dim dblRateValue As Double
        Dim intSelIndex As Integer
        Dim objItem As ListViewItem
        Dim iTotal As Long, i As Long
        Dim strDept As String

        strDept = GetDepartListNo(Trim(Me.ComboDepart.Text))
        ReDim dblRegValue(3)
        'Get The Selected Item Index
        intSelIndex = 0
        If Me.ListView6.SelectedItems.Count > 0 Then
            intSelIndex = Me.ListView6.SelectedItems.Item(0).Index
        End If
        Me.ListView6.Items.Clear()
        For i = 0 To 3
            dblRegValue(CInt(i)) = 0 'summary the value,rate value
        Next

        '======查询实收帐单=======================================================
        sqlstr = "SELECT c.DepartName,a.ItemType,a.ItemNo,a.ItemName,a.ItemUnite,a.ItemPrice,a.ItemCount,(a.ItemPrice * a.ItemCount)AS ScoreValue,a.ItemValue,b.Bill_No,b.TableNo,a.TradeTime,a.TradeMan"
        ' There is no Group By here, so each bill item line becomes its own row, with its bill
        ' number, table, trade time and operator.
        sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.DListNo=c.ListNo"
        sqlstr = sqlstr & " And b.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.TradeMan='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        If strDept = "0" Then
            sqlstr = sqlstr & " And c.Chain_No='" & Replace(Trim(mdlPublic.main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr & " And c.ListNo=" & strDept
        End If

        '------添加排序项目------
        sqlstr = sqlstr & "Order By c.DepartName,b.Bill_No,a.ItemType,a.ItemNo,a.ItemName ASC"

        ' The rows arrive sorted by department, then bill number, item type, item number and name,
        ' so the lines of one bill stay together within a department.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iTotal = mds.Tables(0).Rows.Count
                If iTotal > 0 Then
                    iTotal -= 1
                    For i = 0 To iTotal
                        objItem = New ListViewItem
                        ' The first column is the item number, not the department, which moves to
                        ' the last column further down.
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("ItemNo")) Then
                            objItem.Text = Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("ItemNo")))
                        Else
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("ItemName")) Then
                            objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("ItemName"))))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("ItemType")) Then
                            objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("ItemType"))))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("ItemUnite")) Then
                            objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("ItemUnite"))))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("ItemPrice")) Then
                            ' The unit price is shown but not added to any total, because summing
                            ' prices across lines would not give a meaningful figure.
                            dblItemValue = CDbl(mds.Tables(0).Rows(CInt(i)).Item("ItemPrice"))
                            objItem.SubItems.Add(Trim(CStr(dblItemValue)))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("ItemCount")) Then
                            ' The single dblItemValue holds price, then quantity, then amount in
                            ' turn. Only the amount is still in it when the net value is computed
                            ' below.
                            dblItemValue = CDbl(mds.Tables(0).Rows(CInt(i)).Item("ItemCount"))
                            dblRegValue(0) = Math.Round(dblRegValue(0) + dblItemValue, 1)
                            objItem.SubItems.Add(dblItemValue.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("ScoreValue")) Then
                            ' In this report the amount is price times quantity without rounding
                            ' in SQL, unlike the grouped reports, which round the sum to one
                            ' decimal.
                            dblItemValue = CDbl(mds.Tables(0).Rows(CInt(i)).Item("ScoreValue"))
                            dblRegValue(1) = Math.Round(dblRegValue(1) + dblItemValue, 2)
                            objItem.SubItems.Add(dblItemValue.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '------The Rate value------
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("ItemValue")) Then
                            dblRateValue = CDbl(mds.Tables(0).Rows(CInt(i)).Item("ItemValue"))
                            dblRegValue(3) = Math.Round(dblRegValue(3) + dblRateValue, 2)
                        Else
                            dblRateValue = 0
                        End If
                        '------ResultValue----------
                        dblResultVal = Math.Round(dblItemValue - dblRateValue, 2)
                        ' The net value just computed uses the line amount left in dblItemValue.
                        ' For example, a price of 18 and a quantity of 2 give 36, and a rate value
                        ' of 3.6 leaves 32.4.
                        dblRegValue(2) = Math.Round(dblRegValue(2) + dblResultVal, 2)
                        objItem.SubItems.Add(dblResultVal.ToString)
                        objItem.SubItems.Add(dblRateValue.ToString)

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("Bill_No")) Then
                            objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("Bill_No"))))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("TableNo")) Then
                            objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("TableNo"))))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("TradeTime")) Then
                            ' CDate is applied to the stored value, which is then shown only to
                            ' the minute.
                            dtmTime = CDate(mds.Tables(0).Rows(CInt(i)).Item("TradeTime"))
                            objItem.SubItems.Add(dtmTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("TradeMan")) Then
                            objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("TradeMan"))))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ' Department is the last of the fourteen columns: item number, name, type,
                        ' unit, price, quantity, amount, net, rate value, bill, table, time,
                        ' operator and department.
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i)).Item("DepartName")) Then
                            objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(i)).Item("DepartName"))))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        Me.ListView6.Items.Add(objItem)

                    Next
                    objItem = New ListViewItem
                    objItem.Text = "合计: "
                    ' Unlike the other two reports, the label and the count are split across the
                    ' first two cells. The cells for type, unit and price stay blank so the totals
                    ' line up under quantity.
                    objItem.SubItems.Add(Trim((iTotal + 1).ToString) & " 条")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(dblRegValue(0).ToString))
                    objItem.SubItems.Add(Trim(dblRegValue(1).ToString))
                    objItem.SubItems.Add(Trim(dblRegValue(2).ToString))
                    objItem.SubItems.Add(Trim(dblRegValue(3).ToString))
                    ' Five trailing blanks fill the bill, table, time, operator and department
                    ' columns so the totals row has the same cell count as the data rows.
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.BackColor = System.Drawing.Color.Linen
                    objItem.UseItemStyleForSubItems = True
                    Me.ListView6.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If
        If Me.ListView6.Items.Count > intSelIndex Then
            Me.ListView6.Items.Item(intSelIndex).Selected = True
        End If
        objItem = Nothing
        ' Marks ListView6 as refreshed in slot 5. This step is skipped when the error handler
        ' runs.
        m_blnHaveRef(5) = True
        Exit Sub
' As in the other reports, an error shows its description and clears Err, so the refresh ends
' quietly after the message without leaving the error raised for the caller.
err_RefreshReportF:
        objItem = Nothing
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
End Class
