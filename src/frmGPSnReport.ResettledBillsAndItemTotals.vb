' Fills three report lists on the form from the remote database, using the date range in DateTime1
' and DateTime2 and, when one is set, the current chain number. One list shows returned-bill
' records one per row, with a totals row. The other two total bill items joined to their bills,
' either by item type or by type, name and unit, and add a subtotal row per type and a grand total
' row. Every refresh runs the same sequence: show the wait box, remember the selected index, clear
' the list, run the query into mds, fill the rows, clear mds, restore the selection, close the
' wait box and set its own m_blnHaveRef slot. The refreshes share the form fields sqlstr, mds and
' m_strSelChainNo, and each call overwrites them.
Partial Public Class frmGPSnReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Filled by RefreshReckonBack: one row per returned-bill record plus a totals row, eleven
    ''' cells per row, with the chain number in the last one.
    ''' </summary>
    Friend WithEvents ListView6 As HotelRoomT6.ListViewDoubleBuffered
    ''' <summary>
    ''' Filled by RefreshItemA, five cells per row: one detail row per item type, a subtotal row
    ''' after each type and a final grand total row.
    ''' </summary>
    Friend WithEvents ListView7 As HotelRoomT6.ListViewDoubleBuffered
    ''' <summary>
    ''' Filled by RefreshItemB: same layout as ListView7 plus item name and unit cells after the
    ''' type, so summary rows carry two blank cells there.
    ''' </summary>
    Friend WithEvents ListView8 As HotelRoomT6.ListViewDoubleBuffered

#Region "新的菜点统计表,可选择连锁店统计()"
    '刷新返发票据()
    Private Sub RefreshReckonBack()
        ' Any failure closes the wait box and reports the error to the user. The list may be left
        ' partly filled, and m_blnHaveRef(5) is not set.
        On Error GoTo GoError
        ' Lists records of GXIFM_Sn_ReckonBack whose TradeTime falls in the chosen days, ordered
        ' by chain and time, then a totals row; dblTotVal(0) sums SumValA and dblTotVal(1) sums
        ' PayForA.
        Dim dtmTime As Date, dblVal As Double
        Dim strTradeMan As String, strBillNo As String, strTableNo As String, strChainNo As String
        Dim lngSelectedIndex As Integer, dblTotVal(3) As Double
        Dim lviX As ListViewItem, lngI As Integer, lngK As Integer
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' The index is kept rather than the item because Clear discards the items; after
        ' refilling, the row now at that position is selected, and with no earlier selection the
        ' first row is selected if there is one.
        lngSelectedIndex = 0
        If Me.ListView6.SelectedItems.Count > 0 Then
            lngSelectedIndex = Me.ListView6.SelectedItems(0).Index
        End If
        Me.ListView6.Items.Clear()
        ' Read again on every refresh so a change of current chain takes effect; an empty value
        ' drops the chain filter and lists all chains.
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        dblTotVal(0) = 0 : dblTotVal(1) = 0
        dblTotVal(2) = 0 : dblTotVal(3) = 0

        ' The lower bound is the start date with no time part and the upper bound is the end date
        ' at 23:59:59, so both whole days are included.
        sqlstr = "SELECT * FROM GXIFM_Sn_ReckonBack WHERE TradeTime>='"

        sqlstr = sqlstr & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            ' Single quotes in the chain number are doubled so the value stays a single SQL string
            ' literal.
            sqlstr = sqlstr & " AND Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        ' Sorting by chain first keeps each chain's records together, oldest first within a chain.
        sqlstr = sqlstr & " ORDER BY Chain_No ASC,TradeTime ASC"
        ' GetDateSet fills the shared field mds; a Nothing result, no table or no rows leaves the
        ' list empty with no totals row.
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngI = mds.Tables(0).Rows.Count
                If lngI > 0 Then
                    lngI = lngI - 1
                    For lngK = 0 To lngI
                        ' The chain number is read first but only added as the last cell of the
                        ' row.
                        If IsDBNull(mds.Tables(0).Rows(lngK)("Chain_No")) = False Then
                            strChainNo = Trim(mds.Tables(0).Rows(lngK)("Chain_No"))
                        Else
                            strChainNo = ""
                        End If
                        lviX = New ListViewItem
                        ' Each null column still adds an empty cell, so every detail row has the
                        ' same ten sub-items and the columns stay aligned.
                        If IsDBNull(mds.Tables(0).Rows(lngK)("TradeTime")) = False Then
                            dtmTime = CDate(mds.Tables(0).Rows(lngK)("TradeTime"))
                            lviX.Text = dtmTime.ToString("yyyy-MM-dd HH:mm")
                        Else
                            lviX.Text = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngK)("TradeMan")) = False Then
                            strTradeMan = Trim(mds.Tables(0).Rows(lngK)("TradeMan"))
                            lviX.SubItems.Add(strTradeMan)
                        Else
                            lviX.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngK)("Bill_No")) = False Then
                            strBillNo = Trim(mds.Tables(0).Rows(lngK)("Bill_No"))
                            lviX.SubItems.Add(strBillNo)
                        Else
                            lviX.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngK)("Table_No")) = False Then
                            strTableNo = Trim(mds.Tables(0).Rows(lngK)("Table_No"))
                            lviX.SubItems.Add(strTableNo)
                        Else
                            lviX.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngK)("ReckonTimeA")) = False Then
                            dtmTime = CDate(mds.Tables(0).Rows(lngK)("ReckonTimeA"))
                            lviX.SubItems.Add(dtmTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            lviX.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngK)("ReckonManA")) = False Then
                            strTradeMan = Trim(mds.Tables(0).Rows(lngK)("ReckonManA"))
                            lviX.SubItems.Add(strTradeMan)
                        Else
                            lviX.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngK)("PayForTypeA")) = False Then
                            strTradeMan = Trim(mds.Tables(0).Rows(lngK)("PayForTypeA"))
                            lviX.SubItems.Add(strTradeMan)
                        Else
                            lviX.SubItems.Add("")
                        End If
                        ' A null amount shows as 0 and adds nothing to the total; for example
                        ' SumValA values 120, null and 30 show 120, 0 and 30, and the totals row
                        ' shows 150.
                        If IsDBNull(mds.Tables(0).Rows(lngK)("SumValA")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(lngK)("SumValA"))
                            dblTotVal(0) = dblTotVal(0) + dblVal
                        Else
                            dblVal = 0
                        End If
                        lviX.SubItems.Add(Trim(dblVal.ToString))
                        If IsDBNull(mds.Tables(0).Rows(lngK)("PayForA")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(lngK)("PayForA"))
                            dblTotVal(1) = dblTotVal(1) + dblVal
                        Else
                            dblVal = 0
                        End If
                        lviX.SubItems.Add(Trim(dblVal.ToString))
                        If IsDBNull(mds.Tables(0).Rows(lngK)("Remarks")) = False Then
                            strBillNo = Trim(mds.Tables(0).Rows(lngK)("Remarks"))
                            lviX.SubItems.Add(strBillNo)
                        Else
                            lviX.SubItems.Add("")
                        End If
                        lviX.SubItems.Add(strChainNo)
                        Me.ListView6.Items.Add(lviX)

                    Next lngK

                    ' Six blank cells put the two sums under the SumValA and PayForA columns, and
                    ' two more cover the Remarks and chain columns. This matches the ten sub-items
                    ' of a detail row.
                    lviX = New ListViewItem
                    lviX.Text = "合计:"
                    lviX.SubItems.Add("")
                    lviX.SubItems.Add("")
                    lviX.SubItems.Add("")
                    lviX.SubItems.Add("")
                    lviX.SubItems.Add("")
                    lviX.SubItems.Add("")
                    lviX.SubItems.Add(Trim(dblTotVal(0).ToString))
                    lviX.SubItems.Add(Trim(dblTotVal(1).ToString))
                    lviX.SubItems.Add("")
                    lviX.SubItems.Add("")
                    lviX.BackColor = Color.Cyan
                    ' With UseItemStyleForSubItems set, the cyan back color covers every cell of
                    ' the row, not just the first.
                    lviX.UseItemStyleForSubItems = True
                    Me.ListView6.Items.Add(lviX)

                End If
            End If
            ' The rows are already copied into the list, so the shared data set's tables are
            ' emptied here.
            mds.Clear()
        End If
        ' The count check handles a shorter list: an earlier selection at index 5 with only 3 new
        ' rows selects nothing.
        If Me.ListView6.Items.Count > lngSelectedIndex Then
            Me.ListView6.Items(lngSelectedIndex).Selected = True
        End If

        Call UcWaiterFor1.CloseWaitFor()
        ' Reached only when no error occurred.
        Me.m_blnHaveRef(5) = True
        Exit Sub
GoError:
        Call UcWaiterFor1.CloseWaitFor()
        MsgBox("刷新数据失败: " & Err.Description, MsgBoxStyle.Exclamation)
        Call Err.Clear()
    End Sub
    '刷新财务汇总表:
    Private Sub RefreshItemA()
        ' On error the wait box is closed and the error reported, and m_blnHaveRef(6) stays unset.
        On Error GoTo GoError
        ' Totals bill items per type for bills whose ReckonTime is in range, giving four figures:
        ' quantity, full value, amount taken off by the rate, and value after the rate. dblTotValB
        ' holds the current type's running subtotal; dblTotValA builds the grand total from
        ' finished subtotals.
        Dim sinQty As Double, dblVal As Double, dblVal2 As Double
        Dim strType As String, strType2 As String, lngI As Integer, lngK As Integer
        Dim lviX As ListViewItem, lngSelectedIndex As Integer
        Dim dblTotValA(3) As Double
        Dim dblTotValB(3) As Double
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        lngSelectedIndex = 0
        If Me.ListView7.SelectedItems.Count > 0 Then
            lngSelectedIndex = Me.ListView7.SelectedItems(0).Index
        End If
        Me.ListView7.Items.Clear()
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        dblTotValA(0) = 0 : dblTotValA(1) = 0
        dblTotValA(2) = 0 : dblTotValA(3) = 0

        dblTotValB(0) = 0 : dblTotValB(1) = 0
        dblTotValB(2) = 0 : dblTotValB(3) = 0
        ' Item_Rate is applied as a percentage: 2 items at price 50 with rate 80 give ScoreVal 100
        ' and SumVal 2*50*80*0.01 = 80.
        sqlstr = "SELECT b.Item_Type,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Count * b.Item_Price)AS ScoreVal,"
        sqlstr = sqlstr & "SUM(b.Item_Count * b.Item_Price * b.Item_Rate * 0.01)AS SumVal FROM GXIFM_Sn_Bill a,GXIFM_Sn_Bill_Item b"
        ' Only items whose Bill_No matches a bill are counted, and the date and chain filters test
        ' the bill, not the item.
        sqlstr = sqlstr & " WHERE a.Bill_No=b.Bill_No AND a.ReckonTime>='"
        sqlstr = sqlstr & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND a.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        ' Grouping by Item_Type alone yields one row per type, so each type gets one detail row
        ' followed by its own subtotal row.
        sqlstr = sqlstr & " GROUP BY b.Item_Type ORDER BY b.Item_Type ASC"
        mds = GetDateSet(sqlstr, True, False)
        ' strType holds the type of the open group; starting empty means the first row opens a
        ' group without writing a subtotal.
        strType = ""
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngI = mds.Tables(0).Rows.Count
                If lngI > 0 Then
                    lngI = lngI - 1
                    For lngK = 0 To lngI
                        If IsDBNull(mds.Tables(0).Rows(lngK)("Item_Type")) = False Then
                            strType2 = Trim(mds.Tables(0).Rows(lngK)("Item_Type"))
                        Else
                            strType2 = ""
                        End If
                        ' Null, empty and blank types all become "**", so strType2 is never empty
                        ' and a non-empty strType always means a group is open. Adjacent rows that
                        ' map to "**" share one subtotal.
                        If strType2 = "" Then
                            strType2 = "**"
                        End If
                        ' On a type change the finished group's subtotal row is written, added
                        ' into the grand totals and reset before the new type's row is added.
                        If strType <> strType2 Then
                            If strType.Length > 0 Then
                                lviX = New ListViewItem
                                lviX.Text = "∑" & strType & ":"
                                lviX.SubItems.Add(Trim(dblTotValB(0).ToString))
                                lviX.SubItems.Add(Trim(dblTotValB(1).ToString))
                                lviX.SubItems.Add(Trim(dblTotValB(2).ToString))
                                lviX.SubItems.Add(Trim(dblTotValB(3).ToString))
                                lviX.BackColor = Color.Linen
                                lviX.UseItemStyleForSubItems = True
                                Me.ListView7.Items.Add(lviX)

                                dblTotValA(0) = dblTotValA(0) + dblTotValB(0) : dblTotValA(1) = dblTotValA(1) + dblTotValB(1)
                                dblTotValA(2) = dblTotValA(2) + dblTotValB(2) : dblTotValA(3) = dblTotValA(3) + dblTotValB(3)
                                dblTotValB(0) = 0 : dblTotValB(1) = 0
                                dblTotValB(2) = 0 : dblTotValB(3) = 0
                            End If
                            strType = strType2
                        End If
                        ' Detail text is indented two spaces to set it apart from the "∑" subtotal
                        ' rows.
                        lviX = New ListViewItem
                        lviX.Text = "  " & strType2
                        If IsDBNull(mds.Tables(0).Rows(lngK)("SumCount")) = False Then
                            sinQty = CDbl(mds.Tables(0).Rows(lngK)("SumCount"))
                            lviX.SubItems.Add(Trim(sinQty.ToString))
                            dblTotValB(0) = dblTotValB(0) + sinQty
                        Else
                            lviX.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngK)("ScoreVal")) = False Then
                            sinQty = CDbl(mds.Tables(0).Rows(lngK)("ScoreVal"))
                            lviX.SubItems.Add(Trim(sinQty.ToString))
                            dblTotValB(1) = dblTotValB(1) + sinQty
                        Else
                            ' sinQty still holds SumCount at this point; resetting it keeps the
                            ' count from being used as the value in the difference below.
                            sinQty = 0
                            lviX.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngK)("SumVal")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(lngK)("SumVal"))
                        Else
                            dblVal = 0
                        End If
                        ' The third figure is full value minus value after rate, rounded to two
                        ' places: ScoreVal 100 and SumVal 80 give 20. A null ScoreVal makes it the
                        ' negative of SumVal.
                        sinQty = System.Math.Round(sinQty - dblVal, 2)
                        dblTotValB(2) = dblTotValB(2) + sinQty
                        lviX.SubItems.Add(Trim(sinQty.ToString))
                        lviX.SubItems.Add(Trim(dblVal.ToString))
                        dblTotValB(3) = dblTotValB(3) + dblVal
                        Me.ListView7.Items.Add(lviX)
                    Next lngK
                    ' Closes the last open group, since no later type change triggers its subtotal
                    ' inside the loop.
                    If strType.Length > 0 Then
                        lviX = New ListViewItem
                        lviX.Text = "∑" & strType & ":"
                        lviX.SubItems.Add(Trim(dblTotValB(0).ToString))
                        lviX.SubItems.Add(Trim(dblTotValB(1).ToString))
                        lviX.SubItems.Add(Trim(dblTotValB(2).ToString))
                        lviX.SubItems.Add(Trim(dblTotValB(3).ToString))
                        lviX.BackColor = Color.Linen
                        lviX.UseItemStyleForSubItems = True
                        Me.ListView7.Items.Add(lviX)

                        dblTotValA(0) = dblTotValA(0) + dblTotValB(0) : dblTotValA(1) = dblTotValA(1) + dblTotValB(1)
                        dblTotValA(2) = dblTotValA(2) + dblTotValB(2) : dblTotValA(3) = dblTotValA(3) + dblTotValB(3)
                    End If
                    '合计:
                    lviX = New ListViewItem
                    ' Built only from the subtotals, so each cell equals the sum of that column
                    ' over all detail rows.
                    lviX.Text = "合计:"
                    lviX.SubItems.Add(Trim(dblTotValA(0).ToString))
                    lviX.SubItems.Add(Trim(dblTotValA(1).ToString))
                    lviX.SubItems.Add(Trim(dblTotValA(2).ToString))
                    lviX.SubItems.Add(Trim(dblTotValA(3).ToString))
                    lviX.BackColor = Color.Cyan
                    lviX.UseItemStyleForSubItems = True
                    Me.ListView7.Items.Add(lviX)

                End If
            End If
            mds.Clear()
        End If
        If Me.ListView7.Items.Count > lngSelectedIndex Then
            Me.ListView7.Items(lngSelectedIndex).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        ' Reached only when no error occurred.
        Me.m_blnHaveRef(6) = True
        Exit Sub
GoError:
        Call UcWaiterFor1.CloseWaitFor()
        MsgBox("刷新数据失败: " & Err.Description, MsgBoxStyle.Exclamation)
        Call Err.Clear()
    End Sub
    '刷新产品项目统计表:
    Private Sub RefreshItemB()
        ' On error the wait box is closed and the error reported, and m_blnHaveRef(7) stays unset.
        On Error GoTo GoError
        ' Same totals as RefreshItemA but one detail row per type, name and unit, so a type can
        ' span several detail rows before its subtotal.
        Dim sinQty As Double, dblVal As Double, dblVal2 As Double
        Dim strType As String, strType2 As String, lngI As Integer, lngK As Integer
        Dim lviX As ListViewItem, lngSelectedIndex As Integer
        Dim dblTotValA(3) As Double
        Dim dblTotValB(3) As Double
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        lngSelectedIndex = 0
        If Me.ListView8.SelectedItems.Count > 0 Then
            lngSelectedIndex = Me.ListView8.SelectedItems(0).Index
        End If
        Me.ListView8.Items.Clear()
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        dblTotValA(0) = 0 : dblTotValA(1) = 0
        dblTotValA(2) = 0 : dblTotValA(3) = 0

        dblTotValB(0) = 0 : dblTotValB(1) = 0
        dblTotValB(2) = 0 : dblTotValB(3) = 0
        sqlstr = "SELECT b.Item_Type,b.Item_Name,b.Item_Unite,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Count * b.Item_Price)AS ScoreVal,"
        sqlstr = sqlstr & "SUM(b.Item_Count * b.Item_Price * b.Item_Rate * 0.01)AS SumVal FROM GXIFM_Sn_Bill a,GXIFM_Sn_Bill_Item b"
        sqlstr = sqlstr & " WHERE a.Bill_No=b.Bill_No AND a.ReckonTime>='"
        sqlstr = sqlstr & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND a.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        ' A new group is detected only when the type differs from the previous row's, so ordering
        ' by type first is what keeps one type's rows together under a single subtotal.
        sqlstr = sqlstr & " GROUP BY b.Item_Type,b.Item_Name,b.Item_Unite ORDER BY b.Item_Type ASC,b.Item_Name ASC,b.Item_Unite ASC"
        mds = GetDateSet(sqlstr, True, False)
        strType = ""
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngI = mds.Tables(0).Rows.Count
                If lngI > 0 Then
                    lngI = lngI - 1
                    For lngK = 0 To lngI
                        If IsDBNull(mds.Tables(0).Rows(lngK)("Item_Type")) = False Then
                            strType2 = Trim(mds.Tables(0).Rows(lngK)("Item_Type"))
                        Else
                            strType2 = ""
                        End If
                        If strType2 = "" Then
                            strType2 = "**"
                        End If
                        If strType <> strType2 Then
                            If strType.Length > 0 Then
                                lviX = New ListViewItem
                                lviX.Text = "∑" & strType & ":"
                                ' Two blank cells skip the name and unit columns so the four
                                ' figures sit under the numeric columns of the detail rows.
                                lviX.SubItems.Add("") : lviX.SubItems.Add("")
                                lviX.SubItems.Add(Trim(dblTotValB(0).ToString))
                                lviX.SubItems.Add(Trim(dblTotValB(1).ToString))
                                lviX.SubItems.Add(Trim(dblTotValB(2).ToString))
                                lviX.SubItems.Add(Trim(dblTotValB(3).ToString))
                                lviX.BackColor = Color.Linen
                                lviX.UseItemStyleForSubItems = True
                                Me.ListView8.Items.Add(lviX)
                                dblTotValA(0) = dblTotValA(0) + dblTotValB(0) : dblTotValA(1) = dblTotValA(1) + dblTotValB(1)
                                dblTotValA(2) = dblTotValA(2) + dblTotValB(2) : dblTotValA(3) = dblTotValA(3) + dblTotValB(3)
                                dblTotValB(0) = 0 : dblTotValB(1) = 0
                                dblTotValB(2) = 0 : dblTotValB(3) = 0
                            End If
                            strType = strType2
                        End If
                        lviX = New ListViewItem
                        ' The type is written into the row before strType2 is reused for name and
                        ' unit. The reuse does not disturb grouping, which reads strType, and
                        ' strType2 is recomputed on the next pass.
                        lviX.Text = "  " & strType2
                        If IsDBNull(mds.Tables(0).Rows(lngK)("Item_Name")) = False Then
                            strType2 = Trim(mds.Tables(0).Rows(lngK)("Item_Name"))
                            lviX.SubItems.Add(strType2)
                        Else
                            lviX.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngK)("Item_Unite")) = False Then
                            strType2 = Trim(mds.Tables(0).Rows(lngK)("Item_Unite"))
                            lviX.SubItems.Add(strType2)
                        Else
                            lviX.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngK)("SumCount")) = False Then
                            sinQty = CDbl(mds.Tables(0).Rows(lngK)("SumCount"))
                            lviX.SubItems.Add(Trim(sinQty.ToString))
                            dblTotValB(0) = dblTotValB(0) + sinQty
                        Else
                            lviX.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngK)("ScoreVal")) = False Then
                            sinQty = CDbl(mds.Tables(0).Rows(lngK)("ScoreVal"))
                            lviX.SubItems.Add(Trim(sinQty.ToString))
                            dblTotValB(1) = dblTotValB(1) + sinQty
                        Else
                            ' Without this reset a null ScoreVal would leave the quantity in
                            ' sinQty, skewing the difference and its subtotal.
                            sinQty = 0
                            lviX.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngK)("SumVal")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(lngK)("SumVal"))
                        Else
                            dblVal = 0
                        End If
                        ' Example: 3 items at price 20 with rate 90 give ScoreVal 60 and SumVal
                        ' 54, so this cell shows 6.
                        sinQty = System.Math.Round(sinQty - dblVal, 2)
                        dblTotValB(2) = dblTotValB(2) + sinQty
                        lviX.SubItems.Add(Trim(sinQty.ToString))
                        lviX.SubItems.Add(Trim(dblVal.ToString))
                        dblTotValB(3) = dblTotValB(3) + dblVal
                        Me.ListView8.Items.Add(lviX)
                    Next lngK
                    ' Writes the subtotal of the last type, which the loop closes only on a type
                    ' change.
                    If strType.Length > 0 Then
                        lviX = New ListViewItem
                        lviX.Text = "∑" & strType & ":"
                        lviX.SubItems.Add("") : lviX.SubItems.Add("")
                        lviX.SubItems.Add(Trim(dblTotValB(0).ToString))
                        lviX.SubItems.Add(Trim(dblTotValB(1).ToString))
                        lviX.SubItems.Add(Trim(dblTotValB(2).ToString))
                        lviX.SubItems.Add(Trim(dblTotValB(3).ToString))
                        lviX.BackColor = Color.Linen
                        lviX.UseItemStyleForSubItems = True
                        Me.ListView8.Items.Add(lviX)

                        dblTotValA(0) = dblTotValA(0) + dblTotValB(0) : dblTotValA(1) = dblTotValA(1) + dblTotValB(1)
                        dblTotValA(2) = dblTotValA(2) + dblTotValB(2) : dblTotValA(3) = dblTotValA(3) + dblTotValB(3)
                    End If
                    '合计:
                    lviX = New ListViewItem
                    lviX.Text = "合计:"
                    ' Blank name and unit cells keep the grand totals aligned with the detail
                    ' columns.
                    lviX.SubItems.Add("") : lviX.SubItems.Add("")
                    lviX.SubItems.Add(Trim(dblTotValA(0).ToString))
                    lviX.SubItems.Add(Trim(dblTotValA(1).ToString))
                    lviX.SubItems.Add(Trim(dblTotValA(2).ToString))
                    lviX.SubItems.Add(Trim(dblTotValA(3).ToString))
                    lviX.BackColor = Color.Cyan
                    lviX.UseItemStyleForSubItems = True
                    Me.ListView8.Items.Add(lviX)

                End If
            End If
            mds.Clear()
        End If
        If Me.ListView8.Items.Count > lngSelectedIndex Then
            Me.ListView8.Items(lngSelectedIndex).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        ' Reached only when no error occurred.
        Me.m_blnHaveRef(7) = True
        Exit Sub
GoError:
        Call UcWaiterFor1.CloseWaitFor()
        MsgBox("刷新数据失败: " & Err.Description, MsgBoxStyle.Exclamation)
        Call Err.Clear()
    End Sub
#End Region

End Class
