' Builds two tabs of a department report, each from a SQL query over the period DateTime1 to
' DateTime2, optionally narrowed by operator (ComboBox1). Rows are limited to one department
' chosen in ComboDepart, or to the whole chain in main_ParamList.m_strSelChainNo when
' GetDepartListNo returns "0". RefreshReportG fills ListView7 with the 100 best-selling items by
' quantity from settled bills, ending with a totals row. RefreshReportH fills ListView8 with the
' rows of TCP_ReckonBack_List and their value totals. Both reuse the form-level sqlstr and mds and
' reselect the previously selected row index. After a run with no error, each sets its slot in
' m_blnHaveRef (6 for G, 7 for H).
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Management

Partial Public Class frmGPDepartReport
	Inherits DevComponents.DotNetBar.OfficeForm
	'建立是否已经装入的标记
	Private Sub RefreshReportG()
		'统计部门销售情况
		On Error GoTo errH
		' Holds a department list number, or "0" for the whole chain, which switches the WHERE
		' clause between c.ListNo and c.Chain_No.
		Dim strDepartNo As String
		Dim DSum As Double
		' Running totals for the totals row: index 0 is quantity, 1 is sales value, 2 is profit
		' and 3 is cost, written in that order into columns five to eight.
		Dim SumValue(3) As Double
		Dim m_intSaleNumber As Double
		Dim SngValue As Double
		Dim SngCost As Double
		Dim SngProfit As Double
		Dim LCount As Integer
		Dim liTmp As ListViewItem
		Dim lngRecords As Long
		Dim lngK As Long
		Dim intSelIndex As Integer
		strDepartNo = GetDepartListNo(Trim(ComboDepart.Text))
		'记录选中项目
		intSelIndex = 0
		' The selected index is kept before the list is cleared, so the same position can be
		' reselected after the rebuild. If the new list is shorter, nothing is selected.
		If ListView7.SelectedItems.Count > 0 Then
			intSelIndex = ListView7.SelectedItems(0).Index
		End If

		ListView7.Items.Clear()
		For lngK = 0 To 3
			SumValue(lngK) = 0
		Next
		' ScoreValue sums price times count per group, while ItemValue is summed separately and
		' used as the cost. ItemPrice is also a grouping column, so one item sold at two prices
		' gives two rows.
		sqlstr = "SELECT TOP 100 c.DepartName,a.ItemType,a.ItemNo,a.ItemName,a.ItemUnite,a.ItemPrice,Sum(a.ItemCount)AS ItemCount,Sum(a.ItemPrice * a.ItemCount)AS ScoreValue,Sum(a.ItemValue)AS ItemValue"
		sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.DListNo=c.ListNo"
		' The lower bound is formatted only to the minute, so any seconds set on DateTime1 are
		' dropped, while the upper bound keeps its seconds.
		sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
		If Trim(ComboBox1.Text) <> "<所有>" Then
			' Apostrophes are doubled so that an operator name containing one stays inside the SQL
			' string literal.
			sqlstr = sqlstr & " And a.TradeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
		End If
		If strDepartNo = "0" Then
			sqlstr = sqlstr & " And c.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
		Else
			' The list number is appended without quotes, as a numeric comparison.
			sqlstr = sqlstr & " And c.ListNo=" & strDepartNo
		End If
		' TOP 100 together with ORDER BY Sum(ItemCount) DESC keeps the 100 groups with the largest
		' quantity sold, listed from the most to the fewest.
		sqlstr = sqlstr & "Group by c.DepartName,a.ItemType,a.ItemNo,a.ItemName,a.ItemUnite,a.ItemPrice Order By Sum(a.ItemCount) DESC"
		mds = GetDateSet(sqlstr, True, False)
		If mds Is Nothing = False Then
			If mds.Tables.Count > 0 Then
				lngRecords = mds.Tables(0).Rows.Count
				If lngRecords > 0 Then
					' lngRecords becomes the last row index for the loop. The totals row adds 1
					' back to show the row count, for example 3 rows shows "3 条".
					lngRecords = lngRecords - 1
					For lngK = 0 To lngRecords
						liTmp = New ListViewItem()
						'菜名
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ItemNo")) = False Then
							liTmp.Text = Trim(mds.Tables(0).Rows(lngK).Item("ItemNo"))
						Else
							liTmp.Text = " "
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ItemName")) = False Then
							liTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngK).Item("ItemName")))
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ItemType")) = False Then
							liTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngK).Item("ItemType")))
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ItemUnite")) = False Then
							liTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngK).Item("ItemUnite")))
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ItemPrice")) = False Then
							' SngValue is reused in turn for price, quantity and ScoreValue. Only
							' the ScoreValue it last holds is meant for the profit step below.
							SngValue = mds.Tables(0).Rows(lngK).Item("ItemPrice")
							liTmp.SubItems.Add(Trim(SngValue))
						Else
							liTmp.SubItems.Add(" ")
						End If

						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ItemCount")) = False Then
							SngValue = mds.Tables(0).Rows(lngK).Item("ItemCount")
							' Each running total is rounded at every step (counts to one decimal, money
							' to the cent), so the total column shows no float drift.
							SumValue(0) = Math.Round(SumValue(0) + SngValue, 1)
							liTmp.SubItems.Add(SngValue.ToString)
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ScoreValue")) = False Then
							SngValue = mds.Tables(0).Rows(lngK).Item("ScoreValue")
							SumValue(1) = Math.Round(SumValue(1) + SngValue, 2)
							liTmp.SubItems.Add(SngValue.ToString)
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ItemValue")) = False Then
							SngCost = mds.Tables(0).Rows(lngK).Item("ItemValue")
							SumValue(3) = Math.Round(SumValue(3) + SngCost, 2)
						Else
							' A null cost counts as 0, so that row's profit equals its full sales
							' value. For example, a ScoreValue of 120.5 with a cost of 80 gives a
							' profit of 40.5.
							SngCost = 0
						End If
						SngProfit = Math.Round(SngValue - SngCost, 2)
						SumValue(2) = Math.Round(SumValue(2) + SngProfit, 2)
						' Profit is added before cost, matching the column order of the header and
						' the totals row.
						liTmp.SubItems.Add(SngProfit.ToString)
						liTmp.SubItems.Add(SngCost.ToString)
						
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("DepartName")) = False Then
							liTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngK).Item("DepartName")))
						Else
							liTmp.SubItems.Add(" ")
						End If
						ListView7.Items.Add(liTmp)

					Next
					' The totals row leaves the name-type-unit-price columns blank, so that the
					' four sums line up under quantity, sales value, profit and cost.
					liTmp = New ListViewItem()
					liTmp.Text = "合计: "
					liTmp.SubItems.Add(Trim((lngRecords + 1).ToString) & " 条")
					liTmp.SubItems.Add(" ")
					liTmp.SubItems.Add(" ")
					liTmp.SubItems.Add(" ")
					liTmp.SubItems.Add(Trim(SumValue(0).ToString))
					liTmp.SubItems.Add(Trim(SumValue(1).ToString))
					liTmp.SubItems.Add(Trim(SumValue(2).ToString))
					liTmp.SubItems.Add(Trim(SumValue(3).ToString))
					liTmp.SubItems.Add(" ")
					liTmp.BackColor = System.Drawing.Color.Linen
					liTmp.UseItemStyleForSubItems = True
					ListView7.Items.Add(liTmp)
				End If
			End If
			' Clear empties the DataSet's tables but keeps the object, which is reused by the next
			' query.
			mds.Clear()
		End If
		'设置记录选中项目
		If ListView7.Items.Count > intSelIndex Then ListView7.Items(intSelIndex).Selected = True
		liTmp = Nothing
		' This flag is reached only when no error occurred, because the error path skips it.
		m_blnHaveRef(6) = True
		Exit Sub
' Errors are shown in a message, and the list keeps any rows added before the failure.
errH:
		liTmp = Nothing
		MsgBox(Err.Description, MsgBoxStyle.Exclamation)
		Err.Clear()
	End Sub
	Private Sub RefreshReportH()
		'统计部门赔直情况
		On Error GoTo errH
		Dim dtmTime As System.DateTime
		Dim strChargeType As String
		Dim strDepartNo As String
		Dim SngAllYF As Double
		Dim SngAllSF As Double
		Dim SngValue As Double
		Dim SngValue2 As Double
		Dim SngValue3 As Double
		Dim intSelIndex As Integer
		Dim liTmp As ListViewItem
		Dim lngRecords As Integer
		Dim lngK As Integer
		strDepartNo = GetDepartListNo(Trim(ComboDepart.Text))
		SngAllYF = 0
		SngAllSF = 0
		SngValue2 = 0
		SngValue3 = 0
		'记录选择项目
		intSelIndex = 0
		If ListView8.SelectedItems.Count > 0 Then
			intSelIndex = ListView8.SelectedItems(0).Index
		End If

		ListView8.Items.Clear()
		' Only the dates are used here, and the end bound is stretched to 23:59:59 so the whole
		' last day is included. Unlike report G, the time of day on the pickers is ignored.
		sqlstr = "SELECT * FROM TCP_ReckonBack_List WHERE TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
		If strDepartNo = "0" Then
			sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
		Else
			sqlstr = sqlstr & " AND DListNo=" & strDepartNo
		End If
		If Trim(ComboBox1.Text) <> "<所有>" Then
			sqlstr = sqlstr & " AND TradeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
		End If
		' Empties the data left by the previous query before mds is replaced.
		If Not mds Is Nothing Then mds.Clear()
		mds = GetDateSet(sqlstr, True, False)
		If mds Is Nothing = False Then
			If mds.Tables.Count > 0 Then
				lngRecords = mds.Tables(0).Rows.Count
				If lngRecords > 0 Then
					lngRecords = lngRecords - 1
					For lngK = 0 To lngRecords
						liTmp = New ListViewItem()
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("TradeTime")) = False Then
							dtmTime = mds.Tables(0).Rows(lngK).Item("TradeTime")
							liTmp.Text = dtmTime.ToString("yyyy-MM-dd HH:mm:ss")
						Else
							liTmp.Text = " "
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("TradeMan")) = False Then
							liTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngK).Item("TradeMan")))
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("TradeText")) = False Then
							liTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngK).Item("TradeText")))
						Else
							liTmp.SubItems.Add(" ")
						End If

						' A TradeFlag of 1 shows "已结". A null or any other value shows "未结".
						strChargeType = "未结"
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("TradeFlag")) = False Then
							If (mds.Tables(0).Rows(lngK).Item("TradeFlag") = 1) Then
								strChargeType = "已结"
							End If
						End If
						liTmp.SubItems.Add(strChargeType)
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("Bill_No")) = False Then
							liTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngK).Item("Bill_No")))
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ReckonTime")) = False Then
							dtmTime = mds.Tables(0).Rows(lngK).Item("ReckonTime")
							liTmp.SubItems.Add(dtmTime.ToString("yyyy-MM-dd HH:mm"))
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ReckonMan")) = False Then
							liTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngK).Item("ReckonMan")))
						Else
							liTmp.SubItems.Add(" ")
						End If

						' ReckonValue and ReckonPayFor are summed into SngValue2 and SngAllYF, and
						' their R-suffixed counterparts into SngValue3 and SngAllSF. None of these
						' totals are rounded, unlike in report G.
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ReckonValue")) = False Then
							SngValue = mds.Tables(0).Rows(lngK).Item("ReckonValue")
							SngValue2 = SngValue2 + SngValue
							liTmp.SubItems.Add(Trim(SngValue.ToString))
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ReckonPayFor")) = False Then
							SngValue = mds.Tables(0).Rows(lngK).Item("ReckonPayFor")
							SngAllYF = SngAllYF + SngValue
							liTmp.SubItems.Add(Trim(SngValue.ToString))
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ReckonTemp")) = False Then
							liTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngK).Item("ReckonTemp")))
						Else
							liTmp.SubItems.Add(" ")
						End If

						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ReckonTimeR")) = False Then
							dtmTime = mds.Tables(0).Rows(lngK).Item("ReckonTimeR")
							liTmp.SubItems.Add(dtmTime.ToString("yyyy-MM-dd HH:mm"))
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ReckonManR")) = False Then
							liTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngK).Item("ReckonManR")))
						Else
							liTmp.SubItems.Add(" ")
						End If

						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ReckonValueR")) = False Then
							SngValue = mds.Tables(0).Rows(lngK).Item("ReckonValueR")
							SngValue3 = SngValue3 + SngValue
							liTmp.SubItems.Add(Trim(SngValue.ToString))
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ReckonPayForR")) = False Then
							SngValue = mds.Tables(0).Rows(lngK).Item("ReckonPayForR")
							SngAllSF = SngAllSF + SngValue
							liTmp.SubItems.Add(Trim(SngValue.ToString))
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ReckonTempR")) = False Then
							liTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngK).Item("ReckonTempR")))
						Else
							liTmp.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(lngK).Item("ListNo")) = False Then
							' The row's ListNo is kept in Tag, as "0" when null, so the record
							' number travels with the list item.
							liTmp.Tag = Trim(mds.Tables(0).Rows(lngK).Item("ListNo").ToString)
						Else
							liTmp.Tag = "0"
						End If
						ListView8.Items.Add(liTmp)
					Next
					' After the label, six blanks place the sums under ReckonValue and
					' ReckonPayFor in the columns indexed 7 and 8. Three more blanks skip
					' ReckonTemp, ReckonTimeR and ReckonManR, and the R sums then fill columns 12
					' and 13.
					liTmp = New ListViewItem()
					liTmp.Text = "合计:"
					liTmp.SubItems.Add(" ")
					liTmp.SubItems.Add(" ")
					liTmp.SubItems.Add(" ")
					liTmp.SubItems.Add(" ")
					liTmp.SubItems.Add(" ")
					liTmp.SubItems.Add(" ")
					liTmp.SubItems.Add(Trim(SngValue2.ToString))
					liTmp.SubItems.Add(Trim(SngAllYF.ToString))
					liTmp.SubItems.Add(" ")
					liTmp.SubItems.Add(" ")
					liTmp.SubItems.Add(" ")
					liTmp.SubItems.Add(Trim(SngValue3.ToString))
					liTmp.SubItems.Add(Trim(SngAllSF.ToString))
					liTmp.SubItems.Add(" ")
					liTmp.UseItemStyleForSubItems = True
					liTmp.BackColor = System.Drawing.Color.MistyRose
					ListView8.Items.Add(liTmp)
				End If
			End If
			mds.Clear()
		End If
		'设置记录选择项目
		If ListView8.Items.Count > intSelIndex Then ListView8.Items(intSelIndex).Selected = True
		' This is set only on a run with no error, the same as m_blnHaveRef(6) in report G.
		m_blnHaveRef(7) = True
		Exit Sub
' Any error is shown in a message box. Rows already added stay in ListView8, and the flag is left
' unset.
errH:
		MsgBox(Err.Description, MsgBoxStyle.Exclamation)
		Err.Clear()
	End Sub
	
#Region "Windows 窗体设计器生成的代码 "
#End Region
End Class
