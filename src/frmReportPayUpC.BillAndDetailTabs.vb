Imports System.Data.SqlClient
Partial Public Class frmReportPayUpC
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Fills ListView4 with one row per settled order (Order_State=3) in the current chain. Each
    ''' row sums that order's consumption lines for item value and paid value, and a 合计 row with
    ''' both grand totals follows. m_blnIsNewFlag decides which lines count. Any runtime error jumps
    ''' to errHandle, which clears it and leaves the list as far as it had been filled.
    ''' </summary>
    Private Sub RefreshReckBillList()
        On Error GoTo errHandle

        Dim i, j As Integer
        Dim temItem As ListViewItem
        ' tmpSumEX and tmpSumPF are running totals of SumValue and SumPayFor across all returned
        ' orders. A DBNull sum adds nothing, so orders with 100, NULL and 50 give a 合计 of 150.
        Dim tmpSumEX As Double = 0
        Dim tmpSumPF As Double = 0
        Dim tmpDate As Date

        Dim tmpStr As String
        Dim tmpValue As Double

        '选择记录
        Dim tmpIndex As Integer = 0
        ' The selected index is remembered before clearing so the same position can be reselected
        ' after the reload. With no selection it falls back to 0, the first row.
        If Me.ListView4.SelectedItems.Count > 0 Then
            tmpIndex = Me.ListView4.SelectedItems.Item(0).Index
        End If
        Me.ListView4.Items.Clear()

        '查询日期设置
        Dim tmpDateForSQL As String
        ' DateTime1 is the cut-off. It is formatted as yyyy-MM-dd HH:mm:ss so it can be embedded
        ' as a quoted literal and compared against ReckonTime in SQL.
        tmpDate = Me.DateTime1.Value
        tmpDateForSQL = tmpDate.ToString("yyyy-MM-dd HH:mm:ss")

        ' In new mode only consumption lines not yet attached to a pay-up list (PayUpListNo=0) are
        ' taken, from orders reckoned at or before the cut-off. Otherwise the lines already
        ' carrying m_strDefListNo are shown, and no date limit applies.
        If Me.m_blnIsNewFlag Then
            sqlstr = "Select a.Order_No,a.ReckonTime,a.ReckonMan,a.Custom_Name,a.Custom_Type,a.PayForTypeTemp,a.Custom_No,a.Vip_SubNo,a.RoomNoTemp,"
            sqlstr = sqlstr + "SUM(b.Item_Value)AS SumValue,SUM(b.PayFor_Value)AS SumPayFor From TR_Order_Inform a,TR_Consume_List b"
            sqlstr = sqlstr + " WHERE a.Order_No=b.Order_No AND a.Order_State=3 AND a.Chain_No='" + Trim(main_ParamList.m_strCurrentChainNo) + "'"
            sqlstr = sqlstr + " AND a.ReckonTime<='" + tmpDateForSQL + "' AND b.PayUpListNo=0"
            ' The GROUP BY repeats every non-aggregated select column, so each order yields one
            ' row with its two sums.
            sqlstr = sqlstr + " GROUP BY a.Order_No,a.ReckonTime,a.ReckonMan,a.Custom_Name,a.Custom_Type,a.PayForTypeTemp,a.Custom_No,a.Vip_SubNo,a.RoomNoTemp"
            sqlstr = sqlstr + " ORDER BY a.Order_No ASC"
        Else
            sqlstr = "Select a.Order_No,a.ReckonTime,a.ReckonMan,a.Custom_Name,a.Custom_Type,a.PayForTypeTemp,a.Custom_No,a.Vip_SubNo,a.RoomNoTemp,"
            sqlstr = sqlstr + "SUM(b.Item_Value)AS SumValue,SUM(b.PayFor_Value)AS SumPayFor From TR_Order_Inform a,TR_Consume_List b"
            sqlstr = sqlstr + " WHERE a.Order_No=b.Order_No AND a.Order_State=3 AND a.Chain_No='" + Trim(main_ParamList.m_strCurrentChainNo) + "'"
            sqlstr = sqlstr + " AND b.PayUpListNo=" + Me.m_strDefListNo
            sqlstr = sqlstr + " GROUP BY a.Order_No,a.ReckonTime,a.ReckonMan,a.Custom_Name,a.Custom_Type,a.PayForTypeTemp,a.Custom_No,a.Vip_SubNo,a.RoomNoTemp"
            sqlstr = sqlstr + " ORDER BY a.Order_No ASC"
        End If

        ' mds is the form-level data set also used by RefreshPayForList. It is emptied before
        ' being replaced and again after its rows are read.
        If Not (mds Is Nothing) Then mds.Clear()

        mds = GetDateSet(sqlstr, True, False)
        ' If the query returns Nothing the method exits with ListView4 already cleared, so no rows
        ' and no selection remain.
        If mds Is Nothing Then Exit Sub

        If mds.Tables.Count > 0 Then
            If mds.Tables(0).Rows.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                ' Columns are added in a fixed order: order no, reckon time, operator, customer,
                ' value sum, paid sum, pay type, customer no, sub no, room. This order must line
                ' up with ListView4's column headers. Null text fields become a single space, and
                ' a null time becomes an empty string.
                For j = 0 To i - 1
                    temItem = New ListViewItem

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("Order_No"))) Then
                        tmpStr = Trim(mds.Tables(0).Rows(j).Item("Order_No"))
                    Else
                        tmpStr = " "
                    End If
                    temItem.Text = tmpStr

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("ReckonTime"))) Then
                        tmpDate = mds.Tables(0).Rows(j).Item("ReckonTime")
                        tmpStr = tmpDate.ToString("yyyy-MM-dd HH:mm:ss")
                    Else
                        tmpStr = ""
                    End If
                    temItem.SubItems.Add(tmpStr)

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("ReckonMan"))) Then
                        tmpStr = Trim(mds.Tables(0).Rows(j).Item("ReckonMan"))
                    Else
                        tmpStr = " "
                    End If
                    temItem.SubItems.Add(tmpStr)

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("Custom_Name"))) Then
                        tmpStr = Trim(mds.Tables(0).Rows(j).Item("Custom_Name"))
                    Else
                        tmpStr = " "
                    End If
                    temItem.SubItems.Add(tmpStr)

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("SumValue"))) Then
                        tmpValue = mds.Tables(0).Rows(j).Item("SumValue")
                        tmpSumEX = tmpSumEX + tmpValue
                        tmpStr = Trim(tmpValue.ToString)
                    Else
                        tmpStr = " "
                    End If
                    temItem.SubItems.Add(tmpStr)

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("SumPayFor"))) Then
                        tmpValue = mds.Tables(0).Rows(j).Item("SumPayFor")
                        tmpSumPF = tmpSumPF + tmpValue
                        tmpStr = Trim(tmpValue.ToString)
                    Else
                        tmpStr = " "
                    End If
                    temItem.SubItems.Add(tmpStr)

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("PayForTypeTemp"))) Then
                        tmpStr = Trim(mds.Tables(0).Rows(j).Item("PayForTypeTemp"))
                    Else
                        tmpStr = " "
                    End If
                    temItem.SubItems.Add(tmpStr)

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("Custom_No"))) Then
                        tmpStr = Trim(mds.Tables(0).Rows(j).Item("Custom_No"))
                    Else
                        tmpStr = " "
                    End If
                    temItem.SubItems.Add(tmpStr)


                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("Vip_SubNo"))) Then
                        tmpStr = Trim(mds.Tables(0).Rows(j).Item("Vip_SubNo"))
                    Else
                        tmpStr = " "
                    End If
                    temItem.SubItems.Add(tmpStr)

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("RoomNoTemp"))) Then
                        tmpStr = Trim(mds.Tables(0).Rows(j).Item("RoomNoTemp"))
                    Else
                        tmpStr = " "
                    End If
                    temItem.SubItems.Add(tmpStr)

                    Me.ListView4.Items.Add(temItem)
                Next

                ' The total row puts the two sums in the fifth and sixth columns, matching
                ' SumValue and SumPayFor in the data rows, and is styled MistyRose across all
                ' subitems. It is added only when at least one order was returned.
                temItem = New ListViewItem
                temItem.Text = "合计:"
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(Trim(tmpSumEX.ToString))
                temItem.SubItems.Add(Trim(tmpSumPF.ToString))
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(" ")
                temItem.UseItemStyleForSubItems = True
                temItem.BackColor = Color.MistyRose
                Me.ListView4.Items.Add(temItem)
            End If

            mds.Clear()
        End If

        ' The remembered index is reselected if it still exists; if the reloaded list is shorter,
        ' nothing gets selected. The index may land on the 合计 row, since that row is part of
        ' Items.
        If Me.ListView4.Items.Count > tmpIndex Then
            Me.ListView4.Items.Item(tmpIndex).Selected = True
        End If

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListView2 with individual payment lines (non-zero PayFor_Value) of consumption records
    ''' in the current chain. Lines are filtered by operator, pay type and a free search text, and
    ''' ordered by the choice in ComboBox4. When sorted by pay type or order number, a 小计 row is
    ''' inserted at each group change and after the last group. A 合计 row ends a non-empty list.
    ''' </summary>
    Private Sub RefreshPayForList()
        On Error GoTo errHandle

        '排列方式
        Dim tmpSortType As String
        ' The sort key text is read once and used both to choose the ORDER BY clause and to decide
        ' whether group subtotals are produced.
        tmpSortType = Trim(Me.ComboBox4.Text)

        Dim tmpSumEX As Double = 0

        '选择记录
        Dim tmpIndex As Integer = 0
        If Me.ListView2.SelectedItems.Count > 0 Then
            tmpIndex = Me.ListView2.SelectedItems.Item(0).Index
        End If
        Me.ListView2.Items.Clear()

        Dim i, j As Integer
        Dim temItem As ListViewItem
        Dim tmpDate As Date
        Dim tmpStr As String
        Dim tmpValue As Double

        Dim tmpOldStr As String
        Dim tmpNewStr As String
        Dim tmpSDValue As Double

        '日期查询
        Dim tmpDateForSQL As String
        tmpDate = Me.DateTime1.Value
        tmpDateForSQL = tmpDate.ToString("yyyy-MM-dd HH:mm:ss")

        '列表
        Dim tmpbrowName As String
        Dim tmpbrowString As String
        Dim tmpPayForType As String
        Dim tmpOrderNo As String
        tmpbrowName = Trim(Me.ComboBox2.Text)
        ' "<所有>" in either combo means no filter. It is turned into an empty string so the
        ' matching condition is skipped below.
        If tmpbrowName = "<所有>" Then
            tmpbrowName = ""
        End If

        tmpPayForType = Trim(Me.ComboBox3.Text)
        If tmpPayForType = "<所有>" Then tmpPayForType = ""

        tmpOrderNo = Trim(Me.TextBox1.Text)

        ' Single quotes are doubled because these values are concatenated into SQL string
        ' literals.
        tmpbrowName = tmpbrowName.Replace("'", "''")
        tmpPayForType = tmpPayForType.Replace("'", "''")
        tmpOrderNo = tmpOrderNo.Replace("'", "''")

        ' New mode mirrors RefreshReckBillList: settled orders reckoned up to the cut-off, and
        ' lines not yet on a pay-up list. The other branch drops both the Order_State and date
        ' conditions and keeps only lines tied to m_strDefListNo.
        If Me.m_blnIsNewFlag Then
            sqlstr = "SELECT a.ListNo,a.TradeTime,a.TradeUser,a.Order_No,a.BListNo,a.Room_No,a.Item_Name,a.PayFor_Value,a.PayFor_Type,a.Item_State,a.Remarks FROM TR_Consume_List a,TR_Order_Inform b"
            sqlstr = sqlstr + " WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND b.Chain_No='" + Trim(main_ParamList.m_strCurrentChainNo) + "' AND b.ReckonTime<='" + tmpDateForSQL + "'"
            If tmpbrowName.Length > 0 Then
                sqlstr = sqlstr + " AND a.TradeUser='" + tmpbrowName + "'"
            End If

            If tmpPayForType.Length > 0 Then
                sqlstr = sqlstr + " AND a.PayFor_Type='" + tmpPayForType + "'"
            End If

            If tmpOrderNo.Length > 0 Then
                ' The search text is matched exactly against order number, room number and
                ' Item_State, or as a substring of Remarks, so one box serves all four lookups.
                sqlstr = sqlstr + " AND (a.Order_No='" + tmpOrderNo + "' OR a.Room_No='" + tmpOrderNo + "' OR a.Item_State='" + tmpOrderNo + "' OR a.Remarks LIKE '%" + tmpOrderNo + "%')"
            End If
            sqlstr = sqlstr + " AND a.PayUpListNo=0 AND a.PayFor_Value<>0"
        Else
            sqlstr = "SELECT a.ListNo,a.TradeTime,a.TradeUser,a.Order_No,a.BListNo,a.Room_No,a.Item_Name,a.PayFor_Value,a.PayFor_Type,a.Item_State,a.Remarks FROM TR_Consume_List a,TR_Order_Inform b"
            sqlstr = sqlstr + " WHERE a.Order_No=b.Order_No AND b.Chain_No='" + Trim(main_ParamList.m_strCurrentChainNo) + "'"
            If tmpbrowName.Length > 0 Then
                sqlstr = sqlstr + " AND a.TradeUser='" + tmpbrowName + "'"
            End If

            If tmpPayForType.Length > 0 Then
                sqlstr = sqlstr + " AND a.PayFor_Type='" + tmpPayForType + "'"
            End If

            If tmpOrderNo.Length > 0 Then
                sqlstr = sqlstr + " AND (a.Order_No='" + tmpOrderNo + "' OR a.Room_No='" + tmpOrderNo + "' OR a.Item_State='" + tmpOrderNo + "' OR a.Remarks LIKE '%" + tmpOrderNo + "%')"
            End If
            sqlstr = sqlstr + " AND a.PayUpListNo=" + Me.m_strDefListNo + " AND a.PayFor_Value<>0"
        End If

        tmpStr = tmpSortType
        ' Each named sort orders first by its own column and then by TradeTime and BListNo. Any
        ' other text, including an empty combo, sorts by time alone. Rows must arrive grouped by
        ' the key for the subtotal logic below to produce one 小计 per group.
        Select Case tmpStr
            Case "操作员"
                sqlstr = sqlstr + "ORDER BY a.TradeUser,a.TradeTime,a.BListNo ASC"
            Case "单号"
                sqlstr = sqlstr + "ORDER BY a.Order_No,a.TradeTime,a.BListNo ASC"
            Case "房号"
                sqlstr = sqlstr + "ORDER BY a.Room_No,a.TradeTime,a.BListNo ASC"
            Case "项目名称"
                sqlstr = sqlstr + "ORDER BY a.Item_Name,a.TradeTime,a.BListNo ASC"
            Case "付款方式"
                sqlstr = sqlstr + "ORDER BY a.PayFor_Type,a.TradeTime,a.BListNo ASC"
            Case "项目单号"
                sqlstr = sqlstr + "ORDER BY a.Item_State,a.TradeTime,a.BListNo ASC"
            Case Else
                sqlstr = sqlstr + "ORDER BY a.TradeTime,a.BListNo ASC"
        End Select

        If Not (mds Is Nothing) Then mds.Clear()

        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then Exit Sub

        If mds.Tables.Count > 0 Then
            If mds.Tables(0).Rows.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                ' tmpOldStr holds the key of the group being summed, and tmpSDValue holds its
                ' running subtotal.
                tmpOldStr = ""
                tmpNewStr = ""
                tmpSDValue = 0
                ' The current group key is seeded from the first row. j is still 0 here because
                ' the loop has not run, so Rows(j) is the first row. A DBNull key is treated as an
                ' empty string, the same as inside the loop.
                If tmpSortType = "付款方式" Then
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("PayFor_Type"))) Then
                        tmpOldStr = Trim(mds.Tables(0).Rows(j).Item("PayFor_Type"))
                    Else
                        tmpOldStr = ""
                    End If
                    tmpNewStr = tmpOldStr

                ElseIf tmpSortType = "单号" Then
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("Order_No"))) Then
                        tmpOldStr = Trim(mds.Tables(0).Rows(j).Item("Order_No"))
                    Else
                        tmpOldStr = ""
                    End If
                    tmpNewStr = tmpOldStr
                End If

                For j = 0 To i - 1
                    If tmpSortType = "付款方式" Then
                        If Not (IsDBNull(mds.Tables(0).Rows(j).Item("PayFor_Type"))) Then
                            tmpNewStr = Trim(mds.Tables(0).Rows(j).Item("PayFor_Type"))
                        Else
                            tmpNewStr = ""
                        End If
                        ' A key change means the previous group is complete, so its subtotal is
                        ' emitted labelled with the old key, and the new group starts at zero
                        ' before this row's value is added. For example, pay types A, A, B with
                        ' values 10, 20, 5 give 小计 30 for A before the B row, 小计 5 for B after the
                        ' loop, and 合计 35.
                        If tmpOldStr <> tmpNewStr Then
                            temItem = New ListViewItem

                            temItem.Text = "小计:"
                            temItem.SubItems.Add(" ")
                            temItem.SubItems.Add(" ")
                            temItem.SubItems.Add(" ")
                            temItem.SubItems.Add(" ")
                            temItem.SubItems.Add(Trim(tmpSDValue.ToString))
                            ' For pay-type grouping the label goes in the pay-type column
                            ' (seventh), beside the subtotal in the amount column.
                            temItem.SubItems.Add(tmpOldStr)
                            temItem.SubItems.Add(" ")
                            temItem.SubItems.Add(" ")
                            temItem.UseItemStyleForSubItems = True
                            temItem.BackColor = Color.WhiteSmoke
                            Me.ListView2.Items.Add(temItem)
                            tmpOldStr = tmpNewStr
                            tmpSDValue = 0
                        End If
                    ElseIf tmpSortType = "单号" Then
                        If Not (IsDBNull(mds.Tables(0).Rows(j).Item("Order_No"))) Then
                            tmpNewStr = Trim(mds.Tables(0).Rows(j).Item("Order_No"))
                        Else
                            tmpNewStr = ""
                        End If
                        If tmpOldStr <> tmpNewStr Then
                            temItem = New ListViewItem

                            temItem.Text = "小计:"
                            temItem.SubItems.Add(" ")
                            temItem.SubItems.Add(" ")
                            temItem.SubItems.Add(" ")
                            temItem.SubItems.Add(" ")
                            temItem.SubItems.Add(Trim(tmpSDValue.ToString))
                            temItem.SubItems.Add(" ")
                            temItem.SubItems.Add(" ")
                            ' For order grouping the label goes in the last column of the row.
                            temItem.SubItems.Add(tmpOldStr)
                            temItem.UseItemStyleForSubItems = True
                            temItem.BackColor = Color.WhiteSmoke
                            Me.ListView2.Items.Add(temItem)
                            tmpOldStr = tmpNewStr
                            tmpSDValue = 0
                        End If
                    End If
                    ' Data row columns are trade time, operator, order no, room, item name,
                    ' amount, pay type, Item_State and remarks. The subtotal and total rows place
                    ' their sums in the amount column to match.
                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("TradeTime"))) Then
                        tmpDate = mds.Tables(0).Rows(j).Item("TradeTime")
                        tmpStr = tmpDate.ToString("yyyy-MM-dd HH:mm:ss")
                    Else
                        tmpStr = ""
                    End If

                    temItem = New ListViewItem
                    temItem.Text = tmpStr

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("TradeUser"))) Then
                        temItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("TradeUser")))
                    Else
                        temItem.SubItems.Add(" ")
                    End If

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("Order_No"))) Then
                        temItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Order_No")))
                    Else
                        temItem.SubItems.Add(" ")
                    End If

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("Room_No"))) Then
                        temItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Room_No")))
                    Else
                        temItem.SubItems.Add(" ")
                    End If

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("Item_Name"))) Then
                        temItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Item_Name")))
                    Else
                        temItem.SubItems.Add(" ")
                    End If

                    ' A null amount is shown blank and adds nothing to either the group subtotal
                    ' or the grand total.
                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("PayFor_Value"))) Then
                        tmpValue = mds.Tables(0).Rows(j).Item("PayFor_Value")
                        tmpSumEX = tmpSumEX + tmpValue
                        tmpSDValue = tmpSDValue + tmpValue
                        temItem.SubItems.Add(Trim(tmpValue.ToString))
                    Else
                        temItem.SubItems.Add(" ")
                    End If

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("PayFor_Type"))) Then
                        temItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("PayFor_Type")))
                    Else
                        temItem.SubItems.Add(" ")
                    End If

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("Item_State"))) Then
                        temItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Item_State")))
                    Else
                        temItem.SubItems.Add(" ")
                    End If

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("Remarks"))) Then
                        temItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Remarks")))
                    Else
                        temItem.SubItems.Add(" ")
                    End If

                    ' ListNo is kept in the item's Tag, and BListNo in the Tag of the operator
                    ' subitem. Both are stored as strings, with "0" when the column is null, so a
                    ' selected row still identifies its record.
                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("ListNo"))) Then
                        temItem.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                    Else
                        temItem.Tag = "0"
                    End If

                    If Not (IsDBNull(mds.Tables(0).Rows(j).Item("BListNo"))) Then
                        temItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(j).Item("BListNo").ToString)
                    Else
                        temItem.SubItems(1).Tag = "0"
                    End If

                    Me.ListView2.Items.Add(temItem)
                Next
                ' This closes the last group, which no key change follows; tmpOldStr holds that
                ' group's key at this point.
                If tmpSortType = "付款方式" Or tmpSortType = "单号" Then
                    temItem = New ListViewItem

                    temItem.Text = "小计:"
                    temItem.SubItems.Add(" ")
                    temItem.SubItems.Add(" ")
                    temItem.SubItems.Add(" ")
                    temItem.SubItems.Add(" ")
                    temItem.SubItems.Add(Trim(tmpSDValue.ToString))
                    If tmpSortType = "付款方式" Then
                        temItem.SubItems.Add(tmpOldStr)
                        temItem.SubItems.Add(" ")
                        temItem.SubItems.Add(" ")
                    Else
                        temItem.SubItems.Add(" ")
                        temItem.SubItems.Add(" ")
                        temItem.SubItems.Add(tmpOldStr)
                    End If
                    temItem.UseItemStyleForSubItems = True
                    temItem.BackColor = Color.WhiteSmoke
                    Me.ListView2.Items.Add(temItem)

                    tmpSDValue = 0
                End If

                ' The grand total of all amounts is shown only when rows were returned, in the
                ' same MistyRose style as the order list.
                temItem = New ListViewItem

                temItem.Text = "合计:"
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(Trim(tmpSumEX.ToString))
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(" ")
                temItem.SubItems.Add(" ")
                temItem.UseItemStyleForSubItems = True
                temItem.BackColor = Color.MistyRose
                Me.ListView2.Items.Add(temItem)
            End If

            mds.Clear()
        End If

        ' The selection is restored by position, as in RefreshReckBillList; subtotal rows shift
        ' positions, so the same index may now point at a different line.
        If Me.ListView2.Items.Count > tmpIndex Then
            Me.ListView2.Items.Item(tmpIndex).Selected = True
        End If

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Prints the report. With CheckBox2 checked, RefreshPOSPrintView is called and ListViewP is
    ''' then handed to a frmPOSPrinter dialog. Otherwise ListView1 goes to frmListViewPrintSet with
    ''' up to two sub-lists. Either dialog is modal and is disposed after it closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errHandle

        '打印
        If Me.CheckBox2.Checked Then
            Call RefreshPOSPrintView()

            Dim tmpfrmView As frmPOSPrinter
            tmpfrmView = New frmPOSPrinter
            tmpfrmView.m_objListView = Me.ListViewP

            ' The run name, when set, is appended to the title after a dash.
            If m_strRunsName.Length > 0 Then
                tmpfrmView.m_strReportTitle = "总台交款报表" + "——" + Me.m_strRunsName
            Else
                tmpfrmView.m_strReportTitle = "总台交款报表"
            End If

            tmpfrmView.ShowDialog()
            tmpfrmView.Dispose()
            tmpfrmView = Nothing
        Else
            Dim tmpTitle As String
            tmpTitle = "总台交款报表"
            If m_strRunsName.Length > 0 Then
                tmpTitle = tmpTitle + "——" + Me.m_strRunsName
            End If

            Dim tmpfrmView As frmListViewPrintSet
            tmpfrmView = New frmListViewPrintSet

            With tmpfrmView
                ' The subtitle carries the cut-off time, the current user (as both operator and
                ' printer) and the current time.
                .m_strReportSubTitle = "营业截至:" + Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") + ", 操作员:" + Trim(main_ParamList.m_strUserName) + ",打印:" + Trim(main_ParamList.m_strUserName) + ",时间:" & Now
                .m_objListView = Me.ListView1
                .m_blnAutoPaygeWidth = False
                .m_blnAutoPaygeWidth1 = True
                .m_blnAutoPaygeWidth2 = True
                ' Sub-list slots fill in order: ListView3 first when CheckBox3 or CheckBox4 is
                ' checked, then ListView4 when CheckBox1 is checked. If ListView3 is not included,
                ' ListView4 moves up to the first slot, so the second slot is never filled while
                ' the first is empty.
                If Me.CheckBox3.Checked Or Me.CheckBox4.Checked Then
                    .m_objSubList1 = Me.ListView3
                    If Me.CheckBox1.Checked Then
                        .m_objSubList2 = Me.ListView4
                    Else
                        .m_objSubList2 = Nothing
                    End If
                Else
                    If Me.CheckBox1.Checked Then
                        .m_objSubList1 = Me.ListView4
                    Else
                        .m_objSubList1 = Nothing
                    End If
                    .m_objSubList2 = Nothing
                End If


                ' A visible Label7 marks query mode, which is then tagged onto the title.
                If Me.Label7.Visible Then
                    .m_strReportTitle = tmpTitle + " [查询模式]"
                Else
                    .m_strReportTitle = tmpTitle
                End If
            End With

            tmpfrmView.ShowDialog()
            tmpfrmView.Dispose()
            tmpfrmView = Nothing
        End If

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo errHandle
        ' Skipped while m_blnIsFristRefresh is set, so filling the combo during first load does
        ' not move focus. After that, picking an operator moves focus to the search box.
        If Me.m_blnIsFristRefresh Then Exit Sub
        Me.TextBox1.Focus()

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Reloads the payment list with the current operator, pay type, search text and sort
        ' choice.
        Call RefreshPayForList()
    End Sub

    '-------------------------------------------------
    '变量
    '-------------------------------------------------

End Class
