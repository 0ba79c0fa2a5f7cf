Imports HotelRoomT6.mdlPublic
Imports HotelRoomT6.mdlDataBase
Imports DevComponents.DotNetBar
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmGPCommPosReport
    Inherits DevComponents.DotNetBar.OfficeForm

    '------------------------------------------------------------------------
    ''' <summary>
    ''' Rebuilds ListView5 as four sections: category sales, summary totals, payment methods, then
    ''' shift sales and guests with averages. Any error jumps to ErrLine, so the list can be left
    ''' half-filled and m_blnHaveRef(4) is not set.
    ''' </summary>
    Private Sub RefreshMealDayTJ()
        On Error GoTo ErrLine
        '---------------------------------------------------------------
        Dim tdblSumZQVal11 As Double '各项项目总金额[折前]
        ' In the category loop these hold one category's before and after values. In the
        ' percentage pass they are overwritten with that row's two shares.
        Dim tdblSumZHVal22 As Double  '各项项目总金额[折后]
        '----------------------------------------------------------
        Dim tdblSumVal2 As Double   '各项项目总金额汇总[折前]
        ' This variable is reused three times: as the discount amount in the summary section, then
        ' as the payment total, then as the shift sales total. It is reset to 0 before each of the
        ' last two uses.
        Dim tdblSumPayVal As Double '各项项目总金额汇总[付款]
        ' tdblSumVal4 and tdblSumVal5 are the unrounded pre- and post-discount grand totals. Every
        ' later percentage and average divides by them, and they stay 0 when the category query
        ' returns no rows.
        Dim tdblSumVal4 As Double '各项项目总金额汇总
        Dim tdblSumVal5 As Double   '各项项目总金额汇总[折后]
        '--------------------------------------------------------------
        Dim tdblServer As Double '服务费用
        Dim tdblZQVal As Double '折前金额
        Dim tdblZHVal As Double   '折后金额
        ' This variable is reused later for each shift's guest share and then for the average
        ' guests per bill.
        Dim tdblShouldVal As Double '实收金额
        '-----------------------------------------------------------
        Dim tlngOldSelectIndex As Integer '消费类别信息列表上一次选择位置
        ' The wait panel is closed on both the normal path and the error path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        '------------------------------------------------------------------------------------------------------
        tlngOldSelectIndex = 0
        ' The selected row index is remembered so the same position can be reselected after the
        ' list is rebuilt.
        If ListView5.SelectedItems.Count > 0 Then tlngOldSelectIndex = ListView5.SelectedItems(0).Index
        ListView5.Items.Clear()
        '-------------------------------------------------
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strDepartName = Trim(ComboBoxD1.Text)
        ' The "<所有>" choice clears the department, so no department filter is added.
        If m_strDepartName = "<所有>" Then
            m_strDepartName = ""
        End If
        '-------------------------------------------------------------
        Dim tlvItem As ListViewItem
        ' The header must be item 0, because the percentage pass below starts at index 1. Clearing
        ' the list just above guarantees that.
        tlvItem = New ListViewItem
        tlvItem.Text = "**项目大类销售统计"
        tlvItem.SubItems.Add("销售金额[折扣前 - 折扣后      = 折扣金额]")
        tlvItem.SubItems.Add("[折前 | 折后 ]占总销售额百分比")
        tlvItem.BackColor = Color.Cyan
        tlvItem.UseItemStyleForSubItems = True
        ListView5.Items.Add(tlvItem)
        Dim tlngBugItemIndex As Integer '大项目项次
        tlngBugItemIndex = 1
        ' Item_Rate is a percentage. Price 20, count 3, rate 80 gives 60.0 before discount and
        ' 48.0 after.
        sqlstr = "SELECT b.Item_Type,SUM(b.Item_Price * b.Item_Count)AS SumZQVal,SUM(b.Item_Price * b.Item_Count * b.Item_Rate * 0.01)AS SumZHVal"
        ' Joining on Bill_No files each item under its bill's ReckonTime, chain and department.
        ' Bills with no items add nothing to this section.
        sqlstr = sqlstr & " FROM RENTATIX_CommPos_Bill a,RENTATIX_CommPos_Bill_Item b WHERE a.Bill_No=b.Bill_No"
        ' ReckonTime is compared with yyyy-MM-dd strings. The start bound is midnight of the first
        ' day.
        sqlstr = sqlstr & " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        ' The end bound is stretched to 23:59:59 so bills from the whole last day are counted.
        sqlstr = sqlstr & " AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        '-----------------------------------------------------------------------------------------
        If m_strSelChainNo.Length > 0 Then
            ' Single quotes are doubled so the value stays inside the SQL literal. The same chain
            ' and department filters are repeated for every query, so all sections cover the same
            ' bills.
            sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND a.DepartName='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        sqlstr = sqlstr & " GROUP BY b.Item_Type ORDER BY b.Item_Type ASC"
        ' sqlstr and mds are not declared here and are reused by all four queries. Each block
        ' reads mds completely before the next query replaces it.
        mds = GetDateSet(sqlstr, True, False)
        ' If the dataset is Nothing, has no table or has no rows, the whole category section is
        ' skipped, including its total row. The totals then stay 0 for the sections that follow.
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                Dim tintCount As Integer '获取的记录个数
                Dim tintLoopIndex As Integer '用于循环的计数
                tintCount = mds.Tables(0).Rows.Count
                If tintCount > 0 Then
                    ' The row count becomes the last index, because the For loop includes its
                    ' upper bound.
                    tintCount = tintCount - 1
                    Dim tstrItem_Type As String '项目类别
                    For tintLoopIndex = 0 To tintCount
                        If IsDBNull(mds.Tables(0).Rows(tintLoopIndex).Item("Item_Type")) = False Then
                            tstrItem_Type = Trim(mds.Tables(0).Rows(tintLoopIndex).Item("Item_Type"))
                        Else
                            tstrItem_Type = ""
                        End If
                        ' NULL and blank categories are both shown as 其他. Because SQL groups them
                        ' separately, two 其他 rows can appear.
                        If tstrItem_Type = "" Then tstrItem_Type = "其他"

                        If IsDBNull(mds.Tables(0).Rows(tintLoopIndex).Item("SumZQVal")) = False Then
                            tdblSumZQVal11 = CDbl(mds.Tables(0).Rows(tintLoopIndex).Item("SumZQVal"))
                        Else
                            tdblSumZQVal11 = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(tintLoopIndex).Item("SumZHVal")) = False Then
                            tdblSumZHVal22 = CDbl(mds.Tables(0).Rows(tintLoopIndex).Item("SumZHVal"))
                        Else
                            tdblSumZHVal22 = 0
                        End If
                        ' Discount amount per category, for example 60.0 - 48.0 = 12.0.
                        tdblZHVal = Math.Round(tdblSumZQVal11 - tdblSumZHVal22, 1)
                        ' The totals accumulate unrounded values, while each row displays one
                        ' decimal. A total can therefore differ slightly from the sum of the rows
                        ' shown.
                        tdblSumVal4 = tdblSumVal4 + tdblSumZQVal11
                        tdblSumVal5 = tdblSumVal5 + tdblSumZHVal22
                        '-------------------------------------------------------
                        tlvItem = New ListViewItem
                        ' The row text is a space, the running number, a bar and the category, for
                        ' example " 2|其他".
                        tlvItem.Text = " " & Trim(tlngBugItemIndex.ToString) & "|" & tstrItem_Type
                        ' RSet right-aligns within 12 characters and LSet left-aligns within 11,
                        ' keeping the figures in columns. A value longer than its width is cut to
                        ' that width.
                        tlvItem.SubItems.Add("   " & RSet(tdblSumZQVal11.ToString("f1"), 12) & " - " & LSet(Trim(tdblSumZHVal22.ToString("f1")), 11) & " = " & Trim(tdblZHVal.ToString("f1")))
                        tlvItem.SubItems.Add(" ")
                        ' The before, after and discount figures are kept as one-decimal strings
                        ' in the Tags so the percentage pass can read them back once the totals
                        ' are known. Shares are therefore worked out from rounded values.
                        tlvItem.Tag = Trim(tdblSumZQVal11.ToString("f1"))
                        tlvItem.SubItems(1).Tag = Trim(tdblSumZHVal22.ToString("f1"))
                        tlvItem.SubItems(2).Tag = Trim(tdblZHVal.ToString("f1"))
                        tlngBugItemIndex = tlngBugItemIndex + 1
                        ListView5.Items.Add(tlvItem)
                    Next
                    '-----------------------------------------------------------------
                    tdblZHVal = Math.Round(tdblSumVal4 - tdblSumVal5, 1)
                    tlvItem = New ListViewItem
                    tlvItem.Text = "∑销售合计:"
                    tlvItem.SubItems.Add("   " & RSet(tdblSumVal4.ToString("f1"), 12) & " - " & LSet(Trim(tdblSumVal5.ToString("f1")), 11) & " = " & Trim(tdblZHVal.ToString("f1")))
                    tlvItem.SubItems.Add(" ")
                    ' The total row also gets a Tag, but the percentage pass stops before this
                    ' row, so that Tag is never read back there.
                    tlvItem.Tag = Trim(tdblSumVal4.ToString("f1"))
                    tlvItem.BackColor = Color.Cyan
                    tlvItem.UseItemStyleForSubItems = True
                    ListView5.Items.Add(tlvItem)
                    '-----------------------------------------------------------
                    tintCount = ListView5.Items.Count - 2
                    For tintLoopIndex = 1 To tintCount
                        tdblSumZQVal11 = main_ParamList.StringToDouble(ListView5.Items.Item(tintLoopIndex).Tag)
                        tdblSumZHVal22 = main_ParamList.StringToDouble(ListView5.Items.Item(tintLoopIndex).SubItems(1).Tag)
                        If tdblSumVal4 = 0 Then
                            tdblZHVal = 0
                        Else
                            ' Share of the pre-discount total, for example 60 of 300 gives 20.00.
                            tdblZHVal = Math.Round(tdblSumZQVal11 * 100 / tdblSumVal4, 2)
                        End If
                        tdblSumZQVal11 = tdblZHVal

                        If tdblSumVal5 = 0 Then
                            tdblZHVal = 0
                        Else
                            ' Share of the post-discount total. Both shares show 0 when their
                            ' total is zero.
                            tdblZHVal = Math.Round(tdblSumZHVal22 * 100 / tdblSumVal5, 2)
                        End If
                        tdblSumZHVal22 = tdblZHVal

                        ' Only column 2 is rewritten here; the blank placeholder added with each
                        ' category row is filled in now that the grand totals exist.
                        ListView5.Items.Item(tintLoopIndex).SubItems(2).Text = RSet(tdblSumZQVal11.ToString("f2"), 8) & "% | " & RSet(tdblSumZHVal22.ToString("f2"), 7) & "%"
                    Next tintLoopIndex
                End If
            End If
            ' Clear empties the dataset's tables. The next GetDateSet call assigns a new result to
            ' mds.
            mds.Clear()
        End If
        '-----------------------------------------------------------------------------------------------
        tdblSumVal2 = 0
        tdblServer = 0
        '----------------------------------------------------------
        sqlstr = "SELECT Sum(AllBillRate)AS SumAllBillRate,SUM(Consum_Ser)AS SumServer FROM RENTATIX_CommPos_Bill"
        sqlstr = sqlstr & " WHERE ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        '-----------------------------------------------------------------------------------------
        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr & " AND Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND DepartName='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumAllBillRate")) = False Then
                        tdblSumVal2 = CDbl(mds.Tables(0).Rows(0).Item("SumAllBillRate"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumServer")) = False Then
                        tdblServer = CDbl(mds.Tables(0).Rows(0).Item("SumServer"))
                    End If
                End If
            End If
            mds.Clear()
        End If
        '-----------------------------------------------------------------------------------------------
        tdblShouldVal = Math.Round(tdblSumVal5 + tdblServer - tdblSumVal2, 1)
        '-----------------------------------------------------------------------------------------------
        tlvItem = New ListViewItem
        ' Empty rows with three cells act as spacers between sections.
        tlvItem.Text = ""
        tlvItem.SubItems.Add("")
        tlvItem.SubItems.Add("")
        ListView5.Items.Add(tlvItem)
        '-----------------------------------------------------------------
        tlvItem = New ListViewItem
        tlvItem.Text = "**营业汇总统计"
        tlvItem.SubItems.Add("营业项目金额 | 占销售总额百分比")
        tlvItem.SubItems.Add("")
        tlvItem.BackColor = Color.Cyan
        tlvItem.UseItemStyleForSubItems = True
        ListView5.Items.Add(tlvItem)

        tlvItem = New ListViewItem
        ' The summary section is always built, even when the category query found nothing; every
        ' line then shows 0 and 0.00%.
        tlvItem.Text = "∑销售总额（1）"
        ' Every percentage in this section is measured against the pre-discount total (1),
        ' including the service fee, so the figure can exceed 100%.
        tlvItem.SubItems.Add(RSet(tdblSumVal4.ToString("f1"), 12) & " | " & RSet("100", 6) & "%")
        tlvItem.SubItems.Add("")
        ListView5.Items.Add(tlvItem)

        tlvItem = New ListViewItem
        tlvItem.Text = "∑折扣金额（2）"
        ' Line (2) is (1) minus the post-discount category total.
        tdblSumPayVal = tdblSumVal4 - tdblSumVal5
        If tdblSumVal4 = 0 Then
            tdblZHVal = 0
        Else
            ' With 300 before and 240 after, the discount is 60 and its share is 60*100/300 =
            ' 20.00%.
            tdblZHVal = Math.Round(tdblSumPayVal * 100 / tdblSumVal4, 2)
        End If
        tlvItem.SubItems.Add(RSet(tdblSumPayVal.ToString("f1"), 12) & " | " & RSet(tdblZHVal.ToString("f2"), 6) & "%")
        tlvItem.SubItems.Add("")
        ListView5.Items.Add(tlvItem)

        tlvItem = New ListViewItem
        tlvItem.Text = "∑折后金额（3）=（1）-（2）"
        If tdblSumVal4 = 0 Then
            tdblZHVal = 0
        Else
            ' Continuing the example, 240*100/300 gives 80.00%.
            tdblZHVal = Math.Round(tdblSumVal5 * 100 / tdblSumVal4, 2)
        End If
        tlvItem.SubItems.Add(RSet(tdblSumVal5.ToString("f1"), 12) & " | " & RSet(tdblZHVal.ToString("f2"), 6) & "%")
        tlvItem.SubItems.Add("")
        ListView5.Items.Add(tlvItem)

        tlvItem = New ListViewItem
        tlvItem.Text = "∑服务费  （4）"
        If tdblSumVal4 = 0 Then
            tdblZHVal = 0
        Else
            ' A service fee of 24 gives 24*100/300 = 8.00%.
            tdblZHVal = Math.Round(tdblServer * 100 / tdblSumVal4, 2)
        End If
        tlvItem.SubItems.Add(RSet(tdblServer.ToString("f1"), 12) & " | " & RSet(tdblZHVal.ToString("f2"), 6) & "%")
        tlvItem.SubItems.Add("")
        ListView5.Items.Add(tlvItem)

        tlvItem = New ListViewItem
        tlvItem.Text = "∑应收金额（5）=（3）+（4）"
        tdblZQVal = tdblSumVal5 + tdblServer
        If tdblSumVal4 = 0 Then
            tdblZHVal = 0
        Else
            ' 240 + 24 = 264, which is 88.00% of 300.
            tdblZHVal = Math.Round(tdblZQVal * 100 / tdblSumVal4, 2)
        End If
        tlvItem.SubItems.Add(RSet(tdblZQVal.ToString("f1"), 12) & " | " & RSet(tdblZHVal.ToString("f2"), 6) & "%")
        tlvItem.SubItems.Add("")
        ListView5.Items.Add(tlvItem)

        tlvItem = New ListViewItem
        tlvItem.Text = "∑整单折扣（6）"
        If tdblSumVal4 = 0 Then
            tdblZHVal = 0
        Else
            ' A whole-bill discount of 10 gives 10*100/300 = 3.33%.
            tdblZHVal = Math.Round(tdblSumVal2 * 100 / tdblSumVal4, 2)
        End If
        tlvItem.SubItems.Add(RSet(tdblSumVal2.ToString("f1"), 12) & " | " & RSet(tdblZHVal.ToString("f2"), 6) & "%")
        tlvItem.SubItems.Add("")
        ListView5.Items.Add(tlvItem)

        tlvItem = New ListViewItem
        tlvItem.Text = "∑实收金额（7）=（5）-（6）"
        ' Line (7) is (5) minus (6). Before 300, after 240, service 24 and whole-bill discount 10
        ' give 264 due and 254 received.
        tdblZQVal = tdblZQVal - tdblSumVal2
        If tdblSumVal4 = 0 Then
            tdblZHVal = 0
        Else
            ' 264 - 10 = 254, shown as 84.67% of 300.
            tdblZHVal = Math.Round(tdblZQVal * 100 / tdblSumVal4, 2)
        End If
        tlvItem.SubItems.Add(RSet(tdblZQVal.ToString("f1"), 12) & " | " & RSet(tdblZHVal.ToString("f2"), 6) & "%")
        tlvItem.SubItems.Add("")
        ListView5.Items.Add(tlvItem)
        '-----------------------------------------------------------------------------------------------
        tdblSumPayVal = 0
        '-----------------------------------------------------------------
        tlvItem = New ListViewItem
        tlvItem.Text = ""
        tlvItem.SubItems.Add("")
        tlvItem.SubItems.Add("")
        ListView5.Items.Add(tlvItem)
        '-----------------------------------------------------------------
        tlvItem = New ListViewItem
        tlvItem.Text = "**营业付款方式统计"
        tlvItem.SubItems.Add("营业付款金额 | 占付款总额百分比")
        tlvItem.SubItems.Add("")
        tlvItem.BackColor = Color.Cyan
        tlvItem.UseItemStyleForSubItems = True
        ListView5.Items.Add(tlvItem)
        '-----------------------------------------------------------------------------------------------------------
        sqlstr = "SELECT b.PayForType,SUM(b.PayForVal)AS SumPayVal FROM RENTATIX_CommPos_Bill a,RENTATIX_CommPos_Reckon b"
        ' Each bill is joined to its reckon rows, so a bill paid in several ways contributes to
        ' several payment methods. The date, chain and department filters apply to the bill side.
        sqlstr = sqlstr & " WHERE a.Bill_No=b.Bill_No"
        sqlstr = sqlstr & " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        '-----------------------------------------------------------------------------------------
        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND a.DepartName='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        sqlstr = sqlstr & " GROUP BY b.PayForType ORDER BY b.PayForType ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                Dim tintCount As Integer '获取的记录个数
                Dim tintLoopIndex As Integer '用于循环的计数
                tintCount = mds.Tables(0).Rows.Count
                If tintCount > 0 Then
                    tintCount = tintCount - 1
                    ' A first pass adds up all payment sums so each method's share can be taken in
                    ' the second pass.
                    For tintLoopIndex = 0 To tintCount
                        If IsDBNull(mds.Tables(0).Rows(tintLoopIndex).Item("SumPayVal")) = False Then
                            tdblZHVal = CDbl(mds.Tables(0).Rows(tintLoopIndex).Item("SumPayVal"))
                            ' Rows whose sum is NULL are left out of the total and show 0.0 in the
                            ' second pass.
                            tdblSumPayVal = tdblSumPayVal + tdblZHVal
                        End If
                    Next tintLoopIndex
                    '-------------------------------------------------------------------------------
                    Dim tstrPayForType As String '付款类型
                    Dim tlng_PayForVal As Double '付款金额
                    ' Item numbers restart at 1 in each section.
                    tlngBugItemIndex = 1 '大项目项次
                    For tintLoopIndex = 0 To tintCount
                        If IsDBNull(mds.Tables(0).Rows(tintLoopIndex).Item("PayForType")) = False Then
                            tstrPayForType = Trim(mds.Tables(0).Rows(tintLoopIndex).Item("PayForType"))
                        Else
                            tstrPayForType = ""
                        End If
                        If tstrPayForType = "" Then tstrPayForType = "其他"
                        If IsDBNull(mds.Tables(0).Rows(tintLoopIndex).Item("SumPayVal")) = False Then
                            tlng_PayForVal = CDbl(mds.Tables(0).Rows(tintLoopIndex).Item("SumPayVal"))
                        Else
                            tlng_PayForVal = 0
                        End If
                        '------------------------------------------------------------
                        If tdblSumPayVal = 0 Then
                            tdblZHVal = 0
                        Else
                            ' The share is rounded to one decimal but printed with f2, so the
                            ' second decimal is always 0.
                            tdblZHVal = Math.Round(tlng_PayForVal * 100 / tdblSumPayVal, 1)
                        End If
                        tlvItem = New ListViewItem
                        tlvItem.Text = " " & Trim(tlngBugItemIndex.ToString) & "|" & tstrPayForType
                        tlvItem.SubItems.Add(RSet(tlng_PayForVal.ToString("f1"), 12) & " | " & RSet(tdblZHVal.ToString("f2"), 6) & "%")
                        tlvItem.SubItems.Add(" ")
                        ListView5.Items.Add(tlvItem)
                        tlngBugItemIndex = tlngBugItemIndex + 1
                    Next
                    '-----------------------------------------------------------------
                    tdblZHVal = Math.Round(tdblSumVal4 - tdblSumVal5, 1)
                    tlvItem = New ListViewItem
                    tlvItem.Text = "∑付款合计:"
                    ' The payment total row shows only the amount, with no percentage.
                    tlvItem.SubItems.Add(RSet(tdblSumPayVal.ToString("f1"), 12))
                    tlvItem.SubItems.Add(" ")
                    tlvItem.BackColor = Color.Cyan
                    tlvItem.UseItemStyleForSubItems = True
                    ListView5.Items.Add(tlvItem)
                End If
            End If
            mds.Clear()
        End If
        '-----------------------------------------------------------------------------------------------
        tdblSumPayVal = 0
        '-----------------------------------------------------------------------------------------------
        Dim tlngSumMan As Long '总人数
        Dim tlngBillCount As Long '总单据数量
        tlngSumMan = 0
        tlngBillCount = 0
        '-----------------------------------------------------------------
        tlvItem = New ListViewItem
        tlvItem.Text = ""
        tlvItem.SubItems.Add("")
        tlvItem.SubItems.Add("")
        ListView5.Items.Add(tlvItem)
        '-----------------------------------------------------------------
        tlvItem = New ListViewItem
        tlvItem.Text = "**营业班次统计"
        tlvItem.SubItems.Add("班次营业金额 | 占营业总额百分比")
        tlvItem.SubItems.Add("班次宾客数 | 占宾客总数百分比")
        tlvItem.BackColor = Color.Cyan
        tlvItem.UseItemStyleForSubItems = True
        ListView5.Items.Add(tlvItem)
        '-----------------------------------------------------------------------------------------------------------
        sqlstr = "SELECT Runs_Name AS Meal_Type,SUM(PayFor_Sum)AS SumVal,SUM(Man_Count)AS" & _
        " SumMan,Count(Bill_No)AS BillCount FROM RENTATIX_CommPos_Bill"
        sqlstr = sqlstr & " WHERE ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        '-----------------------------------------------------------------------------------------
        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr & " AND Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND DepartName='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        sqlstr = sqlstr & " GROUP BY Runs_Name ORDER BY Runs_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                Dim tintCount As Integer '获取的记录个数
                Dim tintLoopIndex As Integer '用于循环的计数
                tintCount = mds.Tables(0).Rows.Count
                If tintCount > 0 Then
                    tintCount = tintCount - 1
                    '-----------------------------------------------------------------------------------
                    For tintLoopIndex = 0 To tintCount
                        If IsDBNull(mds.Tables(0).Rows(tintLoopIndex).Item("SumVal")) = False Then
                            tdblZHVal = CDbl(mds.Tables(0).Rows(tintLoopIndex).Item("SumVal"))
                            tdblSumPayVal = tdblSumPayVal + tdblZHVal
                        End If
                        If IsDBNull(mds.Tables(0).Rows(tintLoopIndex).Item("SumMan")) = False Then
                            ' The column value is converted implicitly to Long as it is added.
                            tlngSumMan = tlngSumMan + mds.Tables(0).Rows(tintLoopIndex).Item("SumMan")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(tintLoopIndex).Item("BillCount")) = False Then
                            ' GROUP BY puts each matching bill in exactly one group, so the summed
                            ' counts equal the number of bills in the range and filters.
                            tlngBillCount = tlngBillCount + mds.Tables(0).Rows(tintLoopIndex).Item("BillCount")
                        End If
                    Next tintLoopIndex
                    '-------------------------------------------------------------------------------
                    Dim tstrMeal_Type As String '班次类型
                    Dim tlng_PayForVal As Double '班次营业金额
                    Dim tlng_SumMan2 As Long '人数
                    tlngBugItemIndex = 1 '大项目项次
                    For tintLoopIndex = 0 To tintCount
                        If IsDBNull(mds.Tables(0).Rows(tintLoopIndex).Item("Meal_Type")) = False Then
                            tstrMeal_Type = Trim(mds.Tables(0).Rows(tintLoopIndex).Item("Meal_Type"))
                        Else
                            tstrMeal_Type = ""
                        End If
                        If tstrMeal_Type = "" Then tstrMeal_Type = "其他"

                        If IsDBNull(mds.Tables(0).Rows(tintLoopIndex).Item("SumVal")) = False Then
                            tlng_PayForVal = CDbl(mds.Tables(0).Rows(tintLoopIndex).Item("SumVal"))
                        Else
                            tlng_PayForVal = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(tintLoopIndex).Item("SumMan")) = False Then
                            tlng_SumMan2 = CLng(mds.Tables(0).Rows(tintLoopIndex).Item("SumMan"))
                        Else
                            tlng_SumMan2 = 0
                        End If

                        '------------------------------------------
                        If tdblSumPayVal = 0 Then
                            tdblZHVal = 0
                        Else
                            ' A shift's sales share of all shift sales, for example 80 of 254
                            ' gives 31.5.
                            tdblZHVal = Math.Round(tlng_PayForVal * 100 / tdblSumPayVal, 1)
                        End If
                        '-----------------------------------------
                        If tlngSumMan = 0 Then
                            tdblShouldVal = 0
                        Else
                            ' Guest share of all guests, for example 30 of 120 gives 25.0.
                            tdblShouldVal = Math.Round(tlng_SumMan2 * 100 / tlngSumMan, 1)
                        End If
                        '------------------------------------------------------------
                        tlvItem = New ListViewItem
                        tlvItem.Text = " " & Trim(tlngBugItemIndex.ToString) & "|" & tstrMeal_Type
                        tlvItem.SubItems.Add(RSet(tlng_PayForVal.ToString("f1"), 12) & " | " & _
                                             RSet(tdblZHVal.ToString("f2"), 6) & "%")
                        tlvItem.SubItems.Add(RSet(tlng_SumMan2.ToString, 10) & " | " & _
                                             RSet(tdblShouldVal.ToString("f2"), 6) & "%")
                        '-------------------------------------------------------------
                        ListView5.Items.Add(tlvItem)
                        tlngBugItemIndex = tlngBugItemIndex + 1
                    Next
                    '-----------------------------------------------------------------
                    tdblZHVal = Math.Round(tdblSumVal4 - tdblSumVal5, 1)
                    tlvItem = New ListViewItem
                    tlvItem.Text = "∑营业合计:"
                    ' The shift total row shows total sales and total guests without percentages.
                    tlvItem.SubItems.Add(RSet(tdblSumPayVal.ToString("f1"), 12))
                    tlvItem.SubItems.Add(RSet(tlngSumMan.ToString, 10))
                    tlvItem.BackColor = Color.Cyan
                    tlvItem.UseItemStyleForSubItems = True
                    ListView5.Items.Add(tlvItem)
                End If
            End If
            mds.Clear()
        End If

        '-----------------------------------------------------------------
        tlvItem = New ListViewItem
        tlvItem.Text = ""
        tlvItem.SubItems.Add("")
        tlvItem.SubItems.Add("")
        ListView5.Items.Add(tlvItem)
        '-----------------------------------------------------------------
        tlvItem = New ListViewItem
        ' If the shift query returned nothing, the bill and guest counts are 0 and the zero-count
        ' fallbacks below take effect.
        tlvItem.Text = "∑单据数量: " & Trim(tlngBillCount.ToString)
        ' Averages divide the post-discount category total by the bill count from the shift query.
        ' With zero bills, the whole total is shown instead of dividing by zero.
        If tlngBillCount = 0 Then
            tdblZHVal = tdblSumVal5
        Else
            ' For example, 240 over 8 bills gives 30.0.
            tdblZHVal = Math.Round(tdblSumVal5 / tlngBillCount, 1)
        End If
        ' ToString without a format drops trailing zeros, so 30.0 shows as "30".
        tlvItem.SubItems.Add("平均每单消费额: " & Trim(tdblZHVal.ToString))
        '------------------------------------------
        If tlngBillCount = 0 Then
            ' With zero bills, the guest total is shown as the average.
            tdblShouldVal = tlngSumMan
        Else
            ' For example, 120 guests over 8 bills gives 15.0, shown as "15".
            tdblShouldVal = Math.Round(tlngSumMan / tlngBillCount, 1)
        End If
        tlvItem.SubItems.Add("平均每单人数: " & Trim(tdblShouldVal.ToString))
        ListView5.Items.Add(tlvItem)

        tlvItem = New ListViewItem
        ' Table occupancy uses the bill count, so the per-table figures repeat the per-bill ones
        ' computed above.
        tlvItem.Text = "∑桌台占用: " & Trim(tlngBillCount.ToString)
        tlvItem.SubItems.Add("平均每桌消费额: " & Trim(tdblZHVal.ToString))
        tlvItem.SubItems.Add("平均每桌人数: " & Trim(tdblShouldVal.ToString))
        ListView5.Items.Add(tlvItem)


        tlvItem = New ListViewItem
        tlvItem.Text = "∑宾客总数: " & Trim(tlngSumMan.ToString)
        ' With no guests, the whole post-discount total is shown as the per-guest figure.
        If tlngSumMan = 0 Then
            tdblZHVal = tdblSumVal5
        Else
            ' For example, 240 over 120 guests gives 2.0, shown as "2".
            tdblZHVal = Math.Round(tdblSumVal5 / tlngSumMan, 1)
        End If
        tlvItem.SubItems.Add("平均人均消费额: " & Trim(tdblZHVal.ToString))
        tlvItem.SubItems.Add(" ")
        ListView5.Items.Add(tlvItem)
        '------------------------------------------------------------
        If ListView5.Items.Count > tlngOldSelectIndex Then
            ListView5.Items(tlngOldSelectIndex).Selected = True
        End If
        '-----------------------------------------------------------
        UcWaiterFor1.CloseWaitFor()
        ' Slot 4 marks this report as refreshed, so m_blnHaveRef must be sized to at least five
        ' elements before this runs.
        m_blnHaveRef(4) = True
        Exit Sub
' The wait panel is closed so the form does not stay blocked, then the error is shown and
' cleared.
ErrLine:
        ' The description is copied before CloseWaitFor runs, so the message still shows this
        ' error even if that call changes the Err object.
        Dim tstrErrMsg As String = Err.Description
        UcWaiterFor1.CloseWaitFor()
        MsgBox("统计数据加载失败: " & tstrErrMsg, MsgBoxStyle.Exclamation)
        ' After clearing, the routine ends with m_blnHaveRef(4) unchanged from its previous value.
        Err.Clear()
    End Sub


End Class
