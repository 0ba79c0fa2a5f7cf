' Builds a per-meal-type business report in ListView4 for the dates, chain and department chosen
' on the form. RefreshMealTJ first adds one column for each distinct Runs_Name in
' GXIFM_CommPos_Bill. It then runs three grouped queries: bill totals, payments by PayForType and
' item sales by Item_Type. Each value goes into the column that GetMealTypeCol finds by header
' text, so every meal column must exist before any value is placed. Each section adds cell text up
' as numbers, fills column 1 with the row's sum, and the last two sections end with a highlighted
' ∑ row.
Partial Public Class frmGPCommPosReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Department filter for the current refresh, set from ComboBoxD1 at the start of
    ''' RefreshMealTJ; an empty value means all departments.
    ''' </summary>
    Private m_strDepartName As String
    '刷新营业统计
    Private Sub RefreshMealTJ()
        ' Any failure jumps to MyErr, which closes the wait dialog and reports the error. The
        ' list is then left half built, and m_blnHaveRef(3) is not set.
        On Error GoTo MyErr
        ' li is reused for row counts, column counts and the last-row index, and lidouble both for
        ' single values and for sums; each use resets it first.
        Dim li As Integer
        Dim lidouble As Double
        Dim lsdouble() As Double
        Dim i As Integer
        Dim j As Integer
        Dim lssql As String
        Dim lsstr As String
        Dim lsOldType As String
        Dim lmi As ListViewItem
        Dim lbl As Boolean
        Dim liRowNo As Integer
        Dim liColNo As Integer
        ' The wait dialog is closed on both exits, at the normal end and in MyErr.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        '获取原有的选择项
        Dim liSel As Integer = 0
        ' The selected row's index is kept so the same position can be selected again after the
        ' rebuild.
        If Me.ListView4.SelectedItems.Count > 0 Then
            liSel = Me.ListView4.SelectedItems(0).Index
        End If

        Me.ListView4.Items.Clear()

        ' An empty chain number adds no Chain_No clause to any of the queries.
        m_strSelChainNo = Trim(mdlPublic.main_ParamList.m_strCurrentChainNo)
        m_strDepartName = Trim(Me.ComboBoxD1.Text)
        ' "<所有>" means no department filter; turning it into an empty string makes the Length
        ' checks below skip the DepartName clause.
        If m_strDepartName = "<所有>" Then
            m_strDepartName = ""
        End If

        ' Columns are rebuilt on every refresh: column 0 holds row labels, column 1 the row total,
        ' and columns 2 onward one per meal type, added below in Runs_Name order.
        Me.ListView4.Columns.Clear()
        Me.ListView4.Columns.Add("项目名称", 180)
        Me.ListView4.Columns.Add("合计", 90, HorizontalAlignment.Right)

        lssql = "SELECT DISTINCT Runs_Name AS Meal_Type FROM GXIFM_CommPos_Bill WHERE ReckonTime>='"
        ' ReckonTime runs from the first picker's date, written as a date-only string, through
        ' 23:59:59 of the second picker's date, so both end days are fully covered. All four
        ' queries use the same bounds and filters, so they see the same set of Runs_Name values as
        ' this one while the data is unchanged.
        sqlstr = lssql & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            ' Single quotes are doubled so the value stays inside the SQL string literal.
            sqlstr = sqlstr & " AND Chain_No='" & Replace(Trim$(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND DepartName='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        sqlstr = sqlstr & " ORDER BY Runs_Name ASC" '按餐类名称排序

        mds = GetDateSet(sqlstr, True, False)

        ' If GetDateSet gives Nothing or no table, this section just adds nothing and the later
        ' sections still run.
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                li = mds.Tables(0).Rows.Count

                If li > 0 Then
                    For i = 0 To li - 1
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Meal_Type")) Then
                            lsstr = Trim(mds.Tables(0).Rows(i)("Meal_Type"))
                        Else
                            lsstr = ""
                        End If
                        ' A NULL and a blank meal name both become "其他", so that header is added
                        ' only once.
                        If lsstr = "" Then lsstr = "其他"
                        ' GetMealTypeCol returns 0 when no header matches, so each distinct name
                        ' gets exactly one column, in the query's name order.
                        If GetMealTypeCol(lsstr) = 0 Then Me.ListView4.Columns.Add(lsstr, 90, HorizontalAlignment.Right)
                    Next i
                End If
            End If
            ' mds is reused by every query and is cleared once its rows have been read.
            mds.Clear()
        End If

        '统计各类消费的汇总需要统计如下信息：
        '单据数量,总人数，消费总额（1），服务费（2）
        '折扣金额（3）：（1）-（4）
        '折后金额（4）：（1）-（3），实际金额
        '整单折扣(5)：CommPosBill的整单折扣
        '实收金额：（4）+（2）-（5）
        'lsdouble(0) 单据数量
        'lsdouble(1) 总人数
        'lsdouble(2) 消费总额
        'lsdouble(3) 服务费
        'lsdouble(4) 整单折扣
        'lsdouble(5) 实收金额
        'lsdouble(6) 折扣金额
        'lsdouble(7) 折后金额
        ReDim lsdouble(7)
        ' lbl stays True until the first grouped row arrives, so the eight summary rows are
        ' created once, and only if the bill query returns rows.
        lsstr = ""
        li = 0
        lbl = True

        lsdouble(0) = 0 '单据数量
        lsdouble(1) = 0 '总人数
        lsdouble(2) = 0 '消费
        lsdouble(3) = 0 '服务费
        lsdouble(4) = 0 '整单折扣
        lsdouble(5) = 0 '实收
        lsdouble(6) = 0 '折扣金额
        lsdouble(7) = 0 '折后金额

        ' One row per Runs_Name with the values stored in lsdouble(0)–(5) as listed above;
        ' lsdouble(6) and (7) are derived per row below.
        sqlstr = "SELECT Runs_Name AS Meal_Type,COUNT(Bill_No)AS BillCount,SUM(Man_Count)AS ManCount,SUM(Consum_ZKQ)AS SumValue,SUM(Consum_Ser)AS SumServer"
        sqlstr = sqlstr & ",SUM(AllBillRate)AS SumAllBillRate,SUM(PayFor_Sum)AS SumPayFor"
        sqlstr = sqlstr & " FROM GXIFM_CommPos_Bill WHERE ReckonTime>='"
        sqlstr = sqlstr & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr & " AND Chain_No='" & Replace(Trim$(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND DepartName='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        sqlstr = sqlstr & "GROUP BY Runs_Name ORDER BY Runs_Name ASC" '按餐类名称排序

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                li = mds.Tables(0).Rows.Count
                If li > 0 Then
                    For i = 0 To li - 1
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Meal_Type")) Then
                            lsstr = Trim(mds.Tables(0).Rows(i)("Meal_Type"))
                        Else
                            lsstr = ""
                        End If
                        If lsstr = "" Then lsstr = "其他"

                        ' Each NULL aggregate reads as 0, so a group with no values still adds
                        ' zeros rather than failing.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("BillCount")) Then
                            lsdouble(0) = mds.Tables(0).Rows(i)("BillCount") '单据数量
                        Else
                            lsdouble(0) = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("ManCount")) Then
                            lsdouble(1) = mds.Tables(0).Rows(i)("ManCount") '总人数
                        Else
                            lsdouble(1) = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumValue")) Then
                            lsdouble(2) = mds.Tables(0).Rows(i)("SumValue") '消费
                        Else
                            lsdouble(2) = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumServer")) Then
                            lsdouble(3) = mds.Tables(0).Rows(i)("SumServer") '服务费
                        Else
                            lsdouble(3) = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumAllBillRate")) Then
                            lsdouble(4) = mds.Tables(0).Rows(i)("SumAllBillRate") '整单折扣
                        Else
                            lsdouble(4) = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumPayFor")) Then
                            lsdouble(5) = mds.Tables(0).Rows(i)("SumPayFor") '实收
                        Else
                            lsdouble(5) = 0
                        End If

                        ' The discount is derived from what was paid: (1) − paid + (2) − (5).
                        ' Example: consumption 100, service 10, whole-bill discount 5 and paid 90
                        ' give 100 − 90 + 10 − 5 = 15. The after-discount amount on the next line
                        ' is then 100 − 15 = 85, and (4)+(2)−(5) = 85 + 10 − 5 = 90 gives back the
                        ' paid figure shown in row 8. Both results are rounded to one decimal.
                        lsdouble(6) = Math.Round(lsdouble(2) - lsdouble(5) + lsdouble(3) - lsdouble(4), 1) '折扣金额
                        lsdouble(7) = Math.Round(lsdouble(2) - lsdouble(6), 1) '折后金额

                        If lbl Then
                            ' By the first data row all meal columns exist, so each summary row
                            ' gets one cell per column: an empty total cell and a blank in each
                            ' meal cell.
                            liColNo = Me.ListView4.Columns.Count

                            lmi = New System.Windows.Forms.ListViewItem
                            lmi.Text = "单据数量"
                            lmi.SubItems.Add("")
                            If liColNo > 2 Then
                                For j = 2 To ListView4.Columns.Count - 1
                                    lmi.SubItems.Add(" ")
                                Next j
                            End If
                            Me.ListView4.Items.Add(lmi) '第1行

                            lmi = New System.Windows.Forms.ListViewItem
                            lmi.Text = "总 人 数"
                            lmi.SubItems.Add("")
                            If liColNo > 2 Then
                                For j = 2 To ListView4.Columns.Count - 1
                                    lmi.SubItems.Add(" ")
                                Next j
                            End If
                            Me.ListView4.Items.Add(lmi) '第2行

                            lmi = New System.Windows.Forms.ListViewItem
                            lmi.Text = "消费总额（1）"
                            lmi.SubItems.Add("")
                            If liColNo > 2 Then
                                For j = 2 To ListView4.Columns.Count - 1
                                    lmi.SubItems.Add(" ")
                                Next j
                            End If
                            Me.ListView4.Items.Add(lmi) '第3行

                            lmi = New System.Windows.Forms.ListViewItem
                            lmi.Text = "服 务 费（2）"
                            lmi.SubItems.Add("")
                            If liColNo > 2 Then
                                For j = 2 To ListView4.Columns.Count - 1
                                    lmi.SubItems.Add(" ")
                                Next j
                            End If
                            Me.ListView4.Items.Add(lmi) '第4行

                            lmi = New System.Windows.Forms.ListViewItem
                            lmi.Text = "折扣金额（3）"
                            lmi.SubItems.Add("")
                            If liColNo > 2 Then
                                For j = 2 To ListView4.Columns.Count - 1
                                    lmi.SubItems.Add(" ")
                                Next j
                            End If
                            Me.ListView4.Items.Add(lmi) '第5行

                            lmi = New System.Windows.Forms.ListViewItem
                            lmi.Text = "折后金额（4）"
                            lmi.SubItems.Add("")
                            If liColNo > 2 Then
                                For j = 2 To ListView4.Columns.Count - 1
                                    lmi.SubItems.Add(" ")
                                Next j
                            End If
                            Me.ListView4.Items.Add(lmi) '第6行

                            lmi = New System.Windows.Forms.ListViewItem
                            lmi.Text = "整单折扣（5）"
                            lmi.SubItems.Add("")
                            If liColNo > 2 Then
                                For j = 2 To ListView4.Columns.Count - 1
                                    lmi.SubItems.Add(" ")
                                Next j
                            End If
                            Me.ListView4.Items.Add(lmi) '第7行

                            lmi = New System.Windows.Forms.ListViewItem
                            lmi.Text = "实收金额（4）+（2）-（5）"
                            lmi.SubItems.Add("")
                            If liColNo > 2 Then
                                For j = 2 To ListView4.Columns.Count - 1
                                    lmi.SubItems.Add(" ")
                                Next j
                            End If
                            Me.ListView4.Items.Add(lmi) '第8行

                            lbl = False
                        End If

                        ' Cells are added to, not overwritten. A NULL and a blank Runs_Name form
                        ' two groups in the query but both map to "其他" and share one column.
                        ' Counts are written with f0 and money with f1.
                        liColNo = GetMealTypeCol(lsstr) ' 获取餐类对应的列数

                        '单据数量
                        Me.ListView4.Items(0).SubItems(liColNo).Text = Trim((main_ParamList.StringToDouble(Me.ListView4.Items(0).SubItems(liColNo).Text) + lsdouble(0)).ToString("f0"))

                        '总人数
                        Me.ListView4.Items(1).SubItems(liColNo).Text = Trim((main_ParamList.StringToDouble(Me.ListView4.Items(1).SubItems(liColNo).Text) + lsdouble(1)).ToString("f0"))

                        '消费总额(1)
                        Me.ListView4.Items(2).SubItems(liColNo).Text = Trim((main_ParamList.StringToDouble(Me.ListView4.Items(2).SubItems(liColNo).Text) + lsdouble(2)).ToString("f1"))
                        '服务费（2）
                        Me.ListView4.Items(3).SubItems(liColNo).Text = Trim((main_ParamList.StringToDouble(Me.ListView4.Items(3).SubItems(liColNo).Text) + lsdouble(3)).ToString("f1"))
                        '折扣金额（3）
                        Me.ListView4.Items(4).SubItems(liColNo).Text = Trim((main_ParamList.StringToDouble(Me.ListView4.Items(4).SubItems(liColNo).Text) + lsdouble(6)).ToString("f1"))
                        '折后金额（4）
                        Me.ListView4.Items(5).SubItems(liColNo).Text = Trim((main_ParamList.StringToDouble(Me.ListView4.Items(5).SubItems(liColNo).Text) + lsdouble(7)).ToString("f1"))
                        '整单折扣（5）
                        Me.ListView4.Items(6).SubItems(liColNo).Text = Trim((main_ParamList.StringToDouble(Me.ListView4.Items(6).SubItems(liColNo).Text) + lsdouble(4)).ToString("f1"))
                        '实收金额(4)+（2）-(5）
                        Me.ListView4.Items(7).SubItems(liColNo).Text = Trim((main_ParamList.StringToDouble(Me.ListView4.Items(7).SubItems(liColNo).Text) + lsdouble(5)).ToString("f1"))
                    Next
                End If
            End If
            mds.Clear()
        End If

        '统计各类消费的汇总
        li = ListView4.Columns.Count
        ' Column 1 of each summary row becomes the sum of its meal columns (2 onward). The default
        ' ToString is used here, so these totals keep whatever decimals the sum has. With no bill
        ' rows the list is empty and this loop does nothing.
        For i = 0 To ListView4.Items.Count - 1
            lidouble = 0
            For j = 2 To li - 1
                lidouble = lidouble + main_ParamList.StringToDouble(ListView4.Items(i).SubItems(j).Text) '收入汇总
            Next j
            ListView4.Items(i).SubItems(1).Text = Trim(lidouble.ToString)
        Next

        ' A blank spacer row and a cyan header row open the payment section; their Tag values set
        ' them apart from data rows and are not read in this file.
        lmi = New System.Windows.Forms.ListViewItem
        lmi.Text = " "
        lmi.Tag = "NotAll"
        lmi.SubItems.Add(" ")
        If liColNo > 2 Then
            For j = 2 To ListView4.Columns.Count - 1
                lmi.SubItems.Add(" ")
            Next j
        End If
        Me.ListView4.Items.Add(lmi)

        lmi = New System.Windows.Forms.ListViewItem
        lmi.Text = "营业收款统计"
        lmi.Tag = "Not"
        lmi.SubItems.Add(" ")
        If liColNo > 2 Then
            For j = 2 To ListView4.Columns.Count - 1
                lmi.SubItems.Add(" ")
            Next j
        End If
        ' UseItemStyleForSubItems makes the row's BackColor cover all of its cells.
        lmi.BackColor = Color.Cyan
        lmi.UseItemStyleForSubItems = True
        Me.ListView4.Items.Add(lmi)

        '营业收款统计类型
        lsOldType = "" '前一种类型
        ' liRowNo is the index the first payment-type row will get, so the total loops below cover
        ' this section only.
        liRowNo = Me.ListView4.Items.Count
        ' Joins each bill to its GXIFM_CommPos_Reckon rows on Bill_No and sums PayForVal per
        ' payment type and meal type; the date, chain and department filters apply to the bill
        ' side.
        sqlstr = "SELECT b.PayForType,a.Runs_Name AS Meal_Type,SUM(b.PayForVal)AS SumPayVal FROM GXIFM_CommPos_Bill a,GXIFM_CommPos_Reckon b"
        sqlstr = sqlstr & " WHERE a.Bill_No=b.Bill_No AND a.ReckonTime>='"
        sqlstr = sqlstr & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND a.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim$(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND a.DepartName='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        sqlstr = sqlstr & " GROUP BY b.PayForType,a.Runs_Name ORDER BY b.PayForType ASC,a.Runs_Name ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                li = mds.Tables(0).Rows.Count

                If li > 0 Then
                    For i = 0 To li - 1
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Meal_Type")) Then
                            lsstr = Trim(mds.Tables(0).Rows(i)("Meal_Type"))
                        Else
                            lsstr = ""
                        End If
                        If lsstr = "" Then lsstr = "其他"

                        If Not IsDBNull(mds.Tables(0).Rows(i)("PayForType")) Then
                            lssql = Trim(mds.Tables(0).Rows(i)("PayForType"))
                        Else
                            lssql = ""
                        End If
                        If lssql = "" Then lssql = "其他"

                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumPayVal")) Then
                            lidouble = mds.Tables(0).Rows(i)("SumPayVal")
                        Else
                            lidouble = 0
                        End If

                        ' One row per payment type. Results are sorted by PayForType first, so all
                        ' meal types of one type arrive together and a new row opens only when the
                        ' type changes. NULL and blank types both become "其他" and share a row only
                        ' when they arrive next to each other.
                        If lssql <> lsOldType Then
                            lsOldType = lssql

                            lmi = New System.Windows.Forms.ListViewItem
                            lmi.Text = lsOldType
                            lmi.SubItems.Add(" ")
                            ' New rows get one cell per column, like the summary rows above.
                            If Me.ListView4.Columns.Count > 2 Then
                                For j = 2 To Me.ListView4.Columns.Count - 1
                                    lmi.SubItems.Add(" ")
                                Next j
                            End If
                            Me.ListView4.Items.Add(lmi)
                        End If

                        ' Each value is added into the most recently added type row, in the
                        ' column for its meal type.
                        li = Me.ListView4.Items.Count - 1
                        ' As in the summary rows, values are added to the cell because NULL and
                        ' blank meal names share the "其他" column.
                        liColNo = GetMealTypeCol(lsstr) ' 获取餐类对应的列数
                        Me.ListView4.Items(li).SubItems(liColNo).Text = Trim((main_ParamList.StringToDouble(Me.ListView4.Items(li).SubItems(liColNo).Text) + lidouble).ToString("f1"))
                    Next i

                    '统计交款的汇总
                    li = ListView4.Columns.Count
                    ' Row totals for this section only, written with one decimal, unlike the
                    ' summary rows above.
                    For i = liRowNo To ListView4.Items.Count - 1
                        lidouble = 0
                        For j = 2 To li - 1
                            lidouble = lidouble + main_ParamList.StringToDouble(ListView4.Items(i).SubItems(j).Text) '收入汇总
                        Next j
                        ListView4.Items(i).SubItems(1).Text = Trim(lidouble.ToString("f1"))
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The ∑ row is added before the sums are taken, so the summed range below includes it; its
        ' cell in each column is read while still blank and only then overwritten.
        lmi = New System.Windows.Forms.ListViewItem
        lmi.Text = "∑收款合计:"
        lmi.SubItems.Add(" ")
        If Me.ListView4.Columns.Count > 2 Then
            For j = 2 To ListView4.Columns.Count - 1
                lmi.SubItems.Add(" ")
            Next j
        End If
        lmi.BackColor = Color.Cyan
        lmi.UseItemStyleForSubItems = True
        Me.ListView4.Items.Add(lmi)

        '总收款金额
        li = ListView4.Columns.Count
        ' Summing starts at column 1, so the total column gets a column sum as well, which equals
        ' the sum across the meal columns.
        For i = 1 To li - 1
            lidouble = 0
            For j = liRowNo To ListView4.Items.Count - 1
                lidouble = lidouble + main_ParamList.StringToDouble(ListView4.Items(j).SubItems(i).Text) '收入汇总
            Next j
            ListView4.Items(ListView4.Items.Count - 1).SubItems(i).Text = Trim(lidouble.ToString("f1"))
        Next

        ' The same spacer and header pair opens the item-type section.
        lmi = New System.Windows.Forms.ListViewItem
        lmi.Text = " "
        lmi.Tag = "NotAll"
        lmi.SubItems.Add(" ")
        If Me.ListView4.Columns.Count > 2 Then
            For j = 2 To ListView4.Columns.Count - 1
                lmi.SubItems.Add(" ")
            Next j
        End If
        Me.ListView4.Items.Add(lmi)
        lmi = New System.Windows.Forms.ListViewItem
        lmi.Text = "营业项目类型"
        lmi.Tag = "Not"
        lmi.SubItems.Add(" ")
        If Me.ListView4.Columns.Count > 2 Then
            For j = 2 To ListView4.Columns.Count - 1
                lmi.SubItems.Add(" ")
            Next j
        End If
        lmi.BackColor = Color.Cyan
        lmi.UseItemStyleForSubItems = True
        Me.ListView4.Items.Add(lmi)

        '消费分类类型统计
        lsOldType = "" '前一种类型
        ' liRowNo now marks the first item-type row.
        liRowNo = Me.ListView4.Items.Count

        ' Each item line is worth price × count × rate × 0.01, so Item_Rate works as a percentage.
        ' For example, price 20, count 3 and rate 80 give 48. SQL rounds each sum to two decimals
        ' and the list shows one.
        sqlstr = "SELECT b.Item_Type,a.Runs_Name AS Meal_Type,Round(SUM(b.Item_Price * b.Item_Count * b.Item_Rate * 0.01),2)AS SumVal"
        sqlstr = sqlstr & " FROM GXIFM_CommPos_Bill a,GXIFM_CommPos_Bill_Item b WHERE a.Bill_No=b.Bill_No"
        sqlstr = sqlstr & " AND a.ReckonTime>='"
        sqlstr = sqlstr & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND a.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim$(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND a.DepartName='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        sqlstr = sqlstr & " GROUP BY b.Item_Type,a.Runs_Name ORDER BY b.Item_Type ASC,a.Runs_Name ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                li = mds.Tables(0).Rows.Count

                If li > 0 Then
                    For i = 0 To li - 1
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Meal_Type")) Then
                            lsstr = Trim(mds.Tables(0).Rows(i)("Meal_Type"))
                        Else
                            lsstr = ""
                        End If
                        If lsstr = "" Then lsstr = "其他"

                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Type")) Then
                            lssql = Trim(mds.Tables(0).Rows(i)("Item_Type"))
                        Else
                            lssql = ""
                        End If
                        If lssql = "" Then lssql = "其他"

                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumVal")) Then
                            lidouble = mds.Tables(0).Rows(i)("SumVal")
                        Else
                            lidouble = 0
                        End If

                        ' Same grouping as the payment section; it relies on the ORDER BY putting
                        ' each Item_Type's rows together.
                        If lssql <> lsOldType Then
                            lsOldType = lssql

                            lmi = New System.Windows.Forms.ListViewItem
                            lmi.Text = lsOldType
                            lmi.SubItems.Add(" ")
                            If Me.ListView4.Columns.Count > 2 Then
                                For j = 2 To Me.ListView4.Columns.Count - 1
                                    lmi.SubItems.Add(" ")
                                Next j
                            End If
                            Me.ListView4.Items.Add(lmi)
                        End If

                        li = Me.ListView4.Items.Count - 1
                        liColNo = GetMealTypeCol(lsstr) ' 获取餐类对应的列数
                        ' Added into the latest type row at the meal's column, as in the payment
                        ' section.
                        Me.ListView4.Items(li).SubItems(liColNo).Text = Trim((main_ParamList.StringToDouble(Me.ListView4.Items(li).SubItems(liColNo).Text) + lidouble).ToString("f1"))
                    Next

                    '统计消费的汇总
                    li = ListView4.Columns.Count
                    ' Row totals for the item-type rows only.
                    For i = liRowNo To ListView4.Items.Count - 1
                        lidouble = 0
                        For j = 2 To li - 1
                            lidouble = lidouble + main_ParamList.StringToDouble(ListView4.Items(i).SubItems(j).Text) '收入汇总
                        Next j
                        ListView4.Items(i).SubItems(1).Text = Trim(lidouble.ToString("f1"))
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Built like the payment ∑ row: it lies inside the summed range, but each of its cells is
        ' read before it is written.
        lmi = New System.Windows.Forms.ListViewItem
        lmi.Text = "∑销售合计:"
        lmi.SubItems.Add(" ")
        If Me.ListView4.Columns.Count > 2 Then
            For j = 2 To ListView4.Columns.Count - 1
                lmi.SubItems.Add(" ")
            Next j
        End If
        lmi.BackColor = Color.Cyan
        lmi.UseItemStyleForSubItems = True
        Me.ListView4.Items.Add(lmi)

        '总销售金额
        li = ListView4.Columns.Count
        For j = 1 To li - 1
            lidouble = 0
            For i = liRowNo To ListView4.Items.Count - 1
                lidouble = lidouble + main_ParamList.StringToDouble(ListView4.Items(i).SubItems(j).Text) '收入汇总
            Next i
            ListView4.Items(ListView4.Items.Count - 1).SubItems(j).Text = Trim(lidouble.ToString("f1"))
        Next j

        ' The old position is selected again only if the rebuilt list is long enough; otherwise
        ' nothing is selected.
        If (Me.ListView4.Items.Count > liSel) Then Me.ListView4.Items.Item(liSel).Selected = True
        UcWaiterFor1.CloseWaitFor()

        If Not (m_mds Is Nothing) Then m_mds.Clear()
        ' Set only when the whole refresh has run; the error path leaves it unchanged.
        m_blnHaveRef(3) = True
        Exit Sub
MyErr:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
    '获取对应的餐类列数
    Private Function GetMealTypeCol(ByVal p_strMealType As String) As Integer
        ' Looks up a column by trimmed header text, starting at column 1 (the total column), and
        ' returns its index. It returns 0 when no header matches, since column 0 holds row labels
        ' and never matches. An error also gives 0, because the result is set to 0 before the
        ' search.
        On Error GoTo MyErr
        Dim i, li As Integer

        GetMealTypeCol = 0
        ' Both the name and the headers are trimmed, so padding spaces don't create a second
        ' column for the same meal type.
        p_strMealType = Trim(p_strMealType)
        li = Me.ListView4.Columns.Count
        If li > 1 Then
            For i = 1 To li - 1
                If p_strMealType = Trim(Me.ListView4.Columns.Item(i).Text) Then
                    GetMealTypeCol = i
                    Exit Function
                End If
            Next i
        End If
        Exit Function
MyErr:
        Err.Clear()
    End Function
End Class
