' Builds a meal-revenue summary grid in ListView4 for the dates picked in DateTime1 and DateTime2,
' optionally narrowed to the current chain number and to the department chosen in ComboBoxD1.
' RefreshMealTJ runs four queries in a fixed order. The first creates one column per meal type.
' The other three fill three stacked sections: bill figures, takings by payment type, and sales by
' item type. Each section also gets per-row totals in the 合计 column. GetMealTypeCol maps a
' meal-type name to its column by matching header text, so every value placed later depends on the
' columns built by the first query. The chain and department filters are set once at the start of
' a refresh and reused by all four query strings.
Imports DevComponents.DotNetBar
Imports System.Net.Mail
Imports TelecomMISTrain
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors.DateTimeAdv

Partial Public Class frmGPMealReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Data set that this form only clears at the end of a refresh; the query results themselves
    ''' pass through mds.
    ''' </summary>
    Dim m_mds As DataSet
    ''' <summary>
    ''' Refresh flags indexed by report. RefreshMealTJ sets element 3, so the array must have at
    ''' least four elements by then, otherwise the failure lands in that method's error handler.
    ''' </summary>
    Dim m_blnHaveRef() As Boolean
    ''' <summary>
    ''' Trimmed current chain number; when it is empty, the queries get no Chain_No condition.
    ''' </summary>
    Dim m_strSelChainNo As String
    ''' <summary>
    ''' Department filter taken from ComboBoxD1. The "&lt;所有&gt;" entry becomes an empty string,
    ''' which drops the Depart_Name condition from every query.
    ''' </summary>
    Dim m_strDepartName As String

    ''' <summary>
    ''' Clears and rebuilds ListView4 completely. From top to bottom it holds eight fixed bill rows,
    ''' a blank spacer, a cyan header, one row per payment type, a cyan receipts total, another
    ''' spacer and header, one row per item type, and a cyan sales total. Cells are filled by
    ''' reading their current text back through main_ParamList.StringToDouble and adding to it, so
    ''' each cell starts as the placeholder "" or " ".
    ''' </summary>
    Private Sub RefreshMealTJ()
        ' *******************************************************
        ' 功能：刷新餐饮项目类别查询结果
        ' 日期：2016-05-05

        On Error GoTo Err_RefreshMealTJ

        Dim strMealType As String
        Dim strLastType As String
        Dim strTypeName As String
        Dim arrValue() As Double
        Dim blnAdd As Boolean
        Dim dblTotal As Double
        Dim lngRowID As Integer
        Dim lngColID As Integer
        Dim lngItemID As Integer
        Dim lngStartRow As Integer
        Dim lngColCount As Integer
        Dim lngRowCount As Integer
        Dim lngI As Integer
        Dim lngJ As Integer

        Dim lviNew As ListViewItem

        ' The wait dialog is closed both at the normal end and in the error handler, so it never
        ' stays open after a failure.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected row index is saved before the items are cleared. It is reselected at the
        ' end only if the rebuilt list still has that many rows; with no selection it falls back
        ' to row 0.
        lngRowID = 0

        '记录当前选中行
        If ListView4.SelectedItems.Count > 0 Then
            lngRowID = ListView4.SelectedItems(0).Index
        End If

        ListView4.Items.Clear()  '清空数据

        '获取当前酒店编号
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)

        m_strDepartName = Trim(ComboBoxD1.Text)
        If m_strDepartName = "<所有>" Then
            m_strDepartName = ""
        End If

        '设置行表头
        ListView4.Columns.Clear()

        ' Columns 0 and 1 are fixed: the row label and the row total. Meal-type columns start at
        ' index 2, which is why every row-total loop below starts at 2.
        ListView4.Columns.Add("项目名称", 180)
        ListView4.Columns.Add("合计", 90, HorizontalAlignment.Right)

        '获取餐饮项目
        sqlstr = "SELECT DISTINCT Meal_Type FROM GXIFM_Meal_Bill WHERE Reckoning_Date>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        ' Both ends of the range are inclusive: from the start of DateTime1's day to 23:59:59 on
        ' DateTime2's day. Picking the same day in both controls covers that whole day.
        sqlstr += " AND Reckoning_Date<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            ' Single quotes are doubled so that a value containing one still forms a valid SQL
            ' string literal; the same is done in all four queries.
            sqlstr += " AND Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr += " AND Depart_Name='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        sqlstr += " ORDER BY Meal_Type ASC"
        ' sqlstr and mds are reused by all four queries in turn, and mds is cleared after each one
        ' is read.
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngRowCount = mds.Tables(0).Rows.Count
                If lngRowCount > 0 Then
                    lngRowCount -= 1
                    For lngI = 0 To lngRowCount
                        ' NULL and blank meal types are both shown as 其他, here and in the three
                        ' later queries, so they always share one column.
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Meal_Type")) Then
                            strMealType = Trim(CType(mds.Tables(0).Rows(lngI).Item("Meal_Type"), String))
                        Else
                            strMealType = ""
                        End If
                        If strMealType = "" Then
                            strMealType = "其他"
                        End If
                        ' A column is added only when no header matches yet. DISTINCT compares raw
                        ' values, so values that differ only in surrounding spaces, or a NULL next
                        ' to an empty string, collapse into one column here. The order of the
                        ' results makes columns appear in ascending Meal_Type order.
                        If GetMealTypeCol(strMealType) = 0 Then
                            ListView4.Columns.Add(strMealType, 90, HorizontalAlignment.Right)
                        End If
                    Next
                End If
            End If

            mds.Clear()
        End If

        ' arrValue holds one meal type's figures: 0 bill count, 1 guests, 2 consumption, 3 service
        ' fee, 4 whole-bill discount, 5 amount collected. Slots 6 and 7 are derived from those.
        ReDim arrValue(7)

        strMealType = ""
        blnAdd = True
        arrValue(0) = 0
        arrValue(1) = 0
        arrValue(2) = 0
        arrValue(3) = 0
        arrValue(4) = 0
        arrValue(5) = 0
        arrValue(6) = 0
        arrValue(7) = 0

        '查询单据数量
        sqlstr = "SELECT Meal_Type,COUNT(Bill_No)AS BillCount,SUM(Custom_Count)AS ManCount,SUM(Consum_Sum)AS SumValue,SUM(Consum_Server)AS SumServer"
        sqlstr += ",SUM(AllBillRate)AS SumAllBillRate,SUM(Consum_Fact)AS SumPayFor"
        sqlstr += " FROM GXIFM_Meal_Bill WHERE Reckoning_Date>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr += " AND Reckoning_Date<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr += " AND Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr += " AND Depart_Name='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        sqlstr += "GROUP BY Meal_Type ORDER BY Meal_Type ASC"
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngRowCount = mds.Tables(0).Rows.Count
                If lngRowCount > 0 Then
                    ' Grouping by Meal_Type gives one result row per raw meal type; each row adds
                    ' its figures into that meal type's column of the eight fixed rows.
                    For lngI = 0 To lngRowCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Meal_Type")) Then
                            strMealType = Trim(CType(mds.Tables(0).Rows(lngI).Item("Meal_Type"), String))
                        Else
                            strMealType = ""
                        End If
                        If strMealType = "" Then
                            strMealType = "其他"
                        End If

                        '单据数目
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("BillCount")) Then
                            arrValue(0) = CType(mds.Tables(0).Rows(lngI).Item("BillCount"), Double)
                        Else
                            arrValue(0) = 0
                        End If

                        '总人数
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("ManCount")) Then
                            arrValue(1) = CType(mds.Tables(0).Rows(lngI).Item("ManCount"), Double)
                        Else
                            arrValue(1) = 0
                        End If

                        '消费总额（1）
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("SumValue")) Then
                            arrValue(2) = CType(mds.Tables(0).Rows(lngI).Item("SumValue"), Double)
                        Else
                            arrValue(2) = 0
                        End If

                        '服务费
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("SumServer")) Then
                            arrValue(3) = CType(mds.Tables(0).Rows(lngI).Item("SumServer"), Double)
                        Else
                            arrValue(3) = 0
                        End If

                        '整单折扣
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("SumAllBillRate")) Then
                            arrValue(4) = CType(mds.Tables(0).Rows(lngI).Item("SumAllBillRate"), Double)
                        Else
                            arrValue(4) = 0
                        End If

                        '实收总额
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("SumPayFor")) Then
                            arrValue(5) = CType(mds.Tables(0).Rows(lngI).Item("SumPayFor"), Double)
                        Else
                            arrValue(5) = 0
                        End If

                        '折后金额
                        arrValue(6) = Math.Round(arrValue(2) - arrValue(5) + arrValue(3) - arrValue(4), 1)

                        '折扣金额
                        arrValue(7) = Math.Round(arrValue(2) - arrValue(6), 1)

                        ' The eight fixed rows are created only on the first result row, after all
                        ' meal-type columns exist, so each row gets one sub-item per column. If
                        ' the query returns nothing, no rows are created and the row-total loop
                        ' below does no work.
                        If blnAdd = True Then
                            lngColCount = ListView4.Columns.Count
                            lviNew = New ListViewItem
                            lviNew.Text = "单据数量"
                            ' The total column starts as "" and each meal column as " "; both are
                            ' only placeholders for the read-and-add updates below.
                            lviNew.SubItems.Add("")
                            If lngColCount > 2 Then
                                For lngJ = 2 To ListView4.Columns.Count - 1
                                    lviNew.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lviNew)

                            lviNew = New ListViewItem
                            lviNew.Text = "总 人 数"
                            lviNew.SubItems.Add("")
                            If lngColCount > 2 Then
                                For lngJ = 2 To ListView4.Columns.Count - 1
                                    lviNew.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lviNew)

                            lviNew = New ListViewItem
                            lviNew.Text = "消费总额（1）"
                            lviNew.SubItems.Add("")
                            If lngColCount > 2 Then
                                For lngJ = 2 To ListView4.Columns.Count - 1
                                    lviNew.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lviNew)

                            lviNew = New ListViewItem
                            lviNew.Text = "服 务 费（2）"
                            lviNew.SubItems.Add("")
                            If lngColCount > 2 Then
                                For lngJ = 2 To ListView4.Columns.Count - 1
                                    lviNew.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lviNew)

                            lviNew = New ListViewItem
                            lviNew.Text = "折扣金额（3）"
                            lviNew.SubItems.Add("")
                            If lngColCount > 2 Then
                                For lngJ = 2 To ListView4.Columns.Count - 1
                                    lviNew.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lviNew)

                            lviNew = New ListViewItem
                            lviNew.Text = "折后金额（4）"
                            lviNew.SubItems.Add("")
                            If lngColCount > 2 Then
                                For lngJ = 2 To ListView4.Columns.Count - 1
                                    lviNew.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lviNew)

                            lviNew = New ListViewItem
                            lviNew.Text = "整单折扣（5）"
                            lviNew.SubItems.Add("")
                            If lngColCount > 2 Then
                                For lngJ = 2 To ListView4.Columns.Count - 1
                                    lviNew.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lviNew)

                            lviNew = New ListViewItem
                            lviNew.Text = "实收金额（4）+（2）-（5）"
                            lviNew.SubItems.Add("")
                            If lngColCount > 2 Then
                                For lngJ = 2 To ListView4.Columns.Count - 1
                                    lviNew.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lviNew)

                            blnAdd = False
                        End If

                        ' Every Meal_Type here also passed the column query's filters, so
                        ' GetMealTypeCol finds a column for it.
                        lngColID = GetMealTypeCol(strMealType)

                        ' Each cell is added to rather than overwritten. Two raw meal types that
                        ' map to the same column, such as NULL and an empty string both shown as
                        ' 其他, are therefore summed into it. Counts are written with f0 and amounts
                        ' with f1.
                        ListView4.Items(0).SubItems(lngColID).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(0).SubItems(lngColID).Text) + arrValue(0)).ToString("f0"))
                        ListView4.Items(1).SubItems(lngColID).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(1).SubItems(lngColID).Text) + arrValue(1)).ToString("f0"))
                        ListView4.Items(2).SubItems(lngColID).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(2).SubItems(lngColID).Text) + arrValue(2)).ToString("f1"))
                        ListView4.Items(3).SubItems(lngColID).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(3).SubItems(lngColID).Text) + arrValue(3)).ToString("f1"))
                        ' Worked example: consumption 100, service fee 10, whole-bill discount 5
                        ' and collected 95 give arrValue(6) = 100 - 95 + 10 - 5 = 10 and
                        ' arrValue(7) = 100 - 10 = 90. Row 4 receives 10 and row 5 receives 90,
                        ' and 90 + 10 - 5 = 95 matches the collected row, as that row's label
                        ' states.
                        ListView4.Items(4).SubItems(lngColID).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(4).SubItems(lngColID).Text) + arrValue(6)).ToString("f1"))
                        ListView4.Items(5).SubItems(lngColID).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(5).SubItems(lngColID).Text) + arrValue(7)).ToString("f1"))
                        ListView4.Items(6).SubItems(lngColID).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(6).SubItems(lngColID).Text) + arrValue(4)).ToString("f1"))
                        ListView4.Items(7).SubItems(lngColID).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(7).SubItems(lngColID).Text) + arrValue(5)).ToString("f1"))
                    Next
                End If
            End If

            mds.Clear()
        End If

        '统计各行汇总数据
        lngColCount = ListView4.Columns.Count
        ' Row totals for the bill section: column 1 gets the sum of columns 2 onward. It is
        ' written with default number formatting, unlike the f1 used by the later sections.
        lngRowCount = ListView4.Items.Count
        For lngI = 0 To lngRowCount - 1
            dblTotal = 0
            For lngJ = 2 To lngColCount - 1
                dblTotal += main_ParamList.StringToDouble(ListView4.Items(lngI).SubItems(lngJ).Text)
            Next
            ListView4.Items(lngI).SubItems(1).Text = Trim(dblTotal.ToString())
        Next

        '获取账务收款项目类别
        lviNew = New ListViewItem
        lviNew.Text = " "
        ' Spacer rows are tagged "NotAll" and section headers "Not"; nothing in this method reads
        ' those tags.
        lviNew.Tag = "NotAll"
        lviNew.SubItems.Add(" ")
        If lngColID > 2 Then
            For lngJ = 2 To ListView4.Columns.Count - 1
                lviNew.SubItems.Add(" ")
            Next
        End If
        ListView4.Items.Add(lviNew)

        lviNew = New ListViewItem
        lviNew.Text = "营业收款统计"
        lviNew.Tag = "Not"
        lviNew.SubItems.Add(" ")
        If lngColID > 2 Then
            For lngJ = 2 To ListView4.Columns.Count - 1
                lviNew.SubItems.Add(" ")
            Next
        End If
        lviNew.BackColor = Color.Cyan
        lviNew.UseItemStyleForSubItems = True
        ListView4.Items.Add(lviNew)

        strLastType = ""
        ' lngStartRow marks the first payment-type row. Both the row totals and the column totals
        ' of this section start from it.
        lngStartRow = ListView4.Items.Count

        sqlstr = "SELECT b.PayForType,a.Meal_Type,SUM(b.PayForVal)AS SumPayVal FROM GXIFM_Meal_Bill a,GXIFM_Reckon_List b"
        sqlstr += " WHERE a.Bill_No=b.Bill_No AND a.Reckoning_Date>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr += " AND a.Reckoning_Date<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr += " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr += " AND a.Depart_Name='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        ' Ordering by PayForType first keeps all results for one payment type consecutive. The
        ' row-per-type logic below relies on this; without that order, one payment type could
        ' appear on several rows.
        sqlstr += " GROUP BY b.PayForType,a.Meal_Type ORDER BY b.PayForType ASC,a.Meal_Type ASC"

        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngRowCount = mds.Tables(0).Rows.Count
                If lngRowCount > 0 Then
                    For lngI = 0 To lngRowCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Meal_Type")) Then
                            strMealType = Trim(CType(mds.Tables(0).Rows(lngI).Item("Meal_Type"), String))
                        Else
                            strMealType = ""
                        End If
                        If strMealType = "" Then
                            strMealType = "其他"
                        End If

                        '付款方式
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("PayForType")) Then
                            strTypeName = Trim(CType(mds.Tables(0).Rows(lngI).Item("PayForType"), String))
                        Else
                            strTypeName = ""
                        End If
                        If strTypeName = "" Then
                            strTypeName = "其他"
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("SumPayVal")) Then
                            dblTotal = CType(mds.Tables(0).Rows(lngI).Item("SumPayVal"), Double)
                        Else
                            dblTotal = 0
                        End If


                        ' Each grouped result adds its amount to one meal-type cell of the current last row;
                        ' a new row is added only when the type name changes.
                        If strTypeName <> strLastType Then
                            strLastType = strTypeName
                            lviNew = New ListViewItem
                            lviNew.Text = strLastType
                            lviNew.SubItems.Add(" ")
                            If ListView4.Columns.Count > 2 Then
                                For lngJ = 2 To ListView4.Columns.Count - 1
                                    lviNew.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lviNew)
                        End If

                        ' Values always go into the last row, which is the row of the payment type
                        ' currently being read. The meal type picks the column within it.
                        lngItemID = ListView4.Items.Count - 1
                        lngColID = GetMealTypeCol(strMealType)

                        ListView4.Items(lngItemID).SubItems(lngColID).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(lngItemID).SubItems(lngColID).Text) + dblTotal).ToString("f1"))
                    Next

                    '统计各行汇总数据
                    lngColCount = ListView4.Columns.Count
                    lngRowCount = ListView4.Items.Count
                    ' Only this section's rows, from lngStartRow onward, are totalled, so the bill
                    ' section's totals stay as they were.
                    For lngI = lngStartRow To lngRowCount - 1
                        dblTotal = 0
                        For lngJ = 2 To lngColCount - 1
                            dblTotal += main_ParamList.StringToDouble(ListView4.Items(lngI).SubItems(lngJ).Text)
                        Next
                        ListView4.Items(lngI).SubItems(1).Text = Trim(dblTotal.ToString("f1"))
                    Next
                End If
            End If

            mds.Clear()
        End If

        lviNew = New ListViewItem
        lviNew.Text = "∑收款合计:"
        lviNew.SubItems.Add(" ")
        If ListView4.Columns.Count > 2 Then
            For lngJ = 2 To ListView4.Columns.Count - 1
                lviNew.SubItems.Add(" ")
            Next
        End If
        lviNew.BackColor = Color.Cyan
        lviNew.UseItemStyleForSubItems = True
        ListView4.Items.Add(lviNew)

        ' Column totals cover column 1 (the row totals) and every meal column. Each one sums from
        ' lngStartRow to the new total row itself, whose cells are still blank when read, and
        ' writes the result into that last row. With no payment results, lngStartRow already
        ' points at the total row.
        lngColCount = ListView4.Columns.Count
        lngRowCount = ListView4.Items.Count
        For lngJ = 1 To lngColCount - 1
            dblTotal = 0
            For lngI = lngStartRow To lngRowCount - 1
                dblTotal += main_ParamList.StringToDouble(ListView4.Items(lngI).SubItems(lngJ).Text)
            Next
            ListView4.Items(lngRowCount - 1).SubItems(lngJ).Text = Trim(dblTotal.ToString("f1"))
        Next

        '获取账务收款项目类别 -营业项目类型
        lviNew = New ListViewItem
        lviNew.Text = " "
        lviNew.Tag = "NotAll"
        lviNew.SubItems.Add(" ")
        If ListView4.Columns.Count > 2 Then
            For lngJ = 2 To ListView4.Columns.Count - 1
                lviNew.SubItems.Add(" ")
            Next
        End If
        ListView4.Items.Add(lviNew)

        lviNew = New ListViewItem
        lviNew.Text = "营业项目类型"
        lviNew.Tag = "Not"
        lviNew.SubItems.Add(" ")
        If ListView4.Columns.Count > 2 Then
            For lngJ = 2 To ListView4.Columns.Count - 1
                lviNew.SubItems.Add(" ")
            Next
        End If
        lviNew.BackColor = Color.Cyan
        lviNew.UseItemStyleForSubItems = True
        ListView4.Items.Add(lviNew)

        ' lngStartRow and strLastType are reset so the sales section starts its own run of one row
        ' per type and its own totals.
        lngStartRow = ListView4.Items.Count
        strLastType = ""

        ' Item_Rate is treated as a percentage. For example, price 20, count 3 and rate 90 give 20
        ' × 3 × 90 × 0.01 = 54. The database rounds each group sum to two decimals, and the grid
        ' then shows one decimal.
        sqlstr = "SELECT b.Item_TypeM,a.Meal_Type,Round(SUM(b.Item_Price * b.Item_Count * b.Item_Rate * 0.01),2)AS SumVal"
        sqlstr += " FROM GXIFM_Meal_Bill a,GXIFM_Bill_Item b WHERE a.Bill_No=b.Bill_No"
        sqlstr += " AND a.Reckoning_Date>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr += " AND a.Reckoning_Date<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr += " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr += " AND a.Depart_Name='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        ' As in the payment section, ordering by Item_TypeM first keeps each item type's results
        ' together, so each type fills a single row.
        sqlstr += " GROUP BY b.Item_TypeM,a.Meal_Type ORDER BY b.Item_TypeM ASC,a.Meal_Type ASC"

        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngRowCount = mds.Tables(0).Rows.Count
                If lngRowCount > 0 Then
                    For lngI = 0 To lngRowCount - 1
                        '用餐类别
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Meal_Type")) Then
                            strMealType = Trim(CType(mds.Tables(0).Rows(lngI).Item("Meal_Type"), String))
                        Else
                            strMealType = ""
                        End If
                        If strMealType = "" Then
                            strMealType = "其他"
                        End If

                        '营业项目类型
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_TypeM")) Then
                            strTypeName = Trim(CType(mds.Tables(0).Rows(lngI).Item("Item_TypeM"), String))
                        Else
                            strTypeName = ""
                        End If
                        If strTypeName = "" Then
                            strTypeName = "其他"
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("SumVal")) Then
                            dblTotal = CType(mds.Tables(0).Rows(lngI).Item("SumVal"), Double)
                        Else
                            dblTotal = 0
                        End If


                        ' A new row starts whenever Item_TypeM changes. NULL or blank item types
                        ' are grouped under 其他, and amounts go into the current last row under
                        ' their meal-type column.
                        If strTypeName <> strLastType Then
                            strLastType = strTypeName
                            lviNew = New ListViewItem
                            lviNew.Text = strLastType
                            lviNew.SubItems.Add(" ")
                            If ListView4.Columns.Count > 2 Then
                                For lngJ = 2 To ListView4.Columns.Count - 1
                                    lviNew.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lviNew)
                        End If

                        lngItemID = ListView4.Items.Count - 1
                        lngColID = GetMealTypeCol(strMealType)

                        ListView4.Items(lngItemID).SubItems(lngColID).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(lngItemID).SubItems(lngColID).Text) + dblTotal).ToString("f1"))
                    Next

                    '统计各行汇总数据
                    lngColCount = ListView4.Columns.Count
                    lngRowCount = ListView4.Items.Count
                    ' Row totals cover only the item-type rows from lngStartRow onward, so the
                    ' payment section and its total row are not recomputed.
                    For lngI = lngStartRow To lngRowCount - 1
                        dblTotal = 0
                        For lngJ = 2 To lngColCount - 1
                            dblTotal += main_ParamList.StringToDouble(ListView4.Items(lngI).SubItems(lngJ).Text)
                        Next
                        ListView4.Items(lngI).SubItems(1).Text = Trim(dblTotal.ToString("f1"))
                    Next
                End If
            End If

            mds.Clear()
        End If

        lviNew = New ListViewItem
        lviNew.Text = "∑销售合计:"
        lviNew.SubItems.Add(" ")
        If ListView4.Columns.Count > 2 Then
            For lngJ = 2 To ListView4.Columns.Count - 1
                lviNew.SubItems.Add(" ")
            Next
        End If
        lviNew.BackColor = Color.Cyan
        lviNew.UseItemStyleForSubItems = True
        ListView4.Items.Add(lviNew)

        lngColCount = ListView4.Columns.Count
        lngRowCount = ListView4.Items.Count
        ' Same column totalling as the receipts total: the sum runs from the first item-type row
        ' through the new total row, and the result is written into that row.
        For lngJ = 1 To lngColCount - 1
            dblTotal = 0
            For lngI = lngStartRow To lngRowCount - 1
                dblTotal += main_ParamList.StringToDouble(ListView4.Items(lngI).SubItems(lngJ).Text)
            Next
            ListView4.Items(lngRowCount - 1).SubItems(lngJ).Text = Trim(dblTotal.ToString("f1"))
        Next

        ' Reselects the row saved at the start, but only when the rebuilt list is long enough.
        If ListView4.Items.Count > lngRowID Then
            ListView4.Items(lngRowID).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        If Not m_mds Is Nothing Then
            m_mds.Clear()
        End If

        ' Marks index 3 of the refresh flags as done; this is reached only when every step above
        ' succeeded.
        m_blnHaveRef(3) = True

        Exit Sub

' Any error stops the rebuild where it happened: the wait dialog is closed, the error is shown and
' cleared, and the rows already filled stay on screen.
Err_RefreshMealTJ:

        UcWaiterFor1.CloseWaitFor()

        MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

        ' Clearing Err after the message leaves no pending error behind. Whatever rows were
        ' already built stay in the grid.
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Returns the index of the first column from 1 onward whose trimmed header equals the trimmed
    ''' name, or 0 when nothing matches or an error occurs. Index 0 is the label column, never a
    ''' meal column, so 0 safely means "not found". RefreshMealTJ uses it to decide when to add a
    ''' column and relies on a non-zero result when placing values. Because the search starts at 1,
    ''' the 合计 header is compared too.
    ''' </summary>
    Private Function GetMealTypeCol(ByVal p_strMealType As String) As Integer
        ' *******************************************************
        ' 功能：获取餐饮项目费用类型
        ' 日期：2016-05-05

        On Error GoTo Err_GetMealTypeCol

        Dim lngColCount As Integer
        Dim lngJ As Integer

        GetMealTypeCol = 0

        p_strMealType = Trim(p_strMealType)
        ' The column count is read at each call, so columns added by RefreshMealTJ are found by
        ' the very next lookup.
        lngColCount = ListView4.Columns.Count

        If lngColCount > 1 Then
            For lngJ = 1 To lngColCount - 1
                If p_strMealType = Trim(ListView4.Columns(lngJ).Text) Then
                    Return lngJ
                End If
            Next
        End If

        Exit Function

Err_GetMealTypeCol:

        Err.Clear()
        Return 0

    End Function
End Class
