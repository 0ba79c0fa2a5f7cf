' Builds the two item-level sales reports of the meal report form and decides when each report tab
' (indexes 0 to 8) is loaded. RefreshItemC fills ListView9 with item totals per department,
' grouped by type, name, unit and price. RefreshItemD fills ListView10 with every bill item line.
' Both read the date range, the current chain number and the department combo, build a SQL query
' and load it through GetDateSet into the form-level mds. They then write detail rows, a subtotal
' row per department and a grand total row. Each successful refresh sets its slot in m_blnHaveRef;
' the refresh button clears all slots and reloads the visible tab, and switching tabs reloads a
' tab only when its slot is False.
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar: Imports System.ServiceModel
Imports Newtonsoft.JSON
Partial Public Class frmGPMealReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Checked first in SuperTabControl1_SelectedTabChanged: while True, changing tabs loads
    ''' nothing, so no tab is refreshed or marked as refreshed by selection.
    ''' </summary>
    Private m_blnIsFristRef As Boolean   '是否头一次运行

    ''' <summary>
    ''' Loads the per-department item summary into ListView9 for the chosen date range, chain and
    ''' department. Each query row is one group of department, type, name, unit and price. A
    ''' department's rows are followed by a Linen subtotal row, and a Cyan grand total row closes
    ''' the list. Only a successful run marks slot 7 of m_blnHaveRef, so after an error the tab is
    ''' queried again the next time it is selected.
    ''' </summary>
    Private Sub RefreshItemC()
        On Error GoTo err_
        Dim x As Integer
        Dim y As Integer
        Dim i As Integer
        Dim p_DblItemCount As Double
        Dim p_DblItemPrice As Double
        Dim p_DblTotalVal As Double
        Dim p_strDepartName As String
        Dim p_strRowDepart As String
        Dim p_DblTotalCount() As Double
        Dim p_DblTotalScore() As Double
        Dim p_lvi As ListViewItem
        ' Both arrays have slots 0 to 3 for quantity, gross amount, the gross-minus-net difference
        ' and net amount. p_DblTotalCount is the running department subtotal; p_DblTotalScore is
        ' the grand total, built from those subtotals.
        ReDim p_DblTotalCount(3)
        ReDim p_DblTotalScore(3)

        ' The wait indicator opened here is closed both at the end of the success path and in the
        ' error handler.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected row index is kept so the same position can be reselected after the rebuild;
        ' it is a position, so with new data it may point at a different item.
        i = 0
        If ListView9.SelectedItems.Count > 0 Then
            i = ListView9.SelectedItems(0).Index
        End If
        ListView9.Items.Clear()

        ' These form-level fields are overwritten on each refresh, so the query uses the chain
        ' number and department combo text as they are at the time of the call.
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strDepartName = Trim(ComboBoxD1.Text)
        ' The combo entry <所有> means no department filter: an empty name skips the Depart_Name
        ' condition below.
        If m_strDepartName = "<所有>" Then m_strDepartName = ""

        p_DblTotalCount(0) = 0
        p_DblTotalCount(1) = 0
        p_DblTotalCount(2) = 0
        p_DblTotalCount(3) = 0
        p_DblTotalScore(0) = 0
        p_DblTotalScore(1) = 0
        p_DblTotalScore(2) = 0
        p_DblTotalScore(3) = 0

        ' ScoreVal is the gross amount, quantity times price, and SumVal scales it by Item_Rate /
        ' 100. For example, 4 items at 25 with Item_Rate 80 give ScoreVal 100 and SumVal 80.
        sqlstr = "SELECT a.Depart_Name,b.Item_TypeM,b.Item_Name,b.Item_Unite,b.Item_Price,Sum(b.Item_Count)AS SumCount,Sum(b.Item_Count * b.Item_Price)AS ScoreVal,"
        sqlstr = sqlstr & "Sum(b.Item_Count * b.Item_Price * b.Item_Rate * 0.01)AS SumVal"
        sqlstr = sqlstr & " FROM GXIFM_Meal_Bill a,GXIFM_Bill_Item b WHERE a.Bill_No=b.Bill_No AND a.Reckoning_Date>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        ' The end date gets 23:59:59 appended so bills settled during the last chosen day fall
        ' inside the range; the start date has no time part, so the range begins at midnight of
        ' that day.
        sqlstr = sqlstr & " AND a.Reckoning_Date<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        ' Single quotes are doubled before the values are put between quotes in the SQL text; an
        ' empty chain number drops the condition and covers all chains.
        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND a.Depart_Name='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        ' Ordering by Depart_Name first keeps each department's rows together, which the subtotal
        ' logic below relies on. It writes a subtotal whenever the department differs from the
        ' previous row's, so scattered rows would give several subtotal rows for one department.
        sqlstr = sqlstr & " GROUP BY a.Depart_Name,b.Item_TypeM,b.Item_Name,b.Item_Unite,b.Item_Price ORDER BY a.Depart_Name ASC,b.Item_TypeM ASC,b.Item_Name ASC,b.Item_Unite,b.Item_Price ASC"
        mds = GetDateSet(sqlstr, True, False)

        ' p_strDepartName holds the previous row's department; starting empty means the first row
        ' opens a group without writing a subtotal.
        p_strDepartName = ""
        If (mds IsNot Nothing) Then
            If mds.Tables.Count > 0 Then
                x = mds.Tables(0).Rows.Count
                If x > 0 Then
                    x = x - 1
                    For y = 0 To x
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Depart_Name")) = False Then
                            p_strRowDepart = Trim(mds.Tables(0).Rows(y).Item("Depart_Name"))
                        Else
                            p_strRowDepart = ""
                        End If
                        ' A null or blank department is shown and grouped as **. This also keeps
                        ' the group name non-empty, so its subtotal is still written.
                        If p_strRowDepart = "" Then p_strRowDepart = "**"
                        If p_strDepartName <> p_strRowDepart Then
                            ' The finished department's subtotal is written before the first row
                            ' of the next one, then added into the grand totals and reset to zero.
                            If p_strDepartName.Length > 0 Then
                                p_lvi = New ListViewItem
                                p_lvi.Text = "∑" & p_strDepartName & ":"
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add(Trim(p_DblTotalCount(0).ToString))
                                p_lvi.SubItems.Add(Trim(p_DblTotalCount(1).ToString))
                                p_lvi.SubItems.Add(Trim(p_DblTotalCount(2).ToString))
                                p_lvi.SubItems.Add(Trim(p_DblTotalCount(3).ToString))
                                p_lvi.BackColor = Color.Linen
                                p_lvi.UseItemStyleForSubItems = True
                                ListView9.Items.Add(p_lvi)

                                ' Grand totals are sums of department subtotals, so each detail
                                ' row reaches them exactly once.
                                p_DblTotalScore(0) = p_DblTotalScore(0) + p_DblTotalCount(0)
                                p_DblTotalScore(1) = p_DblTotalScore(1) + p_DblTotalCount(1)
                                p_DblTotalScore(2) = p_DblTotalScore(2) + p_DblTotalCount(2)
                                p_DblTotalScore(3) = p_DblTotalScore(3) + p_DblTotalCount(3)

                                p_DblTotalCount(0) = 0
                                p_DblTotalCount(1) = 0
                                p_DblTotalCount(2) = 0
                                p_DblTotalCount(3) = 0
                            End If

                            p_strDepartName = p_strRowDepart
                        End If

                        ' The department text is indented two spaces to set detail rows apart from
                        ' the ∑ and 合计 rows. Null columns become empty cells, so each row keeps
                        ' the same column count as the subtotal rows.
                        p_lvi = New ListViewItem
                        p_lvi.Text = "  " & p_strRowDepart
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Item_TypeM")) = False Then
                            p_lvi.SubItems.Add(Trim(mds.Tables(0).Rows(y).Item("Item_TypeM")))
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Item_Name")) = False Then
                            p_lvi.SubItems.Add(Trim(mds.Tables(0).Rows(y).Item("Item_Name")))
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Item_Unite")) = False Then
                            p_lvi.SubItems.Add(Trim(mds.Tables(0).Rows(y).Item("Item_Unite")))
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Item_Price")) = False Then
                            p_DblItemPrice = mds.Tables(0).Rows(y).Item("Item_Price")
                            p_lvi.SubItems.Add(Trim(p_DblItemPrice.ToString))
                        Else
                            p_lvi.SubItems.Add("")
                        End If

                        ' p_DblItemPrice is reused as scratch: here it holds the summed quantity,
                        ' and below it holds the gross amount that the difference column is
                        ' computed from.
                        If IsDBNull(mds.Tables(0).Rows(y).Item("SumCount")) = False Then
                            p_DblItemPrice = mds.Tables(0).Rows(y).Item("SumCount")
                            p_lvi.SubItems.Add(Trim(p_DblItemPrice.ToString))
                            p_DblTotalCount(0) = p_DblTotalCount(0) + p_DblItemPrice
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("ScoreVal")) = False Then
                            p_DblItemPrice = mds.Tables(0).Rows(y).Item("ScoreVal")
                            p_lvi.SubItems.Add(Trim(p_DblItemPrice.ToString))
                            p_DblTotalCount(1) = p_DblTotalCount(1) + p_DblItemPrice
                        Else
                            ' A null gross amount counts as 0, so the difference becomes the
                            ' negated net amount instead of using a value left from the columns
                            ' above.
                            p_DblItemPrice = 0
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("SumVal")) = False Then
                            p_DblTotalVal = mds.Tables(0).Rows(y).Item("SumVal")
                        Else
                            p_DblTotalVal = 0
                        End If
                        ' Difference column = gross minus net, rounded to 2 decimals; ScoreVal 100
                        ' and SumVal 80 show 20. Only this value is rounded before it is summed;
                        ' the net column and the other totals are summed unrounded.
                        p_DblItemPrice = Math.Round(p_DblItemPrice - p_DblTotalVal, 2)
                        p_DblTotalCount(2) = p_DblTotalCount(2) + p_DblItemPrice
                        p_lvi.SubItems.Add(Trim(p_DblItemPrice.ToString))
                        p_lvi.SubItems.Add(Trim(p_DblTotalVal.ToString))
                        p_DblTotalCount(3) = p_DblTotalCount(3) + p_DblTotalVal

                        ListView9.Items.Add(p_lvi)
                    Next y
                    ' After the last row the final department's subtotal is still pending, so it
                    ' is written here and added to the grand totals.
                    If p_strDepartName.Length > 0 Then
                        p_lvi = New ListViewItem
                        p_lvi.Text = "∑" & p_strDepartName & ":"
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add(Trim(p_DblTotalCount(0).ToString))
                        p_lvi.SubItems.Add(Trim(p_DblTotalCount(1).ToString))
                        p_lvi.SubItems.Add(Trim(p_DblTotalCount(2).ToString))
                        p_lvi.SubItems.Add(Trim(p_DblTotalCount(3).ToString))
                        p_lvi.BackColor = Color.Linen
                        p_lvi.UseItemStyleForSubItems = True
                        ListView9.Items.Add(p_lvi)

                        p_DblTotalScore(0) = p_DblTotalScore(0) + p_DblTotalCount(0)
                        p_DblTotalScore(1) = p_DblTotalScore(1) + p_DblTotalCount(1)
                        p_DblTotalScore(2) = p_DblTotalScore(2) + p_DblTotalCount(2)
                        p_DblTotalScore(3) = p_DblTotalScore(3) + p_DblTotalCount(3)
                    End If

                    ' Grand total row, written only when the query returned rows; an empty result
                    ' leaves ListView9 empty.
                    p_lvi = New ListViewItem
                    p_lvi.Text = "合计:"
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add(Trim(p_DblTotalScore(0).ToString))
                    p_lvi.SubItems.Add(Trim(p_DblTotalScore(1).ToString))
                    p_lvi.SubItems.Add(Trim(p_DblTotalScore(2).ToString))
                    p_lvi.SubItems.Add(Trim(p_DblTotalScore(3).ToString))
                    p_lvi.BackColor = Color.Cyan
                    p_lvi.UseItemStyleForSubItems = True
                    ListView9.Items.Add(p_lvi)
                End If
            End If
            ' The shared dataset is emptied once its rows have been copied into the list.
            mds.Clear()
        End If

        ' The earlier position is reselected only if the rebuilt list is long enough; otherwise
        ' nothing is selected.
        If ListView9.Items.Count > i Then
            ListView9.Items(i).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        m_blnHaveRef(7) = True '标示已刷新
        Exit Sub
' Any error closes the wait indicator and is shown to the user. The list may then hold only the rows added
' before the error.
err_:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Loads every bill item line in the chosen range into ListView10. Each row shows the bill
    ''' number, table, order and settlement times, item data, amounts, payment type and settling
    ''' person. A Linen subtotal row follows each department's lines, and a Cyan grand total ends
    ''' the list. Only a successful run marks slot 8 of m_blnHaveRef.
    ''' </summary>
    Private Sub RefreshItemD()
        On Error GoTo err_
        Dim x As Integer
        Dim y As Integer
        Dim i As Integer
        Dim p_Date As Date
        Dim p_DblItemCount As Double
        Dim p_DblItemPrice As Double
        Dim p_DblTotalVal As Double
        Dim p_strBillNo As String
        Dim p_strRowDepart As String
        Dim p_DblTotalCount() As Double
        Dim p_DblTotalScore() As Double
        Dim p_lvi As ListViewItem
        ReDim p_DblTotalCount(3)
        ReDim p_DblTotalScore(3)

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        i = 0
        If ListView10.SelectedItems.Count > 0 Then
            i = ListView10.SelectedItems(0).Index
        End If
        ListView10.Items.Clear()

        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strDepartName = Trim(ComboBoxD1.Text)
        If m_strDepartName = "<所有>" Then m_strDepartName = ""

        p_DblTotalScore(0) = 0
        p_DblTotalScore(1) = 0
        p_DblTotalScore(2) = 0
        p_DblTotalScore(3) = 0

        p_DblTotalCount(0) = 0
        p_DblTotalCount(1) = 0
        p_DblTotalCount(2) = 0
        p_DblTotalCount(3) = 0

        ' There is no GROUP BY here. ScoreVal and SumVal are per line: ScoreVal is quantity times
        ' price, and SumVal is that amount times Item_Rate / 100.
        sqlstr = "SELECT a.Depart_Name,a.Bill_No,a.Table_No,b.OrderTime,a.Reckoning_Date,b.Item_TypeM,b.Item_Name,b.Item_Unite,b.Item_Price,b.Item_Count,(b.Item_Count * b.Item_Price)AS ScoreVal,"
        sqlstr = sqlstr & "(b.Item_Count * b.Item_Price * b.Item_Rate * 0.01)AS SumVal,a.PayForType,a.Reckoning_Man"
        sqlstr = sqlstr & " FROM GXIFM_Meal_Bill a,GXIFM_Bill_Item b WHERE a.Bill_No=b.Bill_No AND a.Reckoning_Date>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND a.Reckoning_Date<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND a.Depart_Name='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        ' Rows are ordered by department, then bill number. Each department's lines are contiguous
        ' for the subtotal break, and each bill's lines stay together inside it.
        sqlstr = sqlstr & " ORDER BY a.Depart_Name ASC,a.Bill_No,b.Item_TypeM ASC,b.Item_Name ASC,b.Item_Unite ASC"
        mds = GetDateSet(sqlstr, True, False)

        ' p_strBillNo is set from p_strRowDepart below, so it holds the previous row's department
        ' and subtotals break on department, not on bill.
        p_strBillNo = ""
        If (mds IsNot Nothing) Then
            If mds.Tables.Count > 0 Then
                x = mds.Tables(0).Rows.Count
                If x > 0 Then
                    x = x - 1
                    For y = 0 To x
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Depart_Name")) = False Then
                            p_strRowDepart = Trim(mds.Tables(0).Rows(y).Item("Depart_Name"))
                        Else
                            p_strRowDepart = ""
                        End If
                        If p_strRowDepart = "" Then p_strRowDepart = "**"
                        If p_strBillNo <> p_strRowDepart Then
                            If p_strBillNo.Length > 0 Then
                                ' Eight empty cells put the totals under the quantity column. That
                                ' column comes after department, bill, table, two times, type,
                                ' name, unit and price. The two trailing blanks fill the payment
                                ' type and settling person columns.
                                p_lvi = New ListViewItem
                                p_lvi.Text = "∑" & p_strBillNo & ":"
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add(Trim(p_DblTotalCount(0).ToString))
                                p_lvi.SubItems.Add(Trim(p_DblTotalCount(1).ToString))
                                p_lvi.SubItems.Add(Trim(p_DblTotalCount(2).ToString))
                                p_lvi.SubItems.Add(Trim(p_DblTotalCount(3).ToString))
                                p_lvi.SubItems.Add("")
                                p_lvi.SubItems.Add("")
                                p_lvi.BackColor = Color.Linen
                                p_lvi.UseItemStyleForSubItems = True
                                ListView10.Items.Add(p_lvi)

                                p_DblTotalScore(0) = p_DblTotalScore(0) + p_DblTotalCount(0)
                                p_DblTotalScore(1) = p_DblTotalScore(1) + p_DblTotalCount(1)
                                p_DblTotalScore(2) = p_DblTotalScore(2) + p_DblTotalCount(2)
                                p_DblTotalScore(3) = p_DblTotalScore(3) + p_DblTotalCount(3)

                                p_DblTotalCount(0) = 0
                                p_DblTotalCount(1) = 0
                                p_DblTotalCount(2) = 0
                                p_DblTotalCount(3) = 0
                            End If

                            p_strBillNo = p_strRowDepart
                        End If

                        p_lvi = New ListViewItem
                        p_lvi.Text = "  " & p_strRowDepart
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Bill_No")) = False Then
                            p_lvi.SubItems.Add(Trim(mds.Tables(0).Rows(y).Item("Bill_No")))
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Table_No")) = False Then
                            p_lvi.SubItems.Add(Trim(mds.Tables(0).Rows(y).Item("Table_No")))
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        ' Order and settlement times are formatted to the minute, so seconds are
                        ' not shown.
                        If IsDBNull(mds.Tables(0).Rows(y).Item("OrderTime")) = False Then
                            p_Date = mds.Tables(0).Rows(y).Item("OrderTime")
                            p_lvi.SubItems.Add(p_Date.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Reckoning_Date")) = False Then
                            p_Date = mds.Tables(0).Rows(y).Item("Reckoning_Date")
                            p_lvi.SubItems.Add(p_Date.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Item_TypeM")) = False Then
                            p_lvi.SubItems.Add(Trim(mds.Tables(0).Rows(y).Item("Item_TypeM")))
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Item_Name")) = False Then
                            p_lvi.SubItems.Add(Trim(mds.Tables(0).Rows(y).Item("Item_Name")))
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Item_Unite")) = False Then
                            p_lvi.SubItems.Add(Trim(mds.Tables(0).Rows(y).Item("Item_Unite")))
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Item_Price")) = False Then
                            p_DblItemPrice = mds.Tables(0).Rows(y).Item("Item_Price")
                            p_lvi.SubItems.Add(Trim(p_DblItemPrice.ToString))
                        Else
                            p_lvi.SubItems.Add("")
                        End If

                        ' Subtotal slot 0 sums line quantities; slots 1 to 3 follow the same rules
                        ' as in RefreshItemC.
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Item_Count")) = False Then
                            p_DblItemPrice = mds.Tables(0).Rows(y).Item("Item_Count")
                            p_lvi.SubItems.Add(Trim(p_DblItemPrice.ToString))
                            p_DblTotalCount(0) = p_DblTotalCount(0) + p_DblItemPrice
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("ScoreVal")) = False Then
                            p_DblItemPrice = mds.Tables(0).Rows(y).Item("ScoreVal")
                            p_lvi.SubItems.Add(Trim(p_DblItemPrice.ToString))
                            p_DblTotalCount(1) = p_DblTotalCount(1) + p_DblItemPrice
                        Else
                            p_DblItemPrice = 0
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("SumVal")) = False Then
                            p_DblTotalVal = mds.Tables(0).Rows(y).Item("SumVal")
                        Else
                            p_DblTotalVal = 0
                        End If
                        ' Same rule as RefreshItemC: gross minus net, rounded to 2 decimals, with
                        ' a null gross counting as 0.
                        p_DblItemPrice = Math.Round(p_DblItemPrice - p_DblTotalVal, 2)
                        p_DblTotalCount(2) = p_DblTotalCount(2) + p_DblItemPrice
                        p_lvi.SubItems.Add(Trim(p_DblItemPrice.ToString))
                        p_lvi.SubItems.Add(Trim(p_DblTotalVal.ToString))
                        p_DblTotalCount(3) = p_DblTotalCount(3) + p_DblTotalVal

                        ' Payment type and settling person come after the amount columns, matching
                        ' the two trailing blank cells of the subtotal and total rows.
                        If IsDBNull(mds.Tables(0).Rows(y).Item("PayForType")) = False Then
                            p_lvi.SubItems.Add(Trim(mds.Tables(0).Rows(y).Item("PayForType")))
                        Else
                            p_lvi.SubItems.Add("")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(y).Item("Reckoning_Man")) = False Then
                            p_lvi.SubItems.Add(Trim(mds.Tables(0).Rows(y).Item("Reckoning_Man")))
                        Else
                            p_lvi.SubItems.Add("")
                        End If

                        ListView10.Items.Add(p_lvi)
                    Next y
                    ' Closes the last department's subtotal, because the loop writes a subtotal
                    ' only when the department changes.
                    If p_strBillNo.Length > 0 Then
                        p_lvi = New ListViewItem
                        p_lvi.Text = "∑" & p_strBillNo & ":"
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add(Trim(p_DblTotalCount(0).ToString))
                        p_lvi.SubItems.Add(Trim(p_DblTotalCount(1).ToString))
                        p_lvi.SubItems.Add(Trim(p_DblTotalCount(2).ToString))
                        p_lvi.SubItems.Add(Trim(p_DblTotalCount(3).ToString))
                        p_lvi.SubItems.Add("")
                        p_lvi.SubItems.Add("")
                        p_lvi.BackColor = Color.Linen
                        p_lvi.UseItemStyleForSubItems = True
                        ListView10.Items.Add(p_lvi)

                        p_DblTotalScore(0) = p_DblTotalScore(0) + p_DblTotalCount(0)
                        p_DblTotalScore(1) = p_DblTotalScore(1) + p_DblTotalCount(1)
                        p_DblTotalScore(2) = p_DblTotalScore(2) + p_DblTotalCount(2)
                        p_DblTotalScore(3) = p_DblTotalScore(3) + p_DblTotalCount(3)
                    End If

                    ' Grand total row, with the same column layout as the subtotal rows; written
                    ' only when the query returned rows.
                    p_lvi = New ListViewItem
                    p_lvi.Text = "合计:"
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add(Trim(p_DblTotalScore(0).ToString))
                    p_lvi.SubItems.Add(Trim(p_DblTotalScore(1).ToString))
                    p_lvi.SubItems.Add(Trim(p_DblTotalScore(2).ToString))
                    p_lvi.SubItems.Add(Trim(p_DblTotalScore(3).ToString))
                    p_lvi.SubItems.Add("")
                    p_lvi.SubItems.Add("")
                    p_lvi.BackColor = Color.Cyan
                    p_lvi.UseItemStyleForSubItems = True
                    ListView10.Items.Add(p_lvi)
                End If
            End If
            mds.Clear()
        End If

        If ListView10.Items.Count > i Then
            ListView10.Items(i).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        m_blnHaveRef(8) = True '标示已刷新
        Exit Sub
' Any error closes the wait indicator and is shown to the user. The list may then hold only the rows added
' before the error.
err_:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Forces a reload: all nine refreshed flags are cleared, but only the visible tab is loaded
    ''' now. The other tabs load when next selected, through SuperTabControl1_SelectedTabChanged.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_
        m_blnHaveRef(0) = False
        m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False
        m_blnHaveRef(3) = False
        m_blnHaveRef(4) = False
        m_blnHaveRef(5) = False
        m_blnHaveRef(6) = False
        m_blnHaveRef(7) = False
        m_blnHaveRef(8) = False
        ' The tab index picks the loader; an index outside 0 to 8 loads nothing.
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0  '按品名
                RefreshMealPayFor()
            Case 1  '按人员
                RefreshMealReckonList()
            Case 2  '按方式
                RefreshMealPayForType()
            Case 3  '各品汇总
                RefreshMealTJ()
            Case 4  '每日统计
                RefreshMealDayTJ()
            Case 5  '按品名
                RefreshItemA()
            Case 6  '按人员
                RefreshItemB()
            Case 7
                RefreshItemC()
            Case 8
                RefreshItemD()
        End Select
        Exit Sub
' Errors here are cleared without a message; RefreshItemC and RefreshItemD show their own errors
' before returning.
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Close() ''关闭窗口
    End Sub

    ''' <summary>
    ''' Loads a tab lazily: the query runs only when that tab's m_blnHaveRef slot is False.
    ''' Returning to a tab whose slot is True shows its earlier rows without querying again.
    ''' </summary>
    Private Sub SuperTabControl1_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        On Error GoTo err_
        If m_blnIsFristRef Then Exit Sub
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0  '按品名
                If m_blnHaveRef(0) = False Then
                    RefreshMealPayFor()
                End If
            Case 1  '按人员
                If m_blnHaveRef(1) = False Then
                    RefreshMealReckonList()
                End If
            Case 2  '按方式
                If m_blnHaveRef(2) = False Then
                    RefreshMealPayForType()
                End If
            Case 3  '各品汇总
                If m_blnHaveRef(3) = False Then
                    RefreshMealTJ()
                End If
            Case 4  '每日统计
                If m_blnHaveRef(4) = False Then
                    RefreshMealDayTJ()
                End If
            Case 5  '按品名
                If m_blnHaveRef(5) = False Then
                    RefreshItemA()
                End If
            Case 6  '按人员
                If m_blnHaveRef(6) = False Then
                    RefreshItemB()
                End If
            Case 7
                If m_blnHaveRef(7) = False Then
                    RefreshItemC()
                End If
            Case 8
                If m_blnHaveRef(8) = False Then
                    RefreshItemD()
                End If
        End Select
        Exit Sub
err_:
        Err.Clear()
    End Sub

End Class
