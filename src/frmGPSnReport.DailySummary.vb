' Builds a multi-section business summary in ListView5 for the dates from DateTime1 to DateTime2,
' optionally limited to one chain number. It runs four queries through GetDateSet in order: sales
' per item type before and after discount, the summed whole-bill discount, totals per payment
' type, and revenue, guests and bill counts per shift. Averages per bill, table and guest come
' last. The shared class fields sqlstr, mds and m_strSelChainNo are overwritten on each run, and
' m_blnHaveRef(4) is set only when every step completes.
Option Strict Off
Option Explicit On
Partial Public Class frmGPSnReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Report grid with three columns: Text, SubItems(1) and SubItems(2). Every row adds exactly
    ''' two subitems, so code that indexes SubItems(2) on any row can rely on it existing.
    ''' </summary>
    Friend WithEvents ListView5 As ListViewDoubleBuffered

    ''' <summary>
    ''' Clears and rebuilds the report, appending each section in sequence. The selected row is
    ''' remembered by position, not content, and reselected at the end.
    ''' </summary>
    Private Sub RefreshMealDayTJ()
        ' Any runtime error jumps to ErrHand, including a failed query or a late-bound conversion
        ' of an unexpected database value, so the wait overlay is still closed.
        On Error GoTo ErrHand

        ' The wait message is shown before any query runs and is closed on both the success path
        ' and the error path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' SumZQVal and SumZHVal hold the sales totals before and after discount. SumZEVal is
        ' scratch space, reused for each row's discount amount and later for percentages.
        Dim SumZEVal As Double
        Dim SumZQVal As Double
        Dim SumZHVal As Double
        Dim SumSFVal As Double
        Dim SumSSVal As Double
        Dim SumZFKVal As Double
        Dim SumYE As Double
        Dim SumPayVal As Double
        Dim ValBL As Double
        ' Guest and bill counts are Int64; SumTQKCVal is reused as the guest count of a single
        ' shift.
        Dim SumTQKCVal As Int64
        Dim SumMan As Int64
        Dim SumBill As Int64
        Dim CurrentVal As Double
        Dim BLVal As Double
        Dim ItemTypeStr As String
        Dim SumAllBillRate As Double
        Dim SelIndex As Integer

        Dim TmpVal As Double
        Dim TmpVal1 As Double
        Dim ItemIndex As Integer
        Dim ColIndex As Integer
        Dim PayForType As String

        SumZEVal = 0
        SumZQVal = 0
        SumZHVal = 0
        SumSFVal = 0
        SumSSVal = 0
        SumZFKVal = 0
        SumAllBillRate = 0
        ' The index is captured before Clear because clearing drops the selection.
        If (ListView5.SelectedItems.Count > 0) Then
            SelIndex = ListView5.SelectedItems.Item(0).Index
        Else
            SelIndex = 0
        End If
        ListView5.Items.Clear()

        ' An empty chain number means no Chain_No filter is added to any of the queries.
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)

        Dim tmpItem As ListViewItem

        ' Header rows are cyan; UseItemStyleForSubItems makes the subitems share the row's back
        ' colour.
        tmpItem = New ListViewItem
        tmpItem.Text = "**项目大类销售统计"
        tmpItem.SubItems.Add("销售金额[折扣前 - 折扣后      = 折扣金额]")
        tmpItem.SubItems.Add("[折前 | 折后 ]占总销售额百分比")
        tmpItem.BackColor = Color.Cyan
        tmpItem.UseItemStyleForSubItems = True
        ListView5.Items.Add(tmpItem)

        Dim ItemCount As Integer

        ' ItemCount numbers the detail rows 1..n and is reset at the start of each section.
        ItemCount = 1

        ' Item_Rate acts as a percentage. Example: price 20, count 3, rate 80 gives 60.0 before
        ' and 48.0 after discount, because 60 × 80 × 0.01 = 48.
        sqlstr = "SELECT b.Item_Type,SUM(b.Item_Price * b.Item_Count)AS SumZQVal,SUM(b.Item_Price * b.Item_Count * b.Item_Rate * 0.01)AS SumZHVal"
        sqlstr = sqlstr + " FROM RENTATIX_Sn_Bill a,RENTATIX_Sn_Bill_Item b WHERE a.Bill_No=b.Bill_No"
        ' The range runs from the start of DateTime1's day through 23:59:59 of DateTime2's day,
        ' both written as yyyy-MM-dd text.
        sqlstr = sqlstr + " AND a.ReckonTime>='" + DateTime1.Value.ToString("yyyy-MM-dd") + "'"
        sqlstr = sqlstr + " AND a.ReckonTime<='" + DateTime2.Value.ToString("yyyy-MM-dd") + " 23:59:59'"

        If m_strSelChainNo.Length > 0 Then
            ' Doubling single quotes keeps a chain number that contains a quote inside the SQL
            ' literal.
            sqlstr = sqlstr + " AND a.Chain_No='" + Replace(Trim(m_strSelChainNo), "'", "''") + "'"
        End If

        sqlstr = sqlstr + " GROUP BY b.Item_Type ORDER BY b.Item_Type ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then

            If (mds.Tables.Count > 0) Then

                ' ColIndex first holds the row count and then the last row index, so an empty
                ' result skips the loop entirely.
                ColIndex = mds.Tables(0).Rows.Count

                If (ColIndex > 0) Then

                    ColIndex = ColIndex - 1

                    For ItemIndex = 0 To ColIndex

                        ' A null or blank Item_Type is labelled 其他 ("other").
                        If Not (IsDBNull(mds.Tables(0).Rows(ItemIndex).Item("Item_Type"))) Then
                            ItemTypeStr = Trim(mds.Tables(0).Rows(ItemIndex).Item("Item_Type"))
                        Else
                            ItemTypeStr = ""
                        End If

                        If (ItemTypeStr = "") Then
                            ItemTypeStr = "其他"
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(ItemIndex).Item("SumZQVal"))) Then
                            CurrentVal = mds.Tables(0).Rows(ItemIndex).Item("SumZQVal")
                        Else
                            CurrentVal = 0
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(ItemIndex).Item("SumZHVal"))) Then
                            BLVal = mds.Tables(0).Rows(ItemIndex).Item("SumZHVal")
                        Else
                            BLVal = 0
                        End If

                        ' Discount amount for this category, rounded to one decimal; with the
                        ' example above, 60 − 48 = 12.0.
                        SumZEVal = Math.Round(CurrentVal - BLVal, 1)

                        SumZQVal = SumZQVal + CurrentVal
                        SumZHVal = SumZHVal + BLVal

                        tmpItem = New ListViewItem
                        ' Labels look like " 1|TypeName". The same format is used in every
                        ' section.
                        tmpItem.Text = " " & Trim(ItemCount.ToString) & "" & "|" & "" & ItemTypeStr
                        ' RSet right-aligns into 12 characters and LSet left-aligns into 11, so
                        ' the amounts line up in a fixed-width display. Longer text is cut to that
                        ' width.
                        tmpItem.SubItems.Add("   " + RSet(CurrentVal.ToString("f1"), 12) + " - " + _
                        LSet(Trim(BLVal.ToString("f1")), 11) + " = " + Trim(SumZEVal.ToString("f1")))
                        tmpItem.SubItems.Add(" ")
                        ' The Tags keep the before, after and difference values as one-decimal
                        ' strings. The percentage pass below parses Tag and SubItems(1).Tag back,
                        ' so its percentages are based on these rounded values.
                        tmpItem.Tag = Trim(CurrentVal.ToString("f1"))
                        tmpItem.SubItems(1).Tag = Trim(BLVal.ToString("f1"))
                        tmpItem.SubItems(2).Tag = Trim(SumZEVal.ToString("f1"))
                        ItemCount = ItemCount + 1
                        ListView5.Items.Add(tmpItem)

                    Next

                    ' Grand discount for the totals row, from the running sums rather than from
                    ' the rounded row values.
                    SumZEVal = Math.Round(SumZQVal - SumZHVal, 1)

                    tmpItem = New ListViewItem
                    tmpItem.Text = "∑销售合计:"
                    tmpItem.SubItems.Add("   " + RSet(SumZQVal.ToString("f1"), 12) + " - " + _
                    LSet(Trim(SumZHVal.ToString("f1")), 11) + " = " + Trim(SumZEVal.ToString("f1")))
                    tmpItem.SubItems.Add(" ")
                    tmpItem.Tag = Trim(SumZQVal.ToString("f1"))
                    tmpItem.BackColor = Color.Cyan
                    tmpItem.UseItemStyleForSubItems = True
                    ListView5.Items.Add(tmpItem)

                    ' The loop runs from index 1 to Count−2: it skips the header at index 0 and
                    ' the totals row just added, covering exactly the category rows. Adding rows
                    ' before this loop would shift that range.
                    ColIndex = ListView5.Items.Count - 2
                    For ItemIndex = 1 To ColIndex
                        CurrentVal = main_ParamList.StringToDouble(ListView5.Items(ItemIndex).Tag)
                        BLVal = main_ParamList.StringToDouble(ListView5.Items(ItemIndex).SubItems.Item(1).Tag)
                        ' A zero total gives 0% instead of the Infinity or NaN that Double
                        ' division by zero would produce.
                        If (SumZQVal = 0) Then
                            SumZEVal = 0
                            GoTo jmpHereFirst
                        Else
                            ' Example: a category with 60 out of a 200 total gives 30.00.
                            SumZEVal = Math.Round(CurrentVal * 100 / SumZQVal, 2)
                        End If
jmpHereFirst:
                        CurrentVal = SumZEVal '折前
                        If (SumZHVal = 0) Then
                            SumZEVal = 0
                            GoTo jmpHereSec
                        Else
                            SumZEVal = Math.Round(BLVal * 100 / SumZHVal, 2)
                        End If
jmpHereSec:
                        BLVal = SumZEVal '折后
                        ' Overwrites the blank placeholder in the third column with "before% |
                        ' after%".
                        ListView5.Items(ItemIndex).SubItems.Item(2).Text = RSet(CurrentVal.ToString("f2"), 8) + "% | " + _
                        RSet(BLVal.ToString("f2"), 7) + "%"
                    Next

                End If

            End If

            ' mds is reused by the next query; Clear empties its tables first.
            mds.Clear()

        End If

        SumYE = 0 '应收金额
        SumAllBillRate = 0 '整单折扣
        SumSSVal = 0

        ' Sums AllBillRate over the bills in range straight from the bill table, with no item
        ' join. It is shown as whole-bill discount (6) and subtracted from the amount due.
        sqlstr = "SELECT Sum(AllBillRate)AS SumAllBillRate FROM RENTATIX_Sn_Bill"
        sqlstr = sqlstr + " WHERE ReckonTime>='" + DateTime1.Value.ToString("yyyy-MM-dd") + "'"
        sqlstr = sqlstr + " AND ReckonTime<='" + DateTime2.Value.ToString("yyyy-MM-dd") + " 23:59:59'"

        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr + " AND Chain_No='" + Replace(Trim(m_strSelChainNo), "'", "''") + "'"
        End If

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then

            If (mds.Tables.Count > 0) AndAlso (mds.Tables(0).Rows.Count > 0) Then

                ' With no matching bills, SUM returns null, which is treated as 0.
                If Not (IsDBNull(mds.Tables(0).Rows(0).Item("SumAllBillRate"))) Then
                    SumAllBillRate = mds.Tables(0).Rows(0).Item("SumAllBillRate")
                Else
                    SumAllBillRate = 0
                End If

            End If

            mds.Clear()

        End If

        '--实收
        SumSSVal = Math.Round(SumZHVal + SumSFVal - SumAllBillRate, 1)

        ' Blank separator row between sections.
        tmpItem = New ListViewItem
        tmpItem.Text = ""
        tmpItem.SubItems.Add("")
        tmpItem.SubItems.Add("")
        ListView5.Items.Add(tmpItem)

        tmpItem = New ListViewItem
        tmpItem.Text = "**营业汇总统计"
        tmpItem.SubItems.Add("营业项目金额 | 占销售总额百分比")
        tmpItem.SubItems.Add("")
        tmpItem.BackColor = Color.Cyan
        tmpItem.UseItemStyleForSubItems = True
        ListView5.Items.Add(tmpItem)

        ' Rows (1) to (7) each show an amount and its share of the before-discount total,
        ' SumZQVal. Row (1) is written as a fixed 100.
        tmpItem = New ListViewItem
        tmpItem.Text = "∑销售总额（1）"
        tmpItem.SubItems.Add(RSet(SumZQVal.ToString("f1"), 12) + " | " + _
        RSet("100", 6) + "%")
        tmpItem.SubItems.Add("")
        ListView5.Items.Add(tmpItem)

        tmpItem = New ListViewItem
        tmpItem.Text = "∑折扣金额（2）"
        ' Example: 200 before and 170 after gives a discount of 30.0, shown as 15.00%.
        TmpVal = SumZQVal - SumZHVal
        If (SumZQVal = 0) Then
            TmpVal1 = 0
        Else
            TmpVal1 = Math.Round(TmpVal * 100 / SumZQVal, 2)
        End If
        tmpItem.SubItems.Add(RSet(TmpVal.ToString("f1"), 12) + " | " + _
        RSet(TmpVal1.ToString("f2"), 6) + "%")
        tmpItem.SubItems.Add("")
        ListView5.Items.Add(tmpItem)

        tmpItem = New ListViewItem
        tmpItem.Text = "∑折后金额（3）=（1）-（2）"
        If (SumZQVal = 0) Then
            TmpVal1 = 0
        Else
            TmpVal1 = Math.Round(SumZHVal * 100 / SumZQVal, 2)
        End If
        tmpItem.SubItems.Add(RSet(SumZHVal.ToString("f1"), 12) + " | " + _
        RSet(TmpVal1.ToString("f2"), 6) + "%")
        tmpItem.SubItems.Add("")
        ListView5.Items.Add(tmpItem)

        tmpItem = New ListViewItem
        tmpItem.Text = "∑服务费  （4）"
        If (SumZQVal = 0) Then
            TmpVal1 = 0
        Else
            TmpVal1 = Math.Round(SumSFVal * 100 / SumZQVal, 2)
        End If
        tmpItem.SubItems.Add(RSet(SumSFVal.ToString("f1"), 12) + " | " + _
        RSet(TmpVal1.ToString("f2"), 6) + "%")
        tmpItem.SubItems.Add("")
        ListView5.Items.Add(tmpItem)

        tmpItem = New ListViewItem
        tmpItem.Text = "∑应收金额（5）=（3）+（4）"
        ' TmpVal keeps amount due (5) here, and row (7) subtracts from it. No other assignment to
        ' TmpVal may be placed between these two rows.
        TmpVal = SumZHVal + SumSFVal
        If (SumZQVal = 0) Then
            TmpVal1 = 0
        Else
            TmpVal1 = Math.Round(TmpVal * 100 / SumZQVal, 2)
        End If
        tmpItem.SubItems.Add(RSet(TmpVal.ToString("f1"), 12) + " | " + _
        RSet(TmpVal1.ToString("f2"), 6) + "%")
        tmpItem.SubItems.Add("")
        ListView5.Items.Add(tmpItem)

        tmpItem = New ListViewItem
        tmpItem.Text = "∑整单折扣（6）"
        If (SumZQVal = 0) Then
            TmpVal1 = 0
        Else
            TmpVal1 = Math.Round(SumAllBillRate * 100 / SumZQVal, 2)
        End If
        tmpItem.SubItems.Add(RSet(SumAllBillRate.ToString("f1"), 12) + " | " + _
        RSet(TmpVal1.ToString("f2"), 6) + "%")
        tmpItem.SubItems.Add("")
        ListView5.Items.Add(tmpItem)

        tmpItem = New ListViewItem
        tmpItem.Text = "∑实收金额（7）=（5）-（6）"
        ' Example: amount due 170 minus whole-bill discount 5 gives 165.0, shown as 82.50% of a
        ' 200 total.
        TmpVal = TmpVal - SumAllBillRate
        If (SumZQVal = 0) Then
            TmpVal1 = 0
        Else
            TmpVal1 = Math.Round(TmpVal * 100 / SumZQVal, 2)
        End If
        tmpItem.SubItems.Add(RSet(TmpVal.ToString("f1"), 12) + " | " + _
        RSet(TmpVal1.ToString("f2"), 6) + "%")
        tmpItem.SubItems.Add("")
        ListView5.Items.Add(tmpItem)


        '----------------------------------------------------------------------
        '统计付款方式
        '----------------------------------------------------------------------
        SumZFKVal = 0

        tmpItem = New ListViewItem
        tmpItem.Text = ""
        tmpItem.SubItems.Add("")
        tmpItem.SubItems.Add("")
        ListView5.Items.Add(tmpItem)

        tmpItem = New ListViewItem
        tmpItem.Text = "**营业付款方式统计"
        tmpItem.SubItems.Add("营业付款金额 | 占付款总额百分比")
        tmpItem.SubItems.Add("")
        tmpItem.BackColor = Color.Cyan
        tmpItem.UseItemStyleForSubItems = True
        ListView5.Items.Add(tmpItem)

        ' Payment rows are joined to bills on Bill_No so the same date and chain filters apply,
        ' and are grouped by PayForType.
        sqlstr = "SELECT b.PayForType,SUM(b.PayForVal)AS SumPayVal FROM RENTATIX_Sn_Bill a,RENTATIX_Sn_Reckon b"
        sqlstr = sqlstr + " WHERE a.Bill_No=b.Bill_No"
        sqlstr = sqlstr + " AND a.ReckonTime>='" + DateTime1.Value.ToString("yyyy-MM-dd") + "'"
        sqlstr = sqlstr + " AND a.ReckonTime<='" + DateTime2.Value.ToString("yyyy-MM-dd") + " 23:59:59'"

        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr + " AND a.Chain_No='" + Replace(Trim(m_strSelChainNo), "'", "''") + "'"
        End If

        sqlstr = sqlstr + " GROUP BY b.PayForType ORDER BY b.PayForType ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then

            If (mds.Tables.Count > 0) Then

                ColIndex = mds.Tables(0).Rows.Count

                If (ColIndex > 0) Then

                    ColIndex = ColIndex - 1

                    For ItemIndex = 0 To ColIndex

                        ' The first pass over the rows only totals the non-null sums, so the
                        ' second pass can give each payment type its share of the payment total.
                        If Not (IsDBNull(mds.Tables(0).Rows(ItemIndex).Item("SumPayVal"))) Then
                            SumPayVal = mds.Tables(0).Rows(ItemIndex).Item("SumPayVal")
                            SumZFKVal = SumZFKVal + SumPayVal
                        End If

                    Next

                    ItemCount = 1

                    For ItemIndex = 0 To ColIndex

                        If Not (IsDBNull(mds.Tables(0).Rows(ItemIndex).Item("PayForType"))) Then
                            PayForType = Trim(mds.Tables(0).Rows(ItemIndex).Item("PayForType"))
                        Else
                            PayForType = ""
                        End If

                        If (PayForType = "") Then
                            PayForType = "其他"
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(ItemIndex).Item("SumPayVal"))) Then
                            SumPayVal = mds.Tables(0).Rows(ItemIndex).Item("SumPayVal")
                        Else
                            SumPayVal = 0
                        End If

                        If (SumZFKVal = 0) Then
                            ValBL = 0
                        Else
                            ' Shares are relative to the payment total, not to sales. They are
                            ' rounded to one decimal but shown with two: one third of the total
                            ' displays as 33.30.
                            ValBL = Math.Round(SumPayVal * 100 / SumZFKVal, 1)
                        End If

                        tmpItem = New ListViewItem
                        tmpItem.Text = " " & Trim(ItemCount.ToString) & "" & "|" & "" & PayForType
                        tmpItem.SubItems.Add(RSet(SumPayVal.ToString("f1"), 12) + " | " + _
                        RSet(ValBL.ToString("f2"), 6) + "%")
                        tmpItem.SubItems.Add(" ")
                        ListView5.Items.Add(tmpItem)

                        ItemCount = ItemCount + 1

                    Next

                    SumPayVal = Math.Round(SumZQVal - SumZHVal, 1)

                    tmpItem = New ListViewItem
                    tmpItem.Text = "∑付款合计:"
                    ' The payment totals row shows only the amount, with no percentage.
                    tmpItem.SubItems.Add(RSet(SumZFKVal.ToString("f1"), 12))
                    tmpItem.SubItems.Add(" ")
                    tmpItem.BackColor = Color.Cyan
                    tmpItem.UseItemStyleForSubItems = True
                    ListView5.Items.Add(tmpItem)

                End If

            End If

            mds.Clear()

        End If

        ' Reset per run because the shift section accumulates into these counters.
        SumTQKCVal = 0
        SumMan = 0
        SumBill = 0

        tmpItem = New ListViewItem
        tmpItem.Text = ""
        tmpItem.SubItems.Add("")
        tmpItem.SubItems.Add("")
        ListView5.Items.Add(tmpItem)

        tmpItem = New ListViewItem
        tmpItem.Text = "**营业班次统计"
        tmpItem.SubItems.Add("班次营业金额 | 占营业总额百分比")
        tmpItem.SubItems.Add("班次宾客数 | 占宾客总数百分比")
        tmpItem.BackColor = Color.Cyan
        tmpItem.UseItemStyleForSubItems = True
        ListView5.Items.Add(tmpItem)

        ' Groups bills by Runs_Name (shown as the shift) and sums PayFor_Sum, Man_Count and the
        ' bill count. This revenue total, SumYE, is separate from the item-based sales totals.
        sqlstr = "SELECT Runs_Name AS Meal_Type,SUM(PayFor_Sum)AS SumVal,SUM(Man_Count)AS SumMan,Count(Bill_No)AS BillCount FROM RENTATIX_Sn_Bill"
        sqlstr = sqlstr + " WHERE ReckonTime>='" + DateTime1.Value.ToString("yyyy-MM-dd") + "'"
        sqlstr = sqlstr + " AND ReckonTime<='" + DateTime2.Value.ToString("yyyy-MM-dd") + " 23:59:59'"

        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr + " AND Chain_No='" + Replace(Trim(m_strSelChainNo), "'", "''") + "'"
        End If

        sqlstr = sqlstr + " GROUP BY Runs_Name ORDER BY Runs_Name ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then

            If (mds.Tables.Count > 0) Then

                ColIndex = mds.Tables(0).Rows.Count

                If (ColIndex > 0) Then

                    ColIndex = ColIndex - 1

                    ' The first pass builds the revenue, guest and bill totals that the second
                    ' pass divides by.
                    For ItemIndex = 0 To ColIndex

                        If Not (IsDBNull(mds.Tables(0).Rows(ItemIndex).Item("SumVal"))) Then
                            CurrentVal = mds.Tables(0).Rows(ItemIndex).Item("SumVal")
                            SumYE = SumYE + CurrentVal
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(ItemIndex).Item("SumMan"))) Then
                            ' Under Option Strict Off this addition is late-bound on the database
                            ' value.
                            SumMan = SumMan + mds.Tables(0).Rows(ItemIndex).Item("SumMan")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(ItemIndex).Item("BillCount"))) Then
                            SumBill = SumBill + mds.Tables(0).Rows(ItemIndex).Item("BillCount")
                        End If

                    Next

                    ItemCount = 1
                    For ItemIndex = 0 To ColIndex

                        If Not (IsDBNull(mds.Tables(0).Rows(ItemIndex).Item("Meal_Type"))) Then
                            ItemTypeStr = Trim(mds.Tables(0).Rows(ItemIndex).Item("Meal_Type"))
                        Else
                            ItemTypeStr = ""
                        End If

                        If (ItemTypeStr = "") Then
                            ItemTypeStr = "其他"
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(ItemIndex).Item("SumVal"))) Then
                            CurrentVal = mds.Tables(0).Rows(ItemIndex).Item("SumVal")
                        Else
                            CurrentVal = 0
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(ItemIndex).Item("SumMan"))) Then
                            ' The current shift's guest count.
                            SumTQKCVal = mds.Tables(0).Rows(ItemIndex).Item("SumMan")
                        Else
                            SumTQKCVal = 0
                        End If

                        If (SumYE = 0) Then
                            ValBL = 0
                        Else
                            ValBL = Math.Round(CurrentVal * 100 / SumYE, 1)
                        End If

                        If (SumMan = 0) Then
                            BLVal = 0
                        Else
                            ' Example: 30 guests out of 120 gives 25.0, displayed as 25.00%.
                            BLVal = Math.Round(SumTQKCVal * 100 / SumMan, 1)
                        End If

                        tmpItem = New ListViewItem
                        tmpItem.Text = " " & Trim(ItemCount.ToString) & "" & "|" & "" & ItemTypeStr
                        tmpItem.SubItems.Add(RSet(CurrentVal.ToString("f1"), 12) + " | " + _
                        RSet(ValBL.ToString("f2"), 6) + "%")
                        tmpItem.SubItems.Add(RSet(SumTQKCVal.ToString(), 10) + " | " + _
                        RSet(BLVal.ToString("f2"), 6) + "%")
                        ListView5.Items.Add(tmpItem)

                        ItemCount = ItemCount + 1

                    Next

                    SumZEVal = Math.Round(SumZQVal - SumZHVal, 1)

                    tmpItem = New ListViewItem
                    tmpItem.Text = "∑营业合计:"
                    tmpItem.SubItems.Add(RSet(SumYE.ToString("f1"), 12))
                    tmpItem.SubItems.Add(RSet(SumMan.ToString(), 10))
                    tmpItem.BackColor = Color.Cyan
                    tmpItem.UseItemStyleForSubItems = True
                    ListView5.Items.Add(tmpItem)

                End If

            End If

            mds.Clear()

        End If

        tmpItem = New ListViewItem
        tmpItem.Text = ""
        tmpItem.SubItems.Add("")
        tmpItem.SubItems.Add("")
        ListView5.Items.Add(tmpItem)

        tmpItem = New ListViewItem
        ' The averages divide the after-discount item total SumZHVal, not the shift revenue.
        ' Example: 170 over 4 bills gives 42.5. With zero bills, the whole total is shown instead
        ' of an average.
        tmpItem.Text = "∑单据数量: " + Trim(SumBill.ToString)
        If (SumBill = 0) Then
            TmpVal = SumZHVal
        Else
            TmpVal = Math.Round(SumZHVal / SumBill, 1) '平均每单消费额
        End If
        tmpItem.SubItems.Add("平均每单消费额: " + Trim(TmpVal.ToString))
        If (SumBill = 0) Then
            ' With zero bills, the guest total itself is shown.
            TmpVal1 = SumMan
        Else
            TmpVal1 = Math.Round(SumMan / SumBill, 1) '平均每单人数
        End If
        tmpItem.SubItems.Add("平均每单人数: " + Trim(TmpVal1.ToString))
        ListView5.Items.Add(tmpItem)

        tmpItem = New ListViewItem
        ' The bill count stands in for tables occupied, so this row repeats the per-bill averages
        ' still held in TmpVal and TmpVal1.
        tmpItem.Text = "∑桌台占用: " + Trim(SumBill.ToString)
        tmpItem.SubItems.Add("平均每桌消费额: " + Trim(TmpVal.ToString)) '平均每桌消费额
        tmpItem.SubItems.Add("平均每桌人数: " + Trim(TmpVal1.ToString)) '平均每桌人数
        ListView5.Items.Add(tmpItem)

        tmpItem = New ListViewItem
        tmpItem.Text = "∑宾客总数: " + Trim(SumMan.ToString)
        ' Example: 170 over 10 guests gives 17.0; with no guests, the whole after-discount total
        ' is shown.
        If (SumMan = 0) Then
            TmpVal = SumZHVal
        Else
            TmpVal = Math.Round(SumZHVal / SumMan, 1) '平均人均消费额
        End If
        tmpItem.SubItems.Add("平均人均消费额: " + Trim(TmpVal.ToString))
        tmpItem.SubItems.Add(" ")
        ListView5.Items.Add(tmpItem)

        ' SelIndex is 0 when nothing was selected, so the first header row is selected. An index
        ' past the new end is ignored.
        If (ListView5.Items.Count > SelIndex) Then
            ListView5.Items.Item(SelIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        ' The error path returns before this flag is set, so after a failure its previous value
        ' stays.
        m_blnHaveRef(4) = True
        Exit Sub

ErrHand:
        ' On error the wait message is closed, the error is shown and then cleared. The rows added
        ' before the failure stay in the list and the selection is not restored.
        UcWaiterFor1.CloseWaitFor()
        MsgBox("统计数据不完整: " & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()

    End Sub

End Class
