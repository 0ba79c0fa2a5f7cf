' Builds a day-range business summary into ListView5 as four stacked sections: sales by item
' category, an overall revenue breakdown, payments by method, and revenue and guests by meal
' shift, followed by per-bill, per-table and per-guest averages. Each section sends its own SQL
' through GetDateSet into the shared mds and sqlstr fields, using the same date range, chain and
' department filters. Section order matters because the after-discount total from the first
' section feeds the later breakdown and the averages. Importing System.Drawing.Color lets the
' header rows use Cyan unqualified.
Imports System.Drawing.Color
Partial Public Class frmGPMealReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Rebuilds the whole list on each call and keeps the selected row index where the list is long
    ''' enough. It sets m_blnHaveRef(4) only when every section finishes without error.
    ''' </summary>
    Private Sub RefreshMealDayTJ()
        ' These locals are reused across sections with different meanings. myPayVal holds the
        ' after-discount category total from the first section until the end. After the list is
        ' cleared of earlier values, mySumPayVal first holds the before-discount total and then
        ' the payment total.
        Dim myRefAmount, mySumZQPrice, mySumZHPrice, mySumPayVal, myPayVal, myPriceVal As Double
        Dim myItem As System.Windows.Forms.ListViewItem
        Dim myRow, mySelRow, i As Integer
        Dim myStr As String
        Dim mySumBillCount, mySumMemberCount, myCustomCount, myManCount As Long
        Dim mySumServerPrice As Double
        ' Any runtime error jumps to Err_, which closes the wait window and shows the error. The
        ' rows added so far are removed from the list and m_blnHaveRef(4) is not set.
        On Error GoTo Err_

        ' The wait window stays open through all four queries. It is closed either just before the
        ' normal exit or in Err_.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected row index is saved before clearing. It is reapplied at the end only if the
        ' rebuilt list has more rows than that index.
        mySelRow = 0
        If ListView5.SelectedItems.Count > 0 Then mySelRow = ListView5.SelectedItems(0).Index

        ListView5.Items.Clear()

        ' The chain filter comes from the global parameters and the department filter from
        ' ComboBoxD1. Choosing "<所有>" (all) clears the department, so no Depart_Name condition is
        ' added to any query.
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strDepartName = Trim(ComboBoxD1.Text)
        If m_strDepartName = "<所有>" Then m_strDepartName = ""

        ' Header rows use UseItemStyleForSubItems so the cyan background covers all three columns,
        ' not just the first.
        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "**项目大类销售统计"
        myItem.SubItems.Add("销售金额[折扣前 - 折扣后      = 折扣金额]")
        myItem.SubItems.Add("[折前 | 折后 ]占总销售额百分比")
        myItem.BackColor = Cyan
        myItem.UseItemStyleForSubItems = True
        ListView5.Items.Add(myItem)

        ' myCustomCount supplies the running row number shown as " 1|name", " 2|name" and so on.
        myCustomCount = 1
        ' SumZQVal is price times count before discount. SumZHVal also multiplies by Item_Rate *
        ' 0.01, so the rate is a percentage. For example, price 20, count 3 and rate 90 give 60
        ' before and 54 after discount.
        sqlstr = "SELECT b.Item_TypeT,SUM(b.Item_Price * b.Item_Count)AS SumZQVal,SUM(b.Item_Price * b.Item_Count * b.Item_Rate * 0.01)AS SumZHVal"
        sqlstr = sqlstr & " FROM GXIFM_Meal_Bill a,GXIFM_Bill_Item b WHERE a.Bill_No=b.Bill_No"
        ' The start date compares as midnight of DateTime1. The end bound appends 23:59:59 so
        ' bills from the whole last day of DateTime2 are included.
        sqlstr = sqlstr & " AND a.Reckoning_Date>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND a.Reckoning_Date<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        ' Single quotes in filter values are doubled so they stay inside the SQL string literal.
        If m_strSelChainNo.Length > 0 Then sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        If m_strDepartName.Length > 0 Then sqlstr = sqlstr & " AND a.Depart_Name='" & Replace(m_strDepartName, "'", "''") & "'"

        sqlstr = sqlstr & " GROUP BY b.Item_TypeT ORDER BY b.Item_TypeT ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                myRow = mds.Tables(0).Rows.Count
                If myRow > 0 Then
                    myRow = myRow - 1
                    For i = 0 To myRow
                        ' A NULL or blank category is shown as "其他" (other) so every row still has
                        ' a label.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_TypeT")) Then myStr = Trim(mds.Tables(0).Rows(i).Item("Item_TypeT")) Else myStr = ""
                        If myStr = "" Then myStr = "其他"
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumZQVal")) Then mySumZQPrice = mds.Tables(0).Rows(i).Item("SumZQVal") Else mySumZQPrice = 0
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumZHVal")) Then mySumZHPrice = mds.Tables(0).Rows(i).Item("SumZHVal") Else mySumZHPrice = 0

                        ' The per-category discount is rounded to one decimal. The 60 and 54
                        ' example gives 6.0.
                        myRefAmount = System.Math.Round(mySumZQPrice - mySumZHPrice, 1)

                        ' These running totals of before-discount and after-discount sales are
                        ' needed later for the percentage pass, the total row and the breakdown
                        ' section.
                        mySumPayVal = mySumPayVal + mySumZQPrice
                        myPayVal = myPayVal + mySumZHPrice

                        myItem = New System.Windows.Forms.ListViewItem
                        myItem.Text = " " & Trim(myCustomCount.ToString) & "|" & myStr
                        ' RSet right-aligns into 12 characters and LSet left-aligns into 11, so
                        ' the amounts line up in columns. A value longer than the width keeps only
                        ' its leftmost characters.
                        myItem.SubItems.Add("   " & RSet(mySumZQPrice.ToString("f1"), 12) & " - " & LSet(Trim(mySumZHPrice.ToString("f1")), 11) & " = " & Trim(myRefAmount.ToString("f1")))
                        myItem.SubItems.Add(" ")
                        ' The formatted amounts are stored in Tag fields so the pass after the
                        ' total row can read them back once the grand totals are known. The
                        ' percentages are therefore based on values already rounded to one
                        ' decimal.
                        myItem.Tag = Trim(mySumZQPrice.ToString("f1"))
                        myItem.SubItems(1).Tag = Trim(mySumZHPrice.ToString("f1"))
                        myItem.SubItems(2).Tag = Trim(myRefAmount.ToString("f1"))
                        myCustomCount = myCustomCount + 1
                        ListView5.Items.Add(myItem)
                    Next
                    ' The total discount is the grand before-discount total minus the grand
                    ' after-discount total, rounded the same way as each row.
                    myRefAmount = System.Math.Round(mySumPayVal - myPayVal, 1)

                    myItem = New System.Windows.Forms.ListViewItem
                    myItem.Text = "∑销售合计:"
                    myItem.SubItems.Add("   " & RSet(mySumPayVal.ToString("f1"), 12) & " - " & LSet(Trim(myPayVal.ToString("f1")), 11) & " = " & Trim(myRefAmount.ToString("f1")))
                    myItem.SubItems.Add(" ")
                    myItem.Tag = Trim(mySumPayVal.ToString("f1"))
                    myItem.BackColor = Cyan
                    myItem.UseItemStyleForSubItems = True
                    ListView5.Items.Add(myItem)

                    ' Index 0 is the header and the last item is the total row, so items 1 to
                    ' Count-2 are exactly the category rows. For example, 3 categories give 5
                    ' items, so i runs from 1 to 3.
                    myRow = ListView5.Items.Count - 2
                    For i = 1 To myRow
                        mySumZQPrice = main_ParamList.StringToDouble(CStr(ListView5.Items(i).Tag))
                        mySumZHPrice = main_ParamList.StringToDouble(CStr(ListView5.Items(i).SubItems(1).Tag))
                        ' Each category's share of the before-discount total is rounded to two
                        ' decimals, for example 60 of 240 gives 25.00. A zero total yields 0
                        ' instead of dividing by zero.
                        If mySumPayVal = 0 Then myRefAmount = 0 Else myRefAmount = System.Math.Round((mySumZQPrice * 100) / mySumPayVal, 2)
                        mySumZQPrice = myRefAmount
                        ' The after-discount share uses the after-discount grand total as its
                        ' denominator, so each column's shares add up to about 100 on their own.
                        If myPayVal = 0 Then myRefAmount = 0 Else myRefAmount = System.Math.Round((mySumZHPrice * 100) / myPayVal, 2)
                        mySumZHPrice = myRefAmount
                        ListView5.Items(i).SubItems(2).Text = RSet(mySumZQPrice.ToString("f2"), 8) & "% | " & RSet(mySumZHPrice.ToString("f2"), 7) & "%"
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Both values are reset so that a missing or empty result leaves the whole-bill discount
        ' and service fee at 0 in the breakdown below.
        myRefAmount = 0
        mySumServerPrice = 0
        ' The whole-bill discount (AllBillRate) and service fee (Consum_Server) are read from the
        ' bill table alone, with the same filters and no join to items.
        sqlstr = "SELECT Sum(AllBillRate)AS SumAllBillRate,SUM(Consum_Server)AS SumServer FROM GXIFM_Meal_Bill"
        sqlstr = sqlstr & " WHERE Reckoning_Date>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND Reckoning_Date<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then sqlstr = sqlstr & " AND Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        If m_strDepartName.Length > 0 Then sqlstr = sqlstr & " AND Depart_Name='" & Replace(m_strDepartName, "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumAllBillRate")) Then myRefAmount = mds.Tables(0).Rows(0).Item("SumAllBillRate")
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumServer")) Then mySumServerPrice = mds.Tables(0).Rows(0).Item("SumServer")
                End If
            End If
            mds.Clear()
        End If
        myPriceVal = System.Math.Round(myPayVal + mySumServerPrice - myRefAmount, 1)

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = ""
        myItem.SubItems.Add("")
        myItem.SubItems.Add("")
        ListView5.Items.Add(myItem)

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "**营业汇总统计"
        myItem.SubItems.Add("营业项目金额 | 占销售总额百分比")
        myItem.SubItems.Add("")
        myItem.BackColor = Cyan
        myItem.UseItemStyleForSubItems = True
        ListView5.Items.Add(myItem)

        ' Every percentage in this section is relative to the before-discount sales total (1),
        ' which is why (1) itself is shown as 100. For example, with 1000 before discount, 900
        ' after, a 50 service fee and a 20 whole-bill discount, the lines read (2) 100 at 10%, (3)
        ' 900 at 90%, (4) 50 at 5%, (5) 950 at 95%, (6) 20 at 2%, and (7) 930 at 93%.
        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "∑销售总额（1）"
        myItem.SubItems.Add(RSet(mySumPayVal.ToString("f1"), 12) & " | " & RSet("100", 6) & "%")
        myItem.SubItems.Add("")
        ListView5.Items.Add(myItem)

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "∑折扣金额（2）"
        ' The discount (2) is derived as (1) minus the after-discount total rather than queried.
        ' This keeps it consistent with the category total row.
        mySumZQPrice = mySumPayVal - myPayVal
        If mySumPayVal = 0 Then mySumZHPrice = 0 Else mySumZHPrice = System.Math.Round((mySumZQPrice * 100) / mySumPayVal, 2)
        myItem.SubItems.Add(RSet(mySumZQPrice.ToString("f1"), 12) & " | " & RSet(mySumZHPrice.ToString("f2"), 6) & "%")
        myItem.SubItems.Add("")
        ListView5.Items.Add(myItem)

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "∑折后金额（3）=（1）-（2）"
        If mySumPayVal = 0 Then mySumZHPrice = 0 Else mySumZHPrice = System.Math.Round((myPayVal * 100) / mySumPayVal, 2)
        myItem.SubItems.Add(RSet(myPayVal.ToString("f1"), 12) & " | " & RSet(mySumZHPrice.ToString("f2"), 6) & "%")
        myItem.SubItems.Add("")
        ListView5.Items.Add(myItem)

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "∑服务费  （4）"
        If mySumPayVal = 0 Then mySumZHPrice = 0 Else mySumZHPrice = System.Math.Round((mySumServerPrice * 100) / mySumPayVal, 2)
        myItem.SubItems.Add(RSet(mySumServerPrice.ToString("f1"), 12) & " | " & RSet(mySumZHPrice.ToString("f2"), 6) & "%")
        myItem.SubItems.Add("")
        ListView5.Items.Add(myItem)

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "∑应收金额（5）=（3）+（4）"
        ' mySumZQPrice now holds the receivable amount (5). Line (7) below subtracts the
        ' whole-bill discount from this same variable.
        mySumZQPrice = myPayVal + mySumServerPrice
        If mySumPayVal = 0 Then mySumZHPrice = 0 Else mySumZHPrice = System.Math.Round((mySumZQPrice * 100) / mySumPayVal, 2)
        myItem.SubItems.Add(RSet(mySumZQPrice.ToString("f1"), 12) & " | " & RSet(mySumZHPrice.ToString("f2"), 6) & "%")
        myItem.SubItems.Add("")
        ListView5.Items.Add(myItem)

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "∑整单折扣（6）"
        If mySumPayVal = 0 Then mySumZHPrice = 0 Else mySumZHPrice = System.Math.Round((myRefAmount * 100) / mySumPayVal, 2)
        myItem.SubItems.Add(RSet(myRefAmount.ToString("f1"), 12) & " | " & RSet(mySumZHPrice.ToString("f2"), 6) & "%")
        myItem.SubItems.Add("")
        ListView5.Items.Add(myItem)

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "∑实收金额（7）=（5）-（6）"
        mySumZQPrice = mySumZQPrice - myRefAmount
        If mySumPayVal = 0 Then mySumZHPrice = 0 Else mySumZHPrice = System.Math.Round((mySumZQPrice * 100) / mySumPayVal, 2)
        myItem.SubItems.Add(RSet(mySumZQPrice.ToString("f1"), 12) & " | " & RSet(mySumZHPrice.ToString("f2"), 6) & "%")
        myItem.SubItems.Add("")
        ListView5.Items.Add(myItem)

        ' From here on, mySumPayVal is reused as the total of all payments.
        mySumPayVal = 0
        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = ""
        myItem.SubItems.Add("")
        myItem.SubItems.Add("")
        ListView5.Items.Add(myItem)

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "**营业付款方式统计"
        myItem.SubItems.Add("营业付款金额 | 占付款总额百分比")
        myItem.SubItems.Add("")
        myItem.BackColor = Cyan
        myItem.UseItemStyleForSubItems = True
        ListView5.Items.Add(myItem)

        ' Payment records are joined to their bills by Bill_No so the bill date, chain and
        ' department filters apply. They are then summed per PayForType.
        sqlstr = "SELECT b.PayForType,SUM(b.PayForVal)AS SumPayVal FROM GXIFM_Meal_Bill a,GXIFM_Reckon_List b"
        sqlstr = sqlstr & " WHERE a.Bill_No=b.Bill_No"
        sqlstr = sqlstr & " AND a.Reckoning_Date>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND a.Reckoning_Date<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        If m_strDepartName.Length > 0 Then sqlstr = sqlstr & " AND a.Depart_Name='" & Replace(m_strDepartName, "'", "''") & "'"
        sqlstr = sqlstr & " GROUP BY b.PayForType ORDER BY b.PayForType ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                myRow = mds.Tables(0).Rows.Count
                If myRow > 0 Then
                    myRow = myRow - 1
                    ' The first pass only totals the payments so the second pass can give each
                    ' method its share. For example, cash 600 and card 400 give 60 and 40.
                    For i = 0 To myRow
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumPayVal")) Then
                            myPriceVal = mds.Tables(0).Rows(i).Item("SumPayVal")
                            mySumPayVal = mySumPayVal + myPriceVal
                        End If
                    Next

                    myCustomCount = 1
                    For i = 0 To myRow
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PayForType")) Then myStr = Trim(mds.Tables(0).Rows(i).Item("PayForType")) Else myStr = ""
                        If myStr = "" Then myStr = "其他"
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumPayVal")) Then myPriceVal = mds.Tables(0).Rows(i).Item("SumPayVal") Else myPriceVal = 0
                        ' The share is rounded to one decimal and then shown with two places, so
                        ' 37.5 appears as 37.50.
                        If mySumPayVal = 0 Then mySumZHPrice = 0 Else mySumZHPrice = System.Math.Round((myPriceVal * 100) / mySumPayVal, 1)

                        myItem = New System.Windows.Forms.ListViewItem
                        myItem.Text = " " & Trim(myCustomCount.ToString) & "|" & myStr
                        myItem.SubItems.Add(RSet(myPriceVal.ToString("f1"), 12) & " | " & RSet(mySumZHPrice.ToString("f2"), 6) & "%")
                        myItem.SubItems.Add(" ")
                        ListView5.Items.Add(myItem)
                        myCustomCount = myCustomCount + 1
                    Next

                    myRefAmount = System.Math.Round(mySumPayVal - myPayVal, 1)
                    myItem = New System.Windows.Forms.ListViewItem
                    myItem.Text = "∑付款合计:"
                    myItem.SubItems.Add(RSet(mySumPayVal.ToString("f1"), 12))
                    myItem.SubItems.Add(" ")
                    myItem.BackColor = Cyan
                    myItem.UseItemStyleForSubItems = True
                    ListView5.Items.Add(myItem)
                End If
            End If
            mds.Clear()
        End If

        ' These counters are cleared for the shift section. mySumServerPrice is reused here as the
        ' shift revenue total, not as the service fee.
        mySumServerPrice = 0
        mySumMemberCount = 0
        mySumBillCount = 0
        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = ""
        myItem.SubItems.Add("")
        myItem.SubItems.Add("")
        ListView5.Items.Add(myItem)

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "**营业班次统计"
        myItem.SubItems.Add("班次营业金额 | 占营业总额百分比")
        myItem.SubItems.Add("班次宾客数 | 占宾客总数百分比")
        myItem.BackColor = Cyan
        myItem.UseItemStyleForSubItems = True
        ListView5.Items.Add(myItem)

        ' For each Meal_Type this query sums the actual amount (Consum_Fact) and the guest count
        ' (Custom_Count) and counts the bills. The bill and guest totals feed the averages at the
        ' end.
        sqlstr = "SELECT Meal_Type,SUM(Consum_Fact)AS SumVal,SUM(Custom_Count)AS SumMan,Count(Bill_No)AS BillCount FROM GXIFM_Meal_Bill"
        sqlstr = sqlstr & " WHERE Reckoning_Date>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND Reckoning_Date<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then sqlstr = sqlstr & " AND Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        If m_strDepartName.Length > 0 Then sqlstr = sqlstr & " AND Depart_Name='" & Replace(m_strDepartName, "'", "''") & "'"
        sqlstr = sqlstr & " GROUP BY Meal_Type ORDER BY Meal_Type ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                myRow = mds.Tables(0).Rows.Count
                If myRow > 0 Then
                    myRow = myRow - 1
                    ' The first pass accumulates revenue, guest and bill totals across all shifts.
                    ' NULL sums are skipped rather than treated as errors.
                    For i = 0 To myRow
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumVal")) Then
                            myPriceVal = mds.Tables(0).Rows(i).Item("SumVal")
                            mySumServerPrice = mySumServerPrice + myPriceVal
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumMan")) Then
                            mySumMemberCount = mySumMemberCount + mds.Tables(0).Rows(i).Item("SumMan")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("BillCount")) Then
                            mySumBillCount = mySumBillCount + mds.Tables(0).Rows(i).Item("BillCount")
                        End If
                    Next

                    myCustomCount = 1
                    For i = 0 To myRow
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Meal_Type")) Then myStr = Trim(mds.Tables(0).Rows(i).Item("Meal_Type")) Else myStr = ""
                        If myStr = "" Then myStr = "其他"
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumVal")) Then myPriceVal = mds.Tables(0).Rows(i).Item("SumVal") Else myPriceVal = 0
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumMan")) Then myManCount = CLng(mds.Tables(0).Rows(i).Item("SumMan")) Else myManCount = 0
                        ' Revenue share is measured against total shift revenue and guest share
                        ' against total guests. For example, 30 of 120 guests gives 25.0.
                        If mySumServerPrice = 0 Then mySumZHPrice = 0 Else mySumZHPrice = System.Math.Round((myPriceVal * 100) / mySumServerPrice, 1)
                        If mySumMemberCount = 0 Then mySumZQPrice = 0 Else mySumZQPrice = System.Math.Round((myManCount * 100) / mySumMemberCount, 1)

                        myItem = New System.Windows.Forms.ListViewItem
                        myItem.Text = " " & Trim(myCustomCount.ToString) & "|" & myStr
                        myItem.SubItems.Add(RSet(myPriceVal.ToString("f1"), 12) & " | " & RSet(mySumZHPrice.ToString("f2"), 6) & "%")
                        myItem.SubItems.Add(RSet(myManCount.ToString, 10) & " | " & RSet(mySumZQPrice.ToString("f2"), 6) & "%")
                        ListView5.Items.Add(myItem)
                        myCustomCount = myCustomCount + 1
                    Next

                    myRefAmount = System.Math.Round(mySumPayVal - myPayVal, 1)
                    myItem = New System.Windows.Forms.ListViewItem
                    myItem.Text = "∑营业合计:"
                    myItem.SubItems.Add(RSet(mySumServerPrice.ToString("f1"), 12))
                    myItem.SubItems.Add(RSet(mySumMemberCount.ToString(), 10))
                    myItem.BackColor = Cyan
                    myItem.UseItemStyleForSubItems = True
                    ListView5.Items.Add(myItem)
                End If
            End If
            mds.Clear()
        End If

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = ""
        myItem.SubItems.Add("")
        myItem.SubItems.Add("")
        ListView5.Items.Add(myItem)

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "∑单据数量: " & Trim(mySumBillCount.ToString)
        ' The average per bill divides the after-discount item total from the first section by the
        ' bill count, for example 900 over 30 bills gives 30.0. With no bills the total itself is
        ' shown rather than dividing by zero.
        If mySumBillCount = 0 Then myRefAmount = myPayVal Else myRefAmount = System.Math.Round(myPayVal / mySumBillCount, 1)
        myItem.SubItems.Add("平均每单消费额: " & Trim(myRefAmount.ToString))
        ' The average guests per bill uses the same zero-bill fallback, showing the guest total
        ' instead.
        If mySumBillCount = 0 Then mySumZQPrice = mySumMemberCount Else mySumZQPrice = System.Math.Round(mySumMemberCount / mySumBillCount, 1)
        myItem.SubItems.Add("平均每单人数: " & Trim(mySumZQPrice.ToString))
        ListView5.Items.Add(myItem)
        ' The table-occupancy row uses the bill count as the number of tables. It repeats the
        ' per-bill averages computed just above.
        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "∑桌台占用: " & Trim(mySumBillCount.ToString)
        myItem.SubItems.Add("平均每桌消费额: " & Trim(myRefAmount.ToString))
        myItem.SubItems.Add("平均每桌人数: " & Trim(mySumZQPrice.ToString))
        ListView5.Items.Add(myItem)

        myItem = New System.Windows.Forms.ListViewItem
        myItem.Text = "∑宾客总数: " & Trim(mySumMemberCount.ToString)
        ' The per-guest average also divides the after-discount item total, for example 900 over
        ' 120 guests gives 7.5. With no guests it falls back to that total.
        If mySumMemberCount = 0 Then myRefAmount = myPayVal Else myRefAmount = System.Math.Round(myPayVal / mySumMemberCount, 1)
        myItem.SubItems.Add("平均人均消费额: " & Trim(myRefAmount.ToString))
        myItem.SubItems.Add(" ")
        ListView5.Items.Add(myItem)

        If ListView5.Items.Count > mySelRow Then ListView5.Items(mySelRow).Selected = True
        UcWaiterFor1.CloseWaitFor()
        ' Marks slot 4 as refreshed. This is reached only when no error jumped to Err_.
        m_blnHaveRef(4) = True
        Exit Sub
Err_:
        UcWaiterFor1.CloseWaitFor()
        ListView5.Items.Clear()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
End Class
