' Fills ListView2 with the bills settled (BillState=2) in the DateTime1–DateTime2 range, then adds
' a summary by payment type. The rows are limited to one department or, when no department number
' applies, to the selected chain, and can also be limited to one reckoner. Two queries run one
' after the other through GetDateSet and share the form-level sqlstr and mds. The first query adds
' one row per bill and a totals row. The second adds a blank separator, a header, one row per
' payment type and a grand total. The previous selection is restored at the end, and
' m_blnHaveRef(1) is set only when both stages finish without error.
Imports DevComponents.DotNetBar
Partial Public Class frmGPDepartReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Rebuilds ListView2 from scratch on each call, so the column layout (bill number as the item
    ''' text plus 19 subitems) must match the order in which subitems are added below.
    ''' </summary>
    Private Sub RefreshReportB()
        ' Any runtime error in either query or in formatting a row jumps to err_Handler, which
        ' skips both the selection restore and the m_blnHaveRef flag.
        On Error GoTo err_Handler

        Dim tmpSelIndex As Integer = 0
        Dim mlistItem As ListViewItem
        Dim mcount As Long
        Dim mcount1 As Long
        Dim tmpDateTime As Date
        ' Holds five running totals. Indices 0–4 are ItemCount, ItemValue, ShouldValue,
        ' AllBillRate and FactValue, and index 4 is reused later for payment-type sums.
        Dim tmpSumValue() As Double
        Dim tmpDouble As Double
        ' GetDepartListNo turns the department combo text into a filter value. "0" switches the
        ' queries to the chain filter, and any other value is inserted into the SQL without quotes
        ' as a DListNo comparison.
        Dim mStr As String = GetDepartListNo(Trim(ComboDepart.Text))

        ReDim tmpSumValue(4)

        ' The selected index is captured before Items.Clear so it can be reselected after the
        ' rebuild. It falls back to 0, so the first row is selected when nothing was selected
        ' before.
        tmpSelIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            tmpSelIndex = ListView2.SelectedItems(0).Index
        End If

        ListView2.Items.Clear()
        mcount = 0
        For mcount = 0 To 4
            tmpSumValue(mcount) = 0
        Next

        sqlstr = "SELECT Bill_No,TableNo,TableName,TradeTime,TradeMan,RunName,CustomName,ManCount,RateVal,ItemCount,ItemValue,ShouldValue,AllBillRate,FactValue,ReckonTime,ReckonMan,PrintTemp,CustomNo,Sub_No,Remarks"
        sqlstr &= " FROM TCP_Bill_Inform"
        ' The lower bound is the start of DateTime1's day, and the upper bound adds 23:59:59 so
        ' the whole of DateTime2's day is included; with both pickers on the same day, every bill
        ' reckoned from midnight to 23:59:59 that day qualifies.
        sqlstr &= " WHERE ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr &= " And ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59' And BillState=2"
        ' Both queries use this same department-or-chain choice, so the bill list and the payment
        ' summary cover the same set of bills.
        If mStr = "0" Then
            sqlstr &= " AND Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr &= " AND DListNo=" & mStr
        End If
        ' "<所有>" in ComboBox1 means no reckoner filter. Any other name is compared exactly after
        ' embedded single quotes are doubled.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr &= " And ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        sqlstr &= " Order By Bill_No ASC"

        ' mds is form-level state, and the second query below reuses it after this result has been
        ' cleared.
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                mcount = mds.Tables(0).Rows.Count
                ' mcount is turned into the last row index for the For loop and later gives back
                ' the row count as mcount + 1; with 3 rows, the loop runs 0..2 and the totals row
                ' reads 3.
                If mcount > 0 Then
                    mcount -= 1
                    For mcount1 = 0 To mcount
                        mlistItem = New ListViewItem()
                        ' Each column falls back to a single space on DBNull, so a subitem is
                        ' added in every case and later values stay under their own column
                        ' headers.
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("Bill_No")) Then
                            mlistItem.Text = Trim(mds.Tables(0).Rows(mcount1).Item("Bill_No"))
                        Else
                            mlistItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("TableNo")) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mcount1).Item("TableNo")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("TableName")) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mcount1).Item("TableName")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        ' Dates are shown to the minute, so the seconds stored in TradeTime and
                        ' ReckonTime do not appear in the list.
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("TradeTime")) Then
                            tmpDateTime = mds.Tables(0).Rows(mcount1).Item("TradeTime")
                            mlistItem.SubItems.Add(tmpDateTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("TradeMan")) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mcount1).Item("TradeMan")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("RunName")) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mcount1).Item("RunName")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("CustomName")) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mcount1).Item("CustomName")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        ' ManCount is shown as text but is not added to any total.
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("ManCount")) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mcount1).Item("ManCount").ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        ' RateVal is shown with a percent sign and is not summed, unlike the five
                        ' numeric columns that follow.
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("RateVal")) Then
                            tmpDouble = mds.Tables(0).Rows(mcount1).Item("RateVal")
                            mlistItem.SubItems.Add(Trim(tmpDouble.ToString) & "%")
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        ' These five blocks each add their value to the matching tmpSumValue slot.
                        ' A null cell adds nothing but still gets a blank subitem.
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("ItemCount")) Then
                            tmpDouble = mds.Tables(0).Rows(mcount1).Item("ItemCount")
                            tmpSumValue(0) = tmpSumValue(0) + tmpDouble
                            mlistItem.SubItems.Add(Trim(tmpDouble.ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("ItemValue")) Then
                            tmpDouble = mds.Tables(0).Rows(mcount1).Item("ItemValue")
                            tmpSumValue(1) = tmpSumValue(1) + tmpDouble
                            mlistItem.SubItems.Add(Trim(tmpDouble.ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("ShouldValue")) Then
                            tmpDouble = mds.Tables(0).Rows(mcount1).Item("ShouldValue")
                            tmpSumValue(2) = tmpSumValue(2) + tmpDouble
                            mlistItem.SubItems.Add(Trim(tmpDouble.ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("AllBillRate")) Then
                            tmpDouble = mds.Tables(0).Rows(mcount1).Item("AllBillRate")
                            tmpSumValue(3) = tmpSumValue(3) + tmpDouble
                            mlistItem.SubItems.Add(Trim(tmpDouble.ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("FactValue")) Then
                            tmpDouble = mds.Tables(0).Rows(mcount1).Item("FactValue")
                            tmpSumValue(4) = tmpSumValue(4) + tmpDouble
                            mlistItem.SubItems.Add(Trim(tmpDouble.ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("ReckonTime")) Then
                            tmpDateTime = mds.Tables(0).Rows(mcount1).Item("ReckonTime")
                            mlistItem.SubItems.Add(tmpDateTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("ReckonMan")) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mcount1).Item("ReckonMan")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("PrintTemp")) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mcount1).Item("PrintTemp")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("CustomNo")) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mcount1).Item("CustomNo")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("Sub_No")) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mcount1).Item("Sub_No")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("Remarks")) Then
                            mlistItem.SubItems.Add(Trim(mds.Tables(0).Rows(mcount1).Item("Remarks")))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        ' Bill rows get no Tag, which sets them apart from the payment-section
                        ' rows tagged "***" further down.
                        ListView2.Items.Add(mlistItem)
                    Next
                    ' The totals row is built only when at least one bill was returned. Eight
                    ' blanks after the label line the five sums up under ItemCount through
                    ' FactValue, and six trailing blanks fill ReckonTime through Remarks.
                    mlistItem = New ListViewItem()
                    mlistItem.Text = "合计: " & Trim((mcount + 1).ToString) & " 条"
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(Trim(tmpSumValue(0).ToString))
                    mlistItem.SubItems.Add(Trim(tmpSumValue(1).ToString))
                    mlistItem.SubItems.Add(Trim(tmpSumValue(2).ToString))
                    mlistItem.SubItems.Add(Trim(tmpSumValue(3).ToString))
                    ' The FactValue total is turned into text here, before tmpSumValue(4) is reset
                    ' for the payment sums, so the later reuse does not change this row.
                    mlistItem.SubItems.Add(Trim(tmpSumValue(4).ToString))
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    ' With UseItemStyleForSubItems True, the item's Linen background covers every
                    ' cell of the totals row.
                    mlistItem.BackColor = Color.Linen
                    mlistItem.UseItemStyleForSubItems = True
                    ListView2.Items.Add(mlistItem)
                End If
            End If
            ' Clearing empties the DataSet's tables so the earlier bill rows do not carry over
            ' into the next stage.
            mds.Clear()
        End If

        ' Joins payment records to their bills under the same settled-state, date, department or
        ' chain, and reckoner filters, then sums PayForVal for each PayForType. A bill with
        ' several payment records adds to several groups.
        sqlstr = "SELECT a.PayForType,Sum(a.PayForVal)AS SumPayFor FROM TCP_Bill_PayFor a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And b.BillState=2"
        sqlstr &= " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If mStr = "0" Then
            sqlstr &= " And b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr &= " And b.DListNo=" & mStr
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr &= " And b.ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        sqlstr &= " Group By a.PayForType Order By a.PayForType ASC "
        ' mds is cleared again before the second result replaces it, including when the first
        ' stage returned no tables.
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                mcount = mds.Tables(0).Rows.Count
                ' The payment section, including its separator and header, is added only when at
                ' least one payment type comes back.
                If mcount > 0 Then
                    mcount -= 1
                    ' Slot 4 is reset to 0 because it still holds the FactValue total from the
                    ' bill rows.
                    tmpSumValue(4) = 0
                    ' Blank separator row with 20 cells between the bill list and the payment
                    ' summary.
                    mlistItem = New ListViewItem
                    mlistItem.Text = " "
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.Tag = "***"
                    mlistItem.UseItemStyleForSubItems = True
                    ListView2.Items.Add(mlistItem)
                    ' Header row: the payment-type label goes in column 0 and the amount label in
                    ' column 2, matching where the per-type rows put their values.
                    mlistItem = New ListViewItem
                    mlistItem.Text = "收款方式"
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add("金额")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.Tag = "***"
                    ' UseItemStyleForSubItems False lets cells be colored one by one. The item
                    ' BackColor colors column 0 and the two subitem settings color columns 1 and
                    ' 2, so only the first three cells are Linen.
                    mlistItem.UseItemStyleForSubItems = False
                    mlistItem.BackColor = Color.Linen
                    mlistItem.SubItems.Item(1).BackColor = Color.Linen
                    mlistItem.SubItems.Item(2).BackColor = Color.Linen
                    ListView2.Items.Add(mlistItem)
                    ' One row per payment type, with the name in column 0 and its sum in column 2.
                    ' Column 1 is left blank so the amounts line up under the header.
                    For mcount1 = 0 To mcount
                        mlistItem = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("PayForType")) Then
                            mlistItem.Text = Trim(mds.Tables(0).Rows(mcount1).Item("PayForType"))
                        Else
                            mlistItem.Text = " "
                        End If
                        mlistItem.SubItems.Add(" ")
                        ' A null sum shows as blank and is left out of the grand total.
                        If Not IsDBNull(mds.Tables(0).Rows(mcount1).Item("SumPayFor")) Then
                            tmpDouble = mds.Tables(0).Rows(mcount1).Item("SumPayFor")
                            tmpSumValue(4) = tmpSumValue(4) + tmpDouble
                            mlistItem.SubItems.Add(Trim(tmpDouble.ToString))
                        Else
                            mlistItem.SubItems.Add(" ")
                        End If
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.SubItems.Add(" ")
                        mlistItem.Tag = "***"
                        mlistItem.UseItemStyleForSubItems = True
                        ListView2.Items.Add(mlistItem)
                    Next
                    ' The grand total row repeats the header's three-cell Linen styling, and its
                    ' column 2 holds the sum of every non-null payment-type amount.
                    mlistItem = New ListViewItem()
                    mlistItem.Text = "合计: "
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(Trim(tmpSumValue(4).ToString))
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.SubItems.Add(" ")
                    mlistItem.Tag = "***"
                    mlistItem.UseItemStyleForSubItems = False
                    mlistItem.BackColor = Color.Linen
                    mlistItem.SubItems.Item(1).BackColor = Color.Linen
                    mlistItem.SubItems.Item(2).BackColor = Color.Linen
                    ListView2.Items.Add(mlistItem)
                End If
            End If
            mds.Clear()
        End If

        ' The old index is reselected only if the rebuilt list is long enough. If the list shrank
        ' below that index or is empty, nothing is selected.
        If ListView2.Items.Count > tmpSelIndex Then
            ListView2.Items(tmpSelIndex).Selected = True
        End If
        mlistItem = Nothing
        ' Reached only when both stages finish without error.
        m_blnHaveRef(1) = True
        Exit Sub

' Errors are shown to the user and then cleared. ListView2 is left with whatever rows were added
' before the failure.
err_Handler:
        mlistItem = Nothing
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

End Class
