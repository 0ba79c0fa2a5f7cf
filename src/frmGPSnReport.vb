' Builds a business summary in ListView4 for the bills whose ReckonTime falls between the two
' picked dates, limited to the current chain when one is set. RefreshMealTJ first makes one column
' per distinct business type (Runs_Name). It then fills the bill summary rows, a payment-type
' section and an item-type section, each section ending in its own sum row. GetMealTypeCol turns a
' business-type name into a column index, both to stop duplicate columns and to route every figure
' to its cell. The columns must exist before any row is built, because each row is padded to the
' column count at the time it is made.
Imports DevComponents.DotNetBar
Imports Newtonsoft.Json

Partial Public Class frmGPSnReport
    Inherits DevComponents.DotNetBar.OfficeForm

    Private m_mds As DataSet
    ''' <summary>
    ''' Flag slot 3 is set True only when RefreshMealTJ reaches its end; the error path jumps past
    ''' that step and leaves the slot unchanged.
    ''' </summary>
    Private m_blnHaveRef() As Boolean
    ''' <summary>
    ''' Re-read from the current chain number on each refresh; an empty value means no chain filter
    ''' is added to any query.
    ''' </summary>
    Private m_strSelChainNo As String
    ''' <summary>
    ''' Start of the range, compared from the date alone, so the whole first day is included.
    ''' </summary>
    Friend WithEvents DateTime1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    ''' <summary>
    ''' End of the range; the queries append 23:59:59 to this date so the whole last day is
    ''' included.
    ''' </summary>
    Friend WithEvents DateTime2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    ''' <summary>
    ''' Output grid: column 0 holds row labels, column 1 holds totals, and columns 2 onward hold one
    ''' business type each.
    ''' </summary>
    Friend WithEvents ListView4 As ListViewDoubleBuffered

    '*********************************************************************
    '功能：自动运行更新营业项目统计
    '参数：无
    '返回：无
    '说明：无
    '****************************************************************************
    Private Sub RefreshMealTJ()
        ' Any runtime error jumps to ErrHand, so a failing query stops the refresh part way
        ' through.
        On Error GoTo ErrHand
        Dim li_ColCount As Integer = 0
        Dim li_SelItem As Integer = 0
        Dim li_ItemIndex As Integer = 0
        Dim li_RowCount As Integer = 0
        Dim li_MealCol As Integer = 0
        Dim li_Col As Integer = 0
        Dim li_Row As Integer = 0
        Dim li_Type As Integer = 0

        Dim lstr_MealName As String = ""
        Dim lstr_PayForType As String = ""
        Dim lstr_OldMealName As String = ""

        Dim ldbl_Compute As Double = 0
        Dim lblnFirstItem As Boolean = True
        Dim larr_Data(7) As Double
        Dim lvi As ListViewItem

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        '1、记录选择项目
        If ListView4.SelectedItems.Count > 0 Then
            ' Only the index is kept, so after the rebuild the selection lands on whatever row now
            ' has that position.
            li_SelItem = ListView4.SelectedItems(0).Index
        End If

        '2、列出基础报表栏目
        ListView4.Items.Clear()
        ' Taken afresh each time, so switching chains and refreshing changes the filter in every
        ' query below.
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        ListView4.Columns.Clear()
        ListView4.Columns.Add("项目名称", 180)
        ListView4.Columns.Add("合计", 90, HorizontalAlignment.Right)

        '3、列出所有消费项目
        sqlstr = "SELECT DISTINCT Runs_Name AS Meal_Type FROM GXIFM_Sn_Bill WHERE ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        ' Appending 23:59:59 lets ReckonTime values from anywhere in the end day pass the string
        ' comparison.
        sqlstr += " AND ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            ' Single quotes in the chain number are doubled so the value stays inside the SQL
            ' literal; the same is done in every later query.
            sqlstr += " AND Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        sqlstr += " ORDER BY Runs_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                li_RowCount = mds.Tables(0).Rows.Count
                If li_RowCount > 0 Then
                    For li_Row = 0 To li_RowCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("Meal_Type")) Then
                            lstr_MealName = Trim(mds.Tables(0).Rows(li_Row)("Meal_Type"))
                        Else
                            lstr_MealName = ""
                        End If
                        ' Null and blank type names both become 其他, so they share a single column
                        ' with any type really named 其他.
                        If lstr_MealName = "" Then lstr_MealName = "其他"

                        ' A column is added only when no header matches (result 0), so names that
                        ' are equal after trimming get one column.
                        If GetMealTypeCol(lstr_MealName) < 2 Then
                            ListView4.Columns.Add(lstr_MealName, 90, HorizontalAlignment.Right)
                        End If
                    Next
                End If
            End If
            ' mds is reused by every step, so it is cleared after each read.
            mds.Clear()
        End If

        '4、计算各营业类型总额
        lstr_OldMealName = ""
        lblnFirstItem = True
        larr_Data(0) = 0 '单据数量
        larr_Data(1) = 0 '总 人 数
        larr_Data(2) = 0 '消费总额
        larr_Data(3) = 0 '餐后折扣
        larr_Data(4) = 0 '台位使用费（即时折）
        larr_Data(5) = 0 '已支付款
        larr_Data(6) = 0 '现结签单
        larr_Data(7) = 0 '实收金额

        ' One row per business type with bill count, head count, consumption total, whole-bill
        ' discount total and paid total.
        sqlstr = "SELECT Runs_Name AS Meal_Type,COUNT(Bill_No)AS BillCount,SUM(Man_Count)AS ManCount,SUM(Consum_Sum)AS SumValue"
        sqlstr += ",SUM(AllBillRate)AS SumAllBillRate,SUM(PayFor_Sum)AS SumPayFor"
        sqlstr += " FROM GXIFM_Sn_Bill WHERE ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr += " AND ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr += " AND Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        sqlstr += "GROUP BY Runs_Name ORDER BY Runs_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                li_RowCount = mds.Tables(0).Rows.Count
                If li_RowCount > 0 Then
                    For li_Row = 0 To li_RowCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("Meal_Type")) Then
                            lstr_MealName = Trim(mds.Tables(0).Rows(li_Row)("Meal_Type"))
                        Else
                            lstr_MealName = ""
                        End If
                        If lstr_MealName = "" Then lstr_MealName = "其他"

                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("BillCount")) Then
                            larr_Data(0) = mds.Tables(0).Rows(li_Row)("BillCount")
                        Else
                            larr_Data(0) = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("ManCount")) Then
                            larr_Data(1) = mds.Tables(0).Rows(li_Row)("ManCount")
                        Else
                            larr_Data(1) = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("SumValue")) Then
                            larr_Data(2) = mds.Tables(0).Rows(li_Row)("SumValue")
                        Else
                            larr_Data(2) = 0
                        End If
                        larr_Data(3) = 0
                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("SumAllBillRate")) Then
                            larr_Data(4) = mds.Tables(0).Rows(li_Row)("SumAllBillRate")
                        Else
                            larr_Data(4) = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("SumPayFor")) Then
                            larr_Data(5) = mds.Tables(0).Rows(li_Row)("SumPayFor")
                        Else
                            larr_Data(5) = 0
                        End If
                        larr_Data(6) = Math.Round(larr_Data(2) - larr_Data(5) + larr_Data(3) - larr_Data(4), 1)
                        larr_Data(7) = Math.Round(larr_Data(2) - larr_Data(6), 1)

                        ' The five summary rows are built once, on the first group row, with one
                        ' cell per column. If the query returns no groups, they are never created,
                        ' and step 5 then loops over no rows.
                        If lblnFirstItem Then
                            li_ColCount = ListView4.Columns.Count
                            lvi = New ListViewItem
                            lvi.Text = "单据数量"
                            lvi.SubItems.Add("")
                            If li_ColCount > 2 Then
                                For li_Col = 2 To ListView4.Columns.Count - 1
                                    lvi.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lvi)
                            lvi = New ListViewItem
                            lvi.Text = "总 人 数"
                            lvi.SubItems.Add("")
                            If li_ColCount > 2 Then
                                For li_Col = 2 To ListView4.Columns.Count - 1
                                    lvi.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lvi)
                            lvi = New ListViewItem
                            lvi.Text = "消费总额（1）"
                            lvi.SubItems.Add("")
                            If li_ColCount > 2 Then
                                For li_Col = 2 To ListView4.Columns.Count - 1
                                    lvi.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lvi)
                            lvi = New ListViewItem
                            lvi.Text = "整单折扣（5）"
                            lvi.SubItems.Add("")
                            If li_ColCount > 2 Then
                                For li_Col = 2 To ListView4.Columns.Count - 1
                                    lvi.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lvi)
                            lvi = New ListViewItem
                            lvi.Text = "实收金额（4）+（2）-（5）"
                            lvi.SubItems.Add("")
                            If li_ColCount > 2 Then
                                For li_Col = 2 To ListView4.Columns.Count - 1
                                    lvi.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lvi)

                            lblnFirstItem = False
                        End If

                        li_MealCol = GetMealTypeCol(lstr_MealName)
                        ' Values are added onto what the cell already holds, because several
                        ' groups can map to one column. For example, a null-named group with 3
                        ' bills and a blank-named group with 2 both land in 其他, giving 5.
                        ListView4.Items(0).SubItems(li_MealCol).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(0).SubItems(li_MealCol).Text) + larr_Data(0)).ToString("f0"))
                        ListView4.Items(1).SubItems(li_MealCol).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(1).SubItems(li_MealCol).Text) + larr_Data(1)).ToString("f0"))
                        ListView4.Items(2).SubItems(li_MealCol).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(2).SubItems(li_MealCol).Text) + larr_Data(2)).ToString("f1"))
                        ' Row 3 receives SumAllBillRate and row 4 receives SumPayFor.
                        ListView4.Items(3).SubItems(li_MealCol).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(3).SubItems(li_MealCol).Text) + larr_Data(4)).ToString("f1"))
                        ListView4.Items(4).SubItems(li_MealCol).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(4).SubItems(li_MealCol).Text) + larr_Data(5)).ToString("f1"))
                    Next
                End If
            End If
            mds.Clear()
        End If

        '5、计算合计列
        li_ColCount = ListView4.Columns.Count
        li_RowCount = ListView4.Items.Count
        ' Column 1 becomes the sum of columns 2 onward. It uses the default number format here,
        ' while the later sections use one decimal.
        For li_Row = 0 To li_RowCount - 1
            ldbl_Compute = 0
            For li_Col = 2 To li_ColCount - 1
                ldbl_Compute += main_ParamList.StringToDouble(ListView4.Items(li_Row).SubItems(li_Col).Text)
            Next
            ListView4.Items(li_Row).SubItems(1).Text = Trim(ldbl_Compute.ToString)
        Next

        '6、计算各营业类型收款总额
        lvi = New ListViewItem
        lvi.Text = " "
        ' The Tag marks spacer rows as "NotAll" and section headers as "Not"; data rows carry no
        ' Tag.
        lvi.Tag = "NotAll"
        lvi.SubItems.Add(" ")
        If li_ColCount > 2 Then
            For li_Col = 2 To ListView4.Columns.Count - 1
                lvi.SubItems.Add(" ")
            Next
        End If
        ListView4.Items.Add(lvi)

        lvi = New ListViewItem
        lvi.Text = "营业收款统计"
        lvi.Tag = "Not"
        lvi.SubItems.Add(" ")
        If li_ColCount > 2 Then
            For li_Col = 2 To ListView4.Columns.Count - 1
                lvi.SubItems.Add(" ")
            Next
        End If
        lvi.BackColor = Color.Cyan
        lvi.UseItemStyleForSubItems = True
        ListView4.Items.Add(lvi)

        lstr_OldMealName = ""
        ' Index of the first row of the payment section; the section total and the sum row only
        ' read from here down.
        li_Type = ListView4.Items.Count
        sqlstr = "SELECT b.PayForType,a.Runs_Name AS Meal_Type,SUM(b.PayForVal)AS SumPayVal FROM GXIFM_Sn_Bill a,GXIFM_Sn_Reckon b"
        sqlstr += " WHERE a.Bill_No=b.Bill_No AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr += " AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr += " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        ' Ordering by PayForType first keeps all rows of one payment type adjacent, which the
        ' row-switching test below depends on.
        sqlstr += " GROUP BY b.PayForType,a.Runs_Name ORDER BY b.PayForType ASC,a.Runs_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                li_RowCount = mds.Tables(0).Rows.Count
                If li_RowCount > 0 Then
                    For li_Row = 0 To li_RowCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("Meal_Type")) Then
                            lstr_MealName = Trim(mds.Tables(0).Rows(li_Row)("Meal_Type"))
                        Else
                            lstr_MealName = ""
                        End If
                        If lstr_MealName = "" Then lstr_MealName = "其他"
                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("PayForType")) Then
                            lstr_PayForType = Trim(mds.Tables(0).Rows(li_Row)("PayForType"))
                        Else
                            lstr_PayForType = ""
                        End If
                        If lstr_PayForType = "" Then lstr_PayForType = "其他"
                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("SumPayVal")) Then
                            ldbl_Compute = mds.Tables(0).Rows(li_Row)("SumPayVal")
                        Else
                            ldbl_Compute = 0
                        End If

                        ' A new list row starts whenever the payment type differs from the
                        ' previous record's. The first record always starts one, because types are
                        ' never blank after the 其他 substitution while the tracker starts as "".
                        If lstr_PayForType <> lstr_OldMealName Then
                            lstr_OldMealName = lstr_PayForType
                            lvi = New ListViewItem
                            lvi.Text = lstr_OldMealName
                            lvi.SubItems.Add(" ")
                            ' New rows get one cell per column, like the summary rows above.
                            If li_ColCount > 2 Then
                                For li_Col = 2 To ListView4.Columns.Count - 1
                                    lvi.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lvi)
                        End If
                        ' The current payment type's row is always the last one added.
                        li_ItemIndex = ListView4.Items.Count - 1
                        ' Every Runs_Name here comes from GXIFM_Sn_Bill under the same date and
                        ' chain filter as step 3, so its column already exists and the value does
                        ' not fall into column 0, the label.
                        li_MealCol = GetMealTypeCol(lstr_MealName)
                        ListView4.Items(li_ItemIndex).SubItems(li_MealCol).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(li_ItemIndex).SubItems(li_MealCol).Text) + ldbl_Compute).ToString("f1"))
                    Next

                    '5.1、计算合计列
                    li_ColCount = ListView4.Columns.Count
                    li_RowCount = ListView4.Items.Count
                    ' Totals are computed only for this section's rows, leaving the summary rows
                    ' above untouched.
                    For li_Row = li_Type To li_RowCount - 1
                        ldbl_Compute = 0
                        For li_Col = 2 To li_ColCount - 1
                            ldbl_Compute += main_ParamList.StringToDouble(ListView4.Items(li_Row).SubItems(li_Col).Text)
                        Next
                        ListView4.Items(li_Row).SubItems(1).Text = Trim(ldbl_Compute.ToString("f1"))
                    Next
                End If
            End If
            mds.Clear()
        End If

        lvi = New ListViewItem
        lvi.Text = "∑收款合计:"
        lvi.SubItems.Add(" ")
        If li_ColCount > 2 Then
            For li_Col = 2 To ListView4.Columns.Count - 1
                lvi.SubItems.Add(" ")
            Next
        End If
        lvi.BackColor = Color.Cyan
        lvi.UseItemStyleForSubItems = True
        ListView4.Items.Add(lvi)
        li_ColCount = ListView4.Columns.Count
        li_RowCount = ListView4.Items.Count
        ' For each column, the sum runs from the section start through the new sum row itself,
        ' whose own cells still hold " ". Column 1 therefore ends up as the sum of the row totals.
        ' With no payment rows, li_Type already points at the sum row.
        For li_Col = 1 To li_ColCount - 1
            ldbl_Compute = 0
            For li_Row = li_Type To li_RowCount - 1
                ldbl_Compute += main_ParamList.StringToDouble(ListView4.Items(li_Row).SubItems(li_Col).Text)
            Next
            ListView4.Items(li_RowCount - 1).SubItems(li_Col).Text = Trim(ldbl_Compute.ToString("f1"))
        Next

        lvi = New ListViewItem
        lvi.Text = " "
        lvi.Tag = "NotAll"
        lvi.SubItems.Add(" ")
        If li_ColCount > 2 Then
            For li_Col = 2 To ListView4.Columns.Count - 1
                lvi.SubItems.Add(" ")
            Next
        End If
        ListView4.Items.Add(lvi)

        lvi = New ListViewItem
        lvi.Text = "营业项目类型"
        lvi.Tag = "Not"
        lvi.SubItems.Add(" ")
        If li_ColCount > 2 Then
            For li_Col = 2 To ListView4.Columns.Count - 1
                lvi.SubItems.Add(" ")
            Next
        End If
        lvi.BackColor = Color.Cyan
        lvi.UseItemStyleForSubItems = True
        ListView4.Items.Add(lvi)

        lstr_OldMealName = ""
        ' Index of the first item-type row, reused for this section's totals and its sum row.
        li_Type = ListView4.Items.Count
        ' Item_Rate is treated as a percentage. For example, price 20, count 3 and rate 90 give
        ' 20*3*90*0.01 = 54.
        sqlstr = "SELECT b.Item_Type,a.Runs_Name AS Meal_Type,Round(SUM(b.Item_Price * b.Item_Count * b.Item_Rate * 0.01),2)AS SumVal"
        sqlstr += " FROM GXIFM_Sn_Bill a,GXIFM_Sn_Bill_Item b WHERE a.Bill_No=b.Bill_No"
        sqlstr += " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr += " AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr += " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        sqlstr += " GROUP BY b.Item_Type,a.Runs_Name ORDER BY b.Item_Type ASC,a.Runs_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                li_RowCount = mds.Tables(0).Rows.Count
                If li_RowCount > 0 Then
                    For li_Row = 0 To li_RowCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("Meal_Type")) Then
                            lstr_MealName = Trim(mds.Tables(0).Rows(li_Row)("Meal_Type"))
                        Else
                            lstr_MealName = ""
                        End If
                        If lstr_MealName = "" Then lstr_MealName = "其他"
                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("Item_Type")) Then
                            lstr_PayForType = Trim(mds.Tables(0).Rows(li_Row)("Item_Type"))
                        Else
                            lstr_PayForType = ""
                        End If
                        If lstr_PayForType = "" Then lstr_PayForType = "其他"
                        If Not IsDBNull(mds.Tables(0).Rows(li_Row)("SumVal")) Then
                            ldbl_Compute = mds.Tables(0).Rows(li_Row)("SumVal")
                        Else
                            ldbl_Compute = 0
                        End If

                        ' The same row switching as the payment section is used, with
                        ' lstr_PayForType now holding the item type.
                        If lstr_PayForType <> lstr_OldMealName Then
                            lstr_OldMealName = lstr_PayForType
                            lvi = New ListViewItem
                            lvi.Text = lstr_OldMealName
                            lvi.SubItems.Add(" ")
                            If li_ColCount > 2 Then
                                For li_Col = 2 To ListView4.Columns.Count - 1
                                    lvi.SubItems.Add(" ")
                                Next
                            End If
                            ListView4.Items.Add(lvi)
                        End If
                        li_ItemIndex = ListView4.Items.Count - 1
                        li_MealCol = GetMealTypeCol(lstr_MealName)
                        ListView4.Items(li_ItemIndex).SubItems(li_MealCol).Text = Trim((main_ParamList.StringToDouble(ListView4.Items(li_ItemIndex).SubItems(li_MealCol).Text) + ldbl_Compute).ToString("f1"))
                    Next

                    '5.1、计算合计列
                    li_ColCount = ListView4.Columns.Count
                    li_RowCount = ListView4.Items.Count
                    For li_Row = li_Type To li_RowCount - 1
                        ldbl_Compute = 0
                        For li_Col = 2 To li_ColCount - 1
                            ldbl_Compute += main_ParamList.StringToDouble(ListView4.Items(li_Row).SubItems(li_Col).Text)
                        Next
                        ListView4.Items(li_Row).SubItems(1).Text = Trim(ldbl_Compute.ToString("f1"))
                    Next
                End If
            End If
            mds.Clear()
        End If

        lvi = New ListViewItem
        lvi.Text = "∑销售合计:"
        lvi.SubItems.Add(" ")
        If li_ColCount > 2 Then
            For li_Col = 2 To ListView4.Columns.Count - 1
                lvi.SubItems.Add(" ")
            Next
        End If
        lvi.BackColor = Color.Cyan
        lvi.UseItemStyleForSubItems = True
        ListView4.Items.Add(lvi)
        li_ColCount = ListView4.Columns.Count
        li_RowCount = ListView4.Items.Count
        ' Same column-by-column sum as the payment section, covering only the item rows and the
        ' new sum row.
        For li_Col = 1 To li_ColCount - 1
            ldbl_Compute = 0
            For li_Row = li_Type To li_RowCount - 1
                ldbl_Compute += main_ParamList.StringToDouble(ListView4.Items(li_Row).SubItems(li_Col).Text)
            Next
            ListView4.Items(li_RowCount - 1).SubItems(li_Col).Text = Trim(ldbl_Compute.ToString("f1"))
        Next

        ' With no earlier selection li_SelItem is 0, so the first row becomes selected; the list
        ' always has at least the spacer and header rows by now.
        If ListView4.Items.Count > li_SelItem Then
            ListView4.Items(li_SelItem).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()

        If Not m_mds Is Nothing Then m_mds.Clear()
        ' Reached only on success, so the flag records a finished refresh.
        m_blnHaveRef(3) = True
        Exit Sub
' Any error ends the refresh with a message, and the list keeps whatever rows were added before the
' failure.
ErrHand:
        UcWaiterFor1.CloseWaitFor()
        MessageBox.Show(Err.Description)
        Err.Clear()
    End Sub

    '*********************************************************************
    '功能：取得营业类型所在列号
    '参数：p_strMealType-营业类型
    '返回：列号(0-没有找到)
    '说明：无
    '****************************************************************************
    Private Function GetMealTypeCol(ByVal p_strMealType As String) As Integer
        ' Any error inside the lookup makes it return 0, the same as not found.
        On Error GoTo ErrHand
        Dim li_ColCount As Integer
        Dim li_Col As Integer

        ' Returns the first matching index from 1 upward, or 0 when there are fewer than two
        ' columns or no header matches. For example, with headers 项目名称, 合计, 午餐, 晚餐, the input "晚餐
        ' " returns 3 after trimming. RefreshMealTJ treats any result below 2 as "no such column
        ' yet" when adding columns.
        GetMealTypeCol = 0
        p_strMealType = Trim(p_strMealType)
        li_ColCount = ListView4.Columns.Count
        If li_ColCount > 1 Then
            ' The search starts at column 1, so a business type named "合计" would match the totals
            ' column. With duplicate headers, only the first match is ever returned.
            For li_Col = 1 To li_ColCount - 1
                If p_strMealType = Trim(ListView4.Columns(li_Col).Text) Then
                    GetMealTypeCol = li_Col
                    Exit Function
                End If
            Next
        End If
        Exit Function
ErrHand:
        Err.Clear()
    End Function

End Class
