' Builds a sales report in ListView3 from settled bills (BillState=2) for one department or a
' whole chain over a date range. RefreshReportC reads the department combo, the two date pickers
' and the selected chain number, then runs five aggregate SQL queries through GetDateSet. For each
' query it appends a header row, detail rows, a total row and a blank spacer row. The shared mds
' dataset and sqlstr string are reused for every query and cleared between them. The selected row
' index is saved before the list is cleared and restored at the end, and m_blnHaveRef(2) is set
' only when the whole rebuild finishes without error.
Imports System.data.sqlclient
Imports DevComponents.DotNetBar
Imports Microsoft.VisualBasic
Imports DevComponents.DotNetBar.Controls
Imports HotelRoomT6.mdlCorpInfoClass
Imports HotelRoomT6.mdlPublic
Imports HotelRoomT6.mdlDataBase
Imports DevComponents.AdvTree
Imports System.Data.OleDb
Imports System.Management
Imports System.ServiceModel

Partial Public Class frmGPDepartReport
    Inherits DevComponents.DotNetBar.OfficeForm
    '刷新报表
    Private Sub RefreshReportC()
        ' Rebuilds ListView3 as four sections (item type, business summary, payment method, shift)
        ' plus an overall totals block, all limited to bills with BillState=2 in the chosen range.
        ' Any runtime error jumps to SubErrorHand, which shows the error and leaves whatever rows
        ' were already added.
        On Error GoTo SubErrorHand
        Dim DepartListNo As String
        Dim tmpValue As Double
        ' SumValue holds six running column totals, index 0 to 5 matching the six sub-item columns
        ' after the label. Every section zeroes it before it starts, so totals never carry over
        ' from one section to the next.
        Dim SumValue(5) As Double
        Dim SumValue1 As Double
        Dim SumValue2 As Double
        Dim SngValue As Double
        Dim SelectIndex As Integer
        Dim TmpListItem As ListViewItem
        Dim ii As Long
        Dim tmpCount As Long
        Dim SumBillCount As Long
        Dim SumManCount As Long
        Dim SumValue0 As Double
        Dim SumAllRate As Double
        Dim BefValue As Double
        Dim AftValue As Double
        Dim tmpItemType As String
        ' GetDepartListNo turns the combo text into a department list number. A result of "0"
        ' makes every query below filter by the selected chain number instead. Any other value is
        ' placed into the SQL unquoted, so it must be numeric.
        DepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        ' The wait indicator opened here is closed on both the normal exit and the error exit.
        UcWaiterFor1.ShowWaitFor("正在获取数据,请稍后....", 0)
        SelectIndex = 0
        ' Only the row position is saved, not the row itself. After the rebuild the same index is
        ' reselected even if different data now sits there. With no selection, index 0 (the first
        ' header row) is used.
        If ListView3.SelectedItems.Count > 0 Then
            SelectIndex = ListView3.SelectedItems(0).Index
        End If
        ListView3.Items.Clear()
        TmpListItem = New ListViewItem
        TmpListItem.Text = "I 项目类型统计"
        TmpListItem.SubItems.Add("折扣前")
        TmpListItem.SubItems.Add("折扣后")
        TmpListItem.SubItems.Add("折扣金额")
        TmpListItem.SubItems.Add("项目数量")
        TmpListItem.SubItems.Add("免单金额")
        TmpListItem.SubItems.Add("免单数量")
        ' With UseItemStyleForSubItems True, the row's WhiteSmoke back colour applies to every
        ' cell, so the whole header row is shaded.
        TmpListItem.UseItemStyleForSubItems = True
        TmpListItem.BackColor = Color.WhiteSmoke
        ListView3.Items.Add(TmpListItem)
        For ii = 0 To 5
            SumValue(ii) = 0
        Next
        sqlstr = "Select t.ItemType,Sum(BefValue)AS BefValue,Sum(OftValue)AS OftValue,Sum(SumCount)AS SumCount,Sum(FreeValue)AS FreeValue,Sum(FreeCount)As FreeCount FROM("
        sqlstr = sqlstr & " SELECT b.ItemType,Sum(Round(b.ItemCount*b.ItemPrice,1))AS BefValue,Sum(b.ItemValue)AS OftValue,Sum(b.ItemCount)AS SumCount,0 AS FreeValue,0 AS FreeCount"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b,TCP_Depart_Inform c Where b.Bill_No=a.Bill_No And a.BillState=2 And a.DListNo=c.ListNo"
        ' The start date begins at midnight and the end date gets " 23:59:59" appended, so the
        ' whole final day is included. Both bounds are string literals, so the database must
        ' convert them to compare with ReckonTime.
        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        ' This chain-or-department branch is repeated in each subquery and in every later query.
        ' The UNION branches must filter the same way, or the two halves of a row would cover
        ' different bills.
        If DepartListNo = "0" Then
            sqlstr = sqlstr & " AND c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND c.ListNo=" & DepartListNo
        End If
        sqlstr = sqlstr & " GROUP BY b.ItemType UNION"
        sqlstr = sqlstr & " SELECT b.ItemType,0 As BefValue,0 As OftValue,0 As SumCount,Sum(Round(b.ItemCount*b.FreePrice,1))AS FreeValue,Sum(b.ItemCount)AS FreeCount"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b,TCP_Depart_Inform c Where b.Bill_No=a.Bill_No And a.BillState=2 And a.DListNo=c.ListNo And b.FreePrice<>0"
        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If DepartListNo = "0" Then
            sqlstr = sqlstr & " AND c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND c.ListNo=" & DepartListNo
        End If
        sqlstr = sqlstr & " GROUP BY b.ItemType )t GROUP BY t.ItemType Order By t.ItemType ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                tmpCount = mds.Tables(0).Rows.Count
                If tmpCount > 0 Then
                    ' The row count is reduced by one so it can be used as the last index of the
                    ' zero-based loop.
                    tmpCount = tmpCount - 1
                    For ii = 0 To tmpCount
                        TmpListItem = New ListViewItem
                        ' A type row is labelled with its 1-based position and type, such as "
                        ' 1|Food". A NULL type leaves the label blank, but the row's values are
                        ' still shown.
                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("ItemType"))) Then
                            tmpItemType = Trim(mds.Tables(0).Rows(ii).Item("ItemType"))
                            TmpListItem.Text = " " & Trim((ii + 1).ToString) & "|" & tmpItemType
                        Else
                            TmpListItem.Text = " "
                        End If
                        ' A NULL before-discount value leaves a blank cell and counts as 0 in the
                        ' discount calculation below. It is not added to the column total.
                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("BefValue"))) Then
                            BefValue = mds.Tables(0).Rows(ii).Item("BefValue")
                            SumValue(0) = SumValue(0) + BefValue
                            TmpListItem.SubItems.Add(Trim(BefValue.ToString))
                        Else
                            BefValue = 0
                            TmpListItem.SubItems.Add(" ")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("OftValue"))) Then
                            AftValue = mds.Tables(0).Rows(ii).Item("OftValue")
                            SumValue(1) = SumValue(1) + AftValue
                            TmpListItem.SubItems.Add(Trim(AftValue.ToString))
                        Else
                            AftValue = 0
                            TmpListItem.SubItems.Add(" ")
                        End If
                        '折扣金额
                        SngValue = Math.Round(BefValue - AftValue, 1)
                        ' The discount is worked out per row as before minus after, rounded to one
                        ' decimal. For example, 100 minus 87.3 gives 12.7. The section total adds
                        ' up these rounded row values instead of rounding the difference of the
                        ' totals.
                        SumValue(2) = SumValue(2) + SngValue
                        TmpListItem.SubItems.Add(Trim(SngValue.ToString))
                        ' tmpValue is shared by the three count and free columns. A NULL only
                        ' blanks that cell and adds nothing to its total.
                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("SumCount"))) Then
                            tmpValue = mds.Tables(0).Rows(ii).Item("SumCount")
                            SumValue(3) = SumValue(3) + tmpValue
                            TmpListItem.SubItems.Add(Trim(tmpValue.ToString))
                        Else
                            TmpListItem.SubItems.Add(" ")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("FreeValue"))) Then
                            tmpValue = mds.Tables(0).Rows(ii).Item("FreeValue")
                            SumValue(4) = SumValue(4) + tmpValue
                            TmpListItem.SubItems.Add(Trim(tmpValue.ToString))
                        Else
                            TmpListItem.SubItems.Add(" ")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("FreeCount"))) Then
                            tmpValue = mds.Tables(0).Rows(ii).Item("FreeCount")
                            SumValue(5) = SumValue(5) + tmpValue
                            TmpListItem.SubItems.Add(Trim(tmpValue.ToString))
                        Else
                            TmpListItem.SubItems.Add(" ")
                        End If
                        ListView3.Items.Add(TmpListItem)
                    Next
                    ' The total row is added only when the query returned at least one row. With
                    ' no data, the section shows just its header and the spacer.
                    TmpListItem = New ListViewItem
                    TmpListItem.Text = "∑合计"
                    TmpListItem.SubItems.Add(Trim(SumValue(0).ToString))
                    TmpListItem.SubItems.Add(Trim(SumValue(1).ToString))
                    TmpListItem.SubItems.Add(Trim(SumValue(2).ToString))
                    TmpListItem.SubItems.Add(Trim(SumValue(3).ToString))
                    TmpListItem.SubItems.Add(Trim(SumValue(4).ToString))
                    TmpListItem.SubItems.Add(Trim(SumValue(5).ToString))
                    TmpListItem.BackColor = Color.WhiteSmoke
                    TmpListItem.UseItemStyleForSubItems = True
                    ListView3.Items.Add(TmpListItem)
                End If
            End If
            ' Clear empties the dataset's tables but keeps the object, which the next section then
            ' reuses.
            mds.Clear()
        End If
        ' Spacer rows between sections carry the Tag "NotAll". Data, header and total rows are
        ' added without a tag.
        TmpListItem = New ListViewItem
        TmpListItem.Text = " "
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.Tag = "NotAll"
        ListView3.Items.Add(TmpListItem)
        For ii = 0 To 5
            SumValue(ii) = 0
        Next
        '营业汇总统计
        TmpListItem = New ListViewItem
        TmpListItem.Text = "II 营业汇总统计"
        TmpListItem.SubItems.Add("销售总额")
        TmpListItem.SubItems.Add("折后金额")
        TmpListItem.SubItems.Add("折扣金额")
        TmpListItem.SubItems.Add("整单抹零")
        TmpListItem.SubItems.Add("实收金额")
        TmpListItem.SubItems.Add("单据数量")
        TmpListItem.UseItemStyleForSubItems = True
        TmpListItem.BackColor = Color.WhiteSmoke
        ListView3.Items.Add(TmpListItem)
        ' Section II reads the bill headers directly and has no GROUP BY, so the query returns one
        ' row even when no bill matches. In that case the sums come back NULL and are treated as
        ' 0, while Count gives 0.
        sqlstr = "SELECT Sum(a.ItemValue)AS BefValue,Sum(a.ShouldValue)AS OftValue,Sum(a.AllBillRate)AS SumAllRate,Sum(a.FactValue)AS FactVal,Count(a.Bill_No)AS SumBillCount"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Depart_Inform b Where a.DListNo=b.ListNo And a.BillState=2"
        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If DepartListNo = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND b.ListNo=" & DepartListNo
        End If
        ' The dataset from the previous section is cleared before the variable is pointed at the
        ' new result.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("BefValue"))) Then
                        BefValue = mds.Tables(0).Rows(0).Item("BefValue")
                    Else
                        BefValue = 0
                    End If
                    SumValue(0) = BefValue
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("OftValue"))) Then
                        AftValue = mds.Tables(0).Rows(0).Item("OftValue")
                    Else
                        AftValue = 0
                    End If
                    SumValue(1) = AftValue
                    ' The discount here is derived as sales minus after-discount total, rounded to
                    ' one decimal. It is not read from a column.
                    SumValue(2) = Math.Round(SumValue(0) - SumValue(1), 1)
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("SumAllRate"))) Then
                        tmpValue = mds.Tables(0).Rows(0).Item("SumAllRate")
                    Else
                        tmpValue = 0
                    End If
                    SumValue(3) = tmpValue
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("FactVal"))) Then
                        tmpValue = mds.Tables(0).Rows(0).Item("FactVal")
                    Else
                        tmpValue = 0
                    End If
                    SumValue(4) = tmpValue
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("SumBillCount"))) Then
                        tmpValue = mds.Tables(0).Rows(0).Item("SumBillCount")
                    Else
                        tmpValue = 0
                    End If
                    SumValue(5) = tmpValue
                End If
            End If
            mds.Clear()
        End If
        ' The summary row is always added, even when the query fails or returns nothing. SumValue
        ' was zeroed just before, so it then shows zeros.
        TmpListItem = New ListViewItem
        TmpListItem.Text = "∑汇总"
        TmpListItem.SubItems.Add(Trim(SumValue(0).ToString))
        TmpListItem.SubItems.Add(Trim(SumValue(1).ToString))
        TmpListItem.SubItems.Add(Trim(SumValue(2).ToString))
        TmpListItem.SubItems.Add(Trim(SumValue(3).ToString))
        TmpListItem.SubItems.Add(Trim(SumValue(4).ToString))
        TmpListItem.SubItems.Add(Trim(SumValue(5).ToString))
        TmpListItem.BackColor = Color.WhiteSmoke
        TmpListItem.UseItemStyleForSubItems = True
        ListView3.Items.Add(TmpListItem)
        TmpListItem = New ListViewItem
        TmpListItem.Text = " "
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.Tag = "NotAll"
        ListView3.Items.Add(TmpListItem)
        For ii = 0 To 5
            SumValue(ii) = 0
        Next
        '3.付款方式统计
        TmpListItem = New ListViewItem
        TmpListItem.Text = "III 付款方式统计"
        TmpListItem.SubItems.Add("付款金额")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        ' With UseItemStyleForSubItems False, only the label cell and sub-item 1 are shaded
        ' WhiteSmoke. The empty columns to the right keep the default colour.
        TmpListItem.UseItemStyleForSubItems = False
        TmpListItem.BackColor = Color.WhiteSmoke
        TmpListItem.SubItems(1).BackColor = Color.WhiteSmoke
        ListView3.Items.Add(TmpListItem)
        ' Section III sums payment records per payment type. A bill paid with two methods adds to
        ' two rows. This section fills only the first value column and pads the rest with blanks
        ' so every row has six sub-items.
        sqlstr = "SELECT b.PayForType,Sum(b.PayForVal)AS SumValue FROM TCP_Bill_Inform a,TCP_Bill_PayFor b,TCP_Depart_Inform c Where a.Bill_No=b.Bill_No And a.BillState=2 And a.DListNo=c.ListNo"

        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If DepartListNo = "0" Then
            sqlstr = sqlstr & " AND c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND c.ListNo=" & DepartListNo
        End If
        sqlstr = sqlstr & " Group By b.PayForType Order By b.PayForType ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                tmpCount = mds.Tables(0).Rows.Count
                If tmpCount > 0 Then
                    For ii = 0 To tmpCount - 1
                        ' A NULL payment type becomes an empty name, so the label still shows its
                        ' number, such as " 2|".
                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("PayForType"))) Then
                            tmpItemType = Trim(mds.Tables(0).Rows(ii).Item("PayForType"))
                        Else
                            tmpItemType = ""
                        End If
                        ' Unlike section I, a NULL amount here is shown as 0 instead of a blank
                        ' cell.
                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("SumValue"))) Then
                            SumValue0 = mds.Tables(0).Rows(ii).Item("SumValue")
                            SumValue(0) = SumValue(0) + SumValue0
                        Else
                            SumValue0 = 0
                        End If
                        TmpListItem = New ListViewItem
                        TmpListItem.Text = " " & Trim((ii + 1).ToString) & "|" & tmpItemType
                        TmpListItem.SubItems.Add(Trim(SumValue0.ToString))
                        TmpListItem.SubItems.Add(" ")
                        TmpListItem.SubItems.Add(" ")
                        TmpListItem.SubItems.Add(" ")
                        TmpListItem.SubItems.Add(" ")
                        TmpListItem.SubItems.Add(" ")
                        ListView3.Items.Add(TmpListItem)
                    Next
                    TmpListItem = New ListViewItem
                    TmpListItem.Text = "∑合计"
                    TmpListItem.SubItems.Add(Trim(SumValue(0).ToString))
                    TmpListItem.SubItems.Add(" ")
                    TmpListItem.SubItems.Add(" ")
                    TmpListItem.SubItems.Add(" ")
                    TmpListItem.SubItems.Add(" ")
                    TmpListItem.SubItems.Add(" ")
                    TmpListItem.UseItemStyleForSubItems = False
                    TmpListItem.BackColor = Color.WhiteSmoke
                    TmpListItem.SubItems(1).BackColor = Color.WhiteSmoke
                    ListView3.Items.Add(TmpListItem)
                End If
            End If
            mds.Clear()
        End If
        TmpListItem = New ListViewItem
        TmpListItem.Text = " "
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.Tag = "NotAll"
        ListView3.Items.Add(TmpListItem)
        For ii = 0 To 5
            SumValue(ii) = 0
        Next
        '4.营业班次统计
        TmpListItem = New ListViewItem
        TmpListItem.Text = "Ⅳ 营业班次统计"
        TmpListItem.SubItems.Add("销售总额")
        TmpListItem.SubItems.Add("折后金额")
        TmpListItem.SubItems.Add("折扣金额")
        TmpListItem.SubItems.Add("整单抹零")
        TmpListItem.SubItems.Add("实收金额")
        TmpListItem.SubItems.Add("单据数量")
        TmpListItem.UseItemStyleForSubItems = True
        TmpListItem.BackColor = Color.WhiteSmoke
        ListView3.Items.Add(TmpListItem)
        ' Section IV uses the same measures as section II but groups them by the bill's RunName,
        ' giving one row per shift name in ascending order.
        sqlstr = "SELECT a.RunName,Sum(a.ItemValue)AS BefValue,Sum(a.ShouldValue)AS OftValue,Sum(a.AllBillRate)AS SumAllRate,Sum(a.FactValue)AS FactVal,Count(a.Bill_No)AS SumBillCount"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Depart_Inform b Where a.DListNo=b.ListNo And a.BillState=2"
        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If DepartListNo = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND b.ListNo=" & DepartListNo
        End If
        sqlstr = sqlstr & " Group By a.RunName Order By a.RunName ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                tmpCount = mds.Tables(0).Rows.Count
                If tmpCount > 0 Then
                    For ii = 0 To tmpCount - 1
                        TmpListItem = New ListViewItem
                        ' A NULL RunName blanks only the label. In this section NULL measures are
                        ' shown and summed as 0, never as blank cells.
                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("RunName"))) Then
                            tmpItemType = Trim(mds.Tables(0).Rows(ii).Item("RunName"))
                            TmpListItem.Text = " " & Trim((ii + 1).ToString) & "|" & tmpItemType
                        Else
                            TmpListItem.Text = " "
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("BefValue"))) Then
                            BefValue = mds.Tables(0).Rows(ii).Item("BefValue")
                        Else
                            BefValue = 0
                        End If
                        SumValue(0) = SumValue(0) + BefValue
                        TmpListItem.SubItems.Add(Trim(BefValue.ToString))
                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("OftValue"))) Then
                            AftValue = mds.Tables(0).Rows(ii).Item("OftValue")
                        Else
                            AftValue = 0
                        End If
                        SumValue(1) = SumValue(1) + AftValue
                        TmpListItem.SubItems.Add(Trim(AftValue.ToString))
                        ' As in section I, each shift's discount is rounded to one decimal before
                        ' it is added to the total. The total discount can therefore differ
                        ' slightly from the total sales minus the total after-discount amount.
                        SngValue = Math.Round(BefValue - AftValue, 1)
                        SumValue(2) = SumValue(2) + SngValue
                        TmpListItem.SubItems.Add(Trim(SngValue.ToString))
                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("SumAllRate"))) Then
                            tmpValue = mds.Tables(0).Rows(ii).Item("SumAllRate")
                        Else
                            tmpValue = 0
                        End If
                        SumValue(3) = SumValue(3) + tmpValue
                        TmpListItem.SubItems.Add(Trim(tmpValue.ToString))
                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("FactVal"))) Then
                            tmpValue = mds.Tables(0).Rows(ii).Item("FactVal")
                        Else
                            tmpValue = 0
                        End If
                        SumValue(4) = SumValue(4) + tmpValue
                        TmpListItem.SubItems.Add(Trim(tmpValue.ToString))

                        If Not (IsDBNull(mds.Tables(0).Rows(ii).Item("SumBillCount"))) Then
                            tmpValue = mds.Tables(0).Rows(ii).Item("SumBillCount")
                        Else
                            tmpValue = 0
                        End If
                        SumValue(5) = SumValue(5) + tmpValue
                        TmpListItem.SubItems.Add(Trim(tmpValue.ToString))
                        ListView3.Items.Add(TmpListItem)
                    Next
                    TmpListItem = New ListViewItem
                    TmpListItem.Text = "∑合计"
                    TmpListItem.SubItems.Add(Trim(SumValue(0).ToString))
                    TmpListItem.SubItems.Add(Trim(SumValue(1).ToString))
                    TmpListItem.SubItems.Add(Trim(SumValue(2).ToString))
                    TmpListItem.SubItems.Add(Trim(SumValue(3).ToString))
                    TmpListItem.SubItems.Add(Trim(SumValue(4).ToString))
                    TmpListItem.SubItems.Add(Trim(SumValue(5).ToString))
                    TmpListItem.BackColor = Color.WhiteSmoke
                    TmpListItem.UseItemStyleForSubItems = True
                    ListView3.Items.Add(TmpListItem)
                End If
            End If
            mds.Clear()
        End If
        TmpListItem = New ListViewItem
        TmpListItem.Text = " "
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add(" ")
        TmpListItem.Tag = "NotAll"
        ListView3.Items.Add(TmpListItem)
        ' SumValue is zeroed here but not used again below. The closing block keeps its figures in
        ' separate scalar variables.
        For ii = 0 To 5
            SumValue(ii) = 0
        Next
        '6.统计消费总额/实收入总额
        SumBillCount = 0
        SumManCount = 0
        SumValue0 = 0
        SumValue1 = 0
        SumValue2 = 0
        SumAllRate = 0
        ' This block reads TCP_Bill_Inform alone and filters on its own Chain_No or DListNo.
        ' Like the sections above, it covers whole days from the start date to the end of the end
        ' date.
        sqlstr = "SELECT COUNT(Bill_No)AS BillCount,Sum(ManCount)AS ManCount,Sum(ItemValue)AS SumValue,Sum(ShouldValue)AS SumRateVal,Sum(FactValue)AS SumFactVal,Sum(AllBillRate)AS SumAllBillVal FROM TCP_Bill_Inform"
        sqlstr = sqlstr & " Where BillState=2 And ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If DepartListNo = "0" Then
            sqlstr = sqlstr & " AND Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND DListNo=" & DepartListNo
        End If
        ' Same reuse pattern as the earlier sections: clear the previous result, then reassign mds
        ' from GetDateSet.
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("BillCount"))) Then
                        ' COUNT is assigned into a Long. The other sums convert implicitly to Long
                        ' or Double as they are read.
                        SumBillCount = mds.Tables(0).Rows(0).Item("BillCount")
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("ManCount"))) Then
                        SumManCount = mds.Tables(0).Rows(0).Item("ManCount")
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("SumValue"))) Then
                        SumValue0 = mds.Tables(0).Rows(0).Item("SumValue")
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("SumRateVal"))) Then
                        SumValue1 = mds.Tables(0).Rows(0).Item("SumRateVal")
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("SumFactVal"))) Then
                        SumValue2 = mds.Tables(0).Rows(0).Item("SumFactVal")
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("SumAllBillVal"))) Then
                        SumAllRate = mds.Tables(0).Rows(0).Item("SumAllBillVal")
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' The closing rows use a label/value layout across the sub-items. Sub-items 2 and 3 hold
        ' one label and value, 5 and 6 another, and 1 and 4 are blank gaps. Only the label, label
        ' cells and value cells get the Linen colour.
        TmpListItem = New ListViewItem
        TmpListItem.Text = "∑单据数：" & Trim(SumBillCount.ToString) & " 张"
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add("消费总额：")
        TmpListItem.SubItems.Add(Trim(SumValue0.ToString))
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add("抹零金额：")
        TmpListItem.SubItems.Add(Trim(SumAllRate.ToString))
        TmpListItem.UseItemStyleForSubItems = False
        TmpListItem.BackColor = Color.Linen
        TmpListItem.SubItems(2).BackColor = Color.Linen
        TmpListItem.SubItems(3).BackColor = Color.Linen
        TmpListItem.SubItems(5).BackColor = Color.Linen
        TmpListItem.SubItems(6).BackColor = Color.Linen
        ListView3.Items.Add(TmpListItem)
        TmpListItem = New ListViewItem
        TmpListItem.Text = "∑总人数：" & Trim(SumManCount.ToString) & " 人"
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add("折后总额：")
        TmpListItem.SubItems.Add(Trim(SumValue1.ToString))
        TmpListItem.SubItems.Add(" ")
        TmpListItem.SubItems.Add("实收金额：")
        TmpListItem.SubItems.Add(Trim(SumValue2.ToString))
        TmpListItem.UseItemStyleForSubItems = False
        TmpListItem.BackColor = Color.Linen
        TmpListItem.SubItems(2).BackColor = Color.Linen
        TmpListItem.SubItems(3).BackColor = Color.Linen
        TmpListItem.SubItems(5).BackColor = Color.Linen
        TmpListItem.SubItems(6).BackColor = Color.Linen
        ListView3.Items.Add(TmpListItem)
        TmpListItem = New ListViewItem
        ' Average per bill is the amount received divided by the bill count, rounded to one
        ' decimal. For example, 1000 over 3 bills gives 333.3. With no bills the amount received
        ' is shown unchanged, which also avoids dividing by zero.
        If SumBillCount > 0 Then
            SngValue = SumValue2 / SumBillCount
            SngValue = Math.Round(SngValue, 1)
        Else
            SngValue = SumValue2
        End If
        TmpListItem.Text = "单均金额：" & Trim(SngValue.ToString)
        TmpListItem.SubItems.Add(" ")
        ' Average per person uses the summed ManCount in the same way. If the head count is 0, the
        ' amount received is shown as is.
        If SumManCount > 0 Then
            SngValue = SumValue2 / SumManCount
            SngValue = Math.Round(SngValue, 1)
        Else
            SngValue = SumValue2
        End If
        TmpListItem.SubItems.Add("人均金额：")
        TmpListItem.SubItems.Add(Trim(SngValue.ToString))
        TmpListItem.SubItems.Add(" ")
        If SumBillCount > 0 Then
            ' People per bill is rounded to a whole number with Math.Round, which by default
            ' rounds halves to the even number. For example, 25 people over 10 bills is 2.5 and
            ' displays as 2.
            SngValue = SumManCount / SumBillCount
            SngValue = Math.Round(SngValue, 0)
        Else
            SngValue = SumManCount
        End If
        TmpListItem.SubItems.Add("单均人数：")
        TmpListItem.SubItems.Add(Trim(SngValue.ToString) & " 人")
        TmpListItem.UseItemStyleForSubItems = False
        TmpListItem.BackColor = Color.WhiteSmoke
        TmpListItem.SubItems(2).BackColor = Color.WhiteSmoke
        TmpListItem.SubItems(3).BackColor = Color.WhiteSmoke
        TmpListItem.SubItems(5).BackColor = Color.WhiteSmoke
        TmpListItem.SubItems(6).BackColor = Color.WhiteSmoke
        ListView3.Items.Add(TmpListItem)
        ' The saved position is reselected only if it still exists. The rebuilt list always has at
        ' least its fixed header, summary and spacer rows.
        If ListView3.Items.Count > SelectIndex Then
            ListView3.Items(SelectIndex).Selected = True
        End If
        TmpListItem = Nothing
        ' The refreshed flag for this report is set only on this success path. The error handler
        ' leaves it unchanged.
        m_blnHaveRef(2) = True
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any error raised after On Error lands here. The wait indicator is closed and the error text is
' shown. The rows already added stay in the list, and the saved selection is not restored.
SubErrorHand:
        TmpListItem = Nothing
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        Exit Sub
    End Sub
End Class
