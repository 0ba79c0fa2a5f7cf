' Builds two item-sales reports from point-of-sale bill data. ListView8 groups sales by
' department, item type, name and unit, and ListView9 also splits each group by unit price. Both
' methods read the date range, the current chain and the department filter from form state, run
' one aggregate SQL query through GetDateSet, and walk the ordered rows. They write a detail line
' per group, a subtotal line whenever the department changes, and a grand-total line at the end.
' Each keeps the user's selected row index across the reload and, on success, sets its own slot in
' m_blnHaveRef.
Partial Public Class frmGPCommPosReport
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "Variable Define"
#End Region

#Region "Procedure/Function"
#Region " Refresh Report Item B"
    ''' <summary>
    ''' Fills ListView8 with quantity, gross amount, gross minus the rate-adjusted amount, and the
    ''' rate-adjusted amount for each department/type/name/unit group in the chosen period. Any
    ''' runtime error jumps to Line_Error, which closes the wait indicator and shows the message,
    ''' leaving the list partly filled and m_blnHaveRef(7) unchanged.
    ''' </summary>
    Private Sub RefreshItemB()
        On Error GoTo Line_Error
        Dim objItem As ListViewItem
        Dim dblSumCount, dblSumVal As Double
        ' Indexes 0 to 3 of both arrays hold, in order, summed quantity, gross amount (ScoreVal),
        ' gross minus SumVal, and SumVal. The DepartName array is the running subtotal for the
        ' department being printed; the other array is the grand total.
        Dim dblItemCount(3), dblItemCount_DepartName() As Double
        Dim i As Integer, intSelIndex As Integer
        Dim StrCurDepartName, strDepartName As String
        ReDim dblItemCount_DepartName(3)
        ' The wait indicator is opened before any work so that both exit paths, the normal one and
        ' Line_Error, close it.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        intSelIndex = 0
        ' The selected row index is captured before Clear, because clearing discards the
        ' selection. It is reapplied by position after the reload, so a different row may end up
        ' selected if the row count or order changed.
        If (ListView8.SelectedItems.Count > 0) Then
            intSelIndex = ListView8.SelectedItems(0).Index
        End If
        ListView8.Items.Clear()
        ' m_strSelChainNo and m_strDepartName are form-level fields shared with RefreshItemC and
        ' overwritten on every refresh; an empty value means no filter clause is added to the
        ' query.
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strDepartName = Trim(ComboBoxD1.Text)
        ' The combo's "<所有>" entry stands for all departments and is mapped to an empty filter.
        If (m_strDepartName = "<所有>") Then
            m_strDepartName = ""
        End If
        '----初始化统计数据
        dblItemCount(0) = 0
        dblItemCount(1) = 0
        dblItemCount(2) = 0
        dblItemCount(3) = 0
        dblItemCount_DepartName(0) = 0
        dblItemCount_DepartName(1) = 0
        dblItemCount_DepartName(2) = 0
        dblItemCount_DepartName(3) = 0
        ' ScoreVal is the gross amount Count × Price, and SumVal applies Item_Rate as a
        ' percentage. For example, 3 units at price 10 with rate 80 give ScoreVal 30 and SumVal 3
        ' × 10 × 80 × 0.01 = 24.
        sqlstr = "SELECT a.DepartName,b.Item_Type,b.Item_Name,b.Item_Unite,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Count * b.Item_Price)AS ScoreVal,"
        sqlstr = sqlstr + "SUM(b.Item_Count * b.Item_Price * b.Item_Rate * 0.01)AS SumVal FROM GXIFM_CommPos_Bill a,GXIFM_CommPos_Bill_Item b"
        ' Only the date part of each picker is used. The upper bound is padded to 23:59:59 so that
        ' bills reckoned at any time on the end day, such as 18:30, are still included.
        sqlstr = sqlstr + " WHERE a.Bill_No=b.Bill_No AND a.ReckonTime>='" + DateTime1.Value.ToString("yyyy-MM-dd") + "'"
        sqlstr = sqlstr + " AND a.ReckonTime<='" + DateTime2.Value.ToString("yyyy-MM-dd") + " 23:59:59'"
        If (m_strSelChainNo.Length > 0) Then
            ' Single quotes are doubled so that a value containing an apostrophe stays inside the
            ' SQL string literal.
            sqlstr = sqlstr + " AND a.Chain_No='" + Trim(m_strSelChainNo).Replace("'", "''") + "'"
        End If
        If (m_strDepartName.Length > 0) Then
            sqlstr = sqlstr + " AND a.DepartName='" + m_strDepartName.Replace("'", "''") + "'"
        End If
        ' Ordering by DepartName first makes all rows of one department arrive consecutively,
        ' which the subtotal logic in the loop depends on.
        sqlstr = sqlstr + " GROUP BY a.DepartName,b.Item_Type,b.Item_Name,b.Item_Unite ORDER BY a.DepartName ASC,b.Item_Type ASC,b.Item_Name ASC,b.Item_Unite ASC"
        mds = GetDateSet(sqlstr, True, False)
        StrCurDepartName = ""
        ' When the query returns nothing, the list stays empty, no total lines are written, and
        ' the refresh is still flagged as done.
        If (Not (mds Is Nothing)) Then
            If (mds.Tables.Count > 0) Then
                ' i becomes the last row index so the For loop covers rows 0 through Count-1.
                i = mds.Tables(0).Rows.Count
                If (i > 0) Then
                    i = i - 1
                    For h As Integer = 0 To i
                        ' A null or blank department is shown as "**" so it forms its own group
                        ' and, being non-empty, still triggers subtotal lines.
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("DepartName"))) Then
                            strDepartName = Trim(mds.Tables(0).Rows(h).Item("DepartName"))
                        Else
                            strDepartName = ""
                        End If
                        If (strDepartName = "") Then
                            strDepartName = "**"
                        End If
                        ' A change of department flushes the previous department's subtotal. The
                        ' Length check skips the flush on the first row, where StrCurDepartName is
                        ' still the initial empty string.
                        If (StrCurDepartName <> strDepartName) Then
                            If (StrCurDepartName.Length > 0) Then
                                objItem = New ListViewItem
                                objItem.Text = "∑" + StrCurDepartName + ":"
                                objItem.SubItems.Add("")
                                objItem.SubItems.Add("")
                                objItem.SubItems.Add("")
                                ' The three blank subitems above leave the type, name and unit
                                ' columns empty so the four totals line up under the quantity and
                                ' amount columns.
                                objItem.SubItems.Add(Trim(dblItemCount_DepartName(0).ToString))
                                objItem.SubItems.Add(Trim(dblItemCount_DepartName(1).ToString))
                                objItem.SubItems.Add(Trim(dblItemCount_DepartName(2).ToString))
                                objItem.SubItems.Add(Trim(dblItemCount_DepartName(3).ToString))
                                objItem.BackColor = System.Drawing.Color.Linen
                                objItem.UseItemStyleForSubItems = True
                                ListView8.Items.Add(objItem)
                                ' Subtotals are folded into the grand total before being reset to
                                ' zero, so each detail value is counted once in the grand total.
                                dblItemCount(0) = dblItemCount(0) + dblItemCount_DepartName(0)
                                dblItemCount(1) = dblItemCount(1) + dblItemCount_DepartName(1)
                                dblItemCount(2) = dblItemCount(2) + dblItemCount_DepartName(2)
                                dblItemCount(3) = dblItemCount(3) + dblItemCount_DepartName(3)
                                dblItemCount_DepartName(0) = 0
                                dblItemCount_DepartName(1) = 0
                                dblItemCount_DepartName(2) = 0
                                dblItemCount_DepartName(3) = 0
                            End If
                            StrCurDepartName = strDepartName
                        End If
                        objItem = New ListViewItem
                        ' Detail rows are indented by two spaces under their department's name.
                        objItem.Text = "  " + strDepartName
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("Item_Type"))) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(h).Item("Item_Type")))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("Item_Name"))) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(h).Item("Item_Name")))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("Item_Unite"))) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(h).Item("Item_Unite")))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        ' dblSumCount is reused as scratch for each numeric column in turn; a null
                        ' column shows blank and adds nothing to the subtotal.
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("SumCount"))) Then
                            dblSumCount = mds.Tables(0).Rows(h).Item("SumCount")
                            objItem.SubItems.Add(Trim(dblSumCount.ToString))
                            dblItemCount_DepartName(0) = dblItemCount_DepartName(0) + dblSumCount
                        Else
                            objItem.SubItems.Add("")
                        End If
                        ' When ScoreVal is null, dblSumCount is set to 0 so the difference below
                        ' is not computed from the quantity still held in it.
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("ScoreVal"))) Then
                            dblSumCount = mds.Tables(0).Rows(h).Item("ScoreVal")
                            objItem.SubItems.Add(Trim(dblSumCount.ToString))
                            dblItemCount_DepartName(1) = dblItemCount_DepartName(1) + dblSumCount
                        Else
                            dblSumCount = 0
                            objItem.SubItems.Add("")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("SumVal"))) Then
                            dblSumVal = mds.Tables(0).Rows(h).Item("SumVal")
                        Else
                            dblSumVal = 0
                        End If
                        ' The third figure is gross minus the rate-adjusted amount, rounded to two
                        ' decimals before it is added to the subtotal. With the example in the
                        ' query above it is 30 − 24 = 6.
                        dblSumCount = Math.Round(dblSumCount - dblSumVal, 2)
                        dblItemCount_DepartName(2) = dblItemCount_DepartName(2) + dblSumCount
                        objItem.SubItems.Add(Trim(dblSumCount.ToString))
                        objItem.SubItems.Add(Trim(dblSumVal.ToString))
                        dblItemCount_DepartName(3) = dblItemCount_DepartName(3) + dblSumVal
                        ListView8.Items.Add(objItem)
                    Next
                    ' After the loop the last department's subtotal has not yet been written,
                    ' since no following row changed the department, so it is flushed here. Its
                    ' totals are not reset because nothing follows.
                    If (StrCurDepartName.Length > 0) Then
                        objItem = New ListViewItem
                        objItem.Text = "∑" + StrCurDepartName + ":"
                        objItem.SubItems.Add("")
                        objItem.SubItems.Add("")
                        objItem.SubItems.Add("")
                        objItem.SubItems.Add(Trim(dblItemCount_DepartName(0).ToString))
                        objItem.SubItems.Add(Trim(dblItemCount_DepartName(1).ToString))
                        objItem.SubItems.Add(Trim(dblItemCount_DepartName(2).ToString))
                        objItem.SubItems.Add(Trim(dblItemCount_DepartName(3).ToString))
                        objItem.BackColor = System.Drawing.Color.Linen
                        objItem.UseItemStyleForSubItems = True
                        ListView8.Items.Add(objItem)
                        dblItemCount(0) = dblItemCount(0) + dblItemCount_DepartName(0)
                        dblItemCount(1) = dblItemCount(1) + dblItemCount_DepartName(1)
                        dblItemCount(2) = dblItemCount(2) + dblItemCount_DepartName(2)
                        dblItemCount(3) = dblItemCount(3) + dblItemCount_DepartName(3)
                    End If
                    ' The grand-total row is written only when at least one row came back, and is
                    ' coloured Cyan to set it apart from the Linen subtotals.
                    objItem = New ListViewItem
                    objItem.Text = "合计:"
                    objItem.SubItems.Add("")
                    objItem.SubItems.Add("")
                    objItem.SubItems.Add("")
                    objItem.SubItems.Add(Trim(dblItemCount(0).ToString))
                    objItem.SubItems.Add(Trim(dblItemCount(1).ToString))
                    objItem.SubItems.Add(Trim(dblItemCount(2).ToString))
                    objItem.SubItems.Add(Trim(dblItemCount(3).ToString))
                    objItem.BackColor = System.Drawing.Color.Cyan
                    objItem.UseItemStyleForSubItems = True
                    ListView8.Items.Add(objItem)
                End If
            End If
            ' mds.Clear empties the form-level data set's tables once the list has been built from
            ' them.
            mds.Clear()
        End If
        ' The Count > intSelIndex test keeps the restore within range; with an empty list nothing
        ' is selected.
        If (ListView8.Items.Count > intSelIndex) Then
            ListView8.Items(intSelIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        ' m_blnHaveRef(7) is set only on the normal exit path, after the list is fully built.
        m_blnHaveRef(7) = True
        Exit Sub
Line_Error:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
#End Region

#Region " Refresh Report Item C"
    ''' <summary>
    ''' Follows the same flow as RefreshItemB but fills ListView9 and adds Item_Price to the
    ''' grouping, so one item sold at two prices appears as two detail rows. A failure leaves
    ''' m_blnHaveRef(8) unchanged.
    ''' </summary>
    Private Sub RefreshItemC()
        On Error GoTo Line_Error
        Dim objItem As ListViewItem
        Dim dblSumCount, dblSumVal As Double
        Dim dblItemCount(3), dblItemCount_DepartName() As Double
        Dim i As Integer, intSelIndex As Integer
        Dim StrCurDepartName, strDepartName As String
        ReDim dblItemCount_DepartName(3)
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        intSelIndex = 0
        If (ListView9.SelectedItems.Count > 0) Then
            intSelIndex = ListView9.SelectedItems(0).Index
        End If
        ListView9.Items.Clear()
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strDepartName = Trim(ComboBoxD1.Text)
        If (m_strDepartName = "<所有>") Then
            m_strDepartName = ""
        End If
        '----初始化统计数据
        dblItemCount(0) = 0
        dblItemCount(1) = 0
        dblItemCount(2) = 0
        dblItemCount(3) = 0
        dblItemCount_DepartName(0) = 0
        dblItemCount_DepartName(1) = 0
        dblItemCount_DepartName(2) = 0
        dblItemCount_DepartName(3) = 0
        ' Grouping by b.Item_Price gives each detail row a single price. For example, 2 units at 5
        ' and 1 unit at 6 of the same item give two rows with SumCount 2 and 1, not one row with
        ' 3.
        sqlstr = "SELECT a.DepartName,b.Item_Type,b.Item_Name,b.Item_Unite,b.Item_Price,Sum(b.Item_Count)AS SumCount,Sum(b.Item_Count * b.Item_Price)AS ScoreVal,"
        sqlstr = sqlstr + "Sum(b.Item_Count * b.Item_Price * b.Item_Rate * 0.01)AS SumVal"
        sqlstr = sqlstr + " FROM GXIFM_CommPos_Bill a,GXIFM_CommPos_Bill_Item b WHERE a.Bill_No=b.Bill_No AND a.ReckonTime>='" + DateTime1.Value.ToString("yyyy-MM-dd") + "'"
        sqlstr = sqlstr + " AND a.ReckonTime<='" + DateTime2.Value.ToString("yyyy-MM-dd") + " 23:59:59'"
        If (m_strSelChainNo.Length > 0) Then
            sqlstr = sqlstr + " AND a.Chain_No='" + Trim(m_strSelChainNo).Replace("'", "''") + "'"
        End If
        If (m_strDepartName.Length > 0) Then
            sqlstr = sqlstr + " AND a.DepartName='" + m_strDepartName.Replace("'", "''") + "'"
        End If
        sqlstr = sqlstr + " GROUP BY a.DepartName,b.Item_Type,b.Item_Name,b.Item_Unite,b.Item_Price ORDER BY a.DepartName ASC,b.Item_Type ASC,b.Item_Name ASC,b.Item_Unite,b.Item_Price ASC"
        mds = GetDateSet(sqlstr, True, False)
        StrCurDepartName = ""
        If (Not (mds Is Nothing)) Then
            If (mds.Tables.Count > 0) Then
                i = mds.Tables(0).Rows.Count
                If (i > 0) Then
                    i = i - 1
                    For h As Integer = 0 To i
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("DepartName"))) Then
                            strDepartName = Trim(mds.Tables(0).Rows(h).Item("DepartName"))
                        Else
                            strDepartName = ""
                        End If
                        If (strDepartName = "") Then
                            strDepartName = "**"
                        End If
                        ' The department-change logic is the same as in RefreshItemB; only the
                        ' subtotal row's layout differs.
                        If (StrCurDepartName <> strDepartName) Then
                            If (StrCurDepartName.Length > 0) Then
                                objItem = New ListViewItem
                                objItem.Text = "∑" + StrCurDepartName + ":"
                                objItem.SubItems.Add("")
                                objItem.SubItems.Add("")
                                objItem.SubItems.Add("")
                                ' Four blank subitems here cover type, name, unit and price, one
                                ' more than in RefreshItemB, which keeps the totals under the
                                ' quantity column.
                                objItem.SubItems.Add("")
                                objItem.SubItems.Add(Trim(dblItemCount_DepartName(0).ToString))
                                objItem.SubItems.Add(Trim(dblItemCount_DepartName(1).ToString))
                                objItem.SubItems.Add(Trim(dblItemCount_DepartName(2).ToString))
                                objItem.SubItems.Add(Trim(dblItemCount_DepartName(3).ToString))
                                objItem.BackColor = System.Drawing.Color.Linen
                                objItem.UseItemStyleForSubItems = True
                                ListView9.Items.Add(objItem)
                                dblItemCount(0) = dblItemCount(0) + dblItemCount_DepartName(0)
                                dblItemCount(1) = dblItemCount(1) + dblItemCount_DepartName(1)
                                dblItemCount(2) = dblItemCount(2) + dblItemCount_DepartName(2)
                                dblItemCount(3) = dblItemCount(3) + dblItemCount_DepartName(3)
                                dblItemCount_DepartName(0) = 0
                                dblItemCount_DepartName(1) = 0
                                dblItemCount_DepartName(2) = 0
                                dblItemCount_DepartName(3) = 0
                            End If
                            StrCurDepartName = strDepartName
                        End If
                        objItem = New ListViewItem
                        objItem.Text = "  " + strDepartName
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("Item_Type"))) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(h).Item("Item_Type")))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("Item_Name"))) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(h).Item("Item_Name")))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("Item_Unite"))) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(h).Item("Item_Unite")))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        ' The price is shown but never summed. dblSumCount is reused here and
                        ' overwritten by SumCount or ScoreVal below before the difference is
                        ' computed.
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("Item_Price"))) Then
                            dblSumCount = mds.Tables(0).Rows(h).Item("Item_Price")
                            objItem.SubItems.Add(Trim(dblSumCount.ToString))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("SumCount"))) Then
                            dblSumCount = mds.Tables(0).Rows(h).Item("SumCount")
                            objItem.SubItems.Add(Trim(dblSumCount.ToString))
                            dblItemCount_DepartName(0) = dblItemCount_DepartName(0) + dblSumCount
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("ScoreVal"))) Then
                            dblSumCount = mds.Tables(0).Rows(h).Item("ScoreVal")
                            objItem.SubItems.Add(Trim(dblSumCount.ToString))
                            dblItemCount_DepartName(1) = dblItemCount_DepartName(1) + dblSumCount
                        Else
                            ' As in RefreshItemB, a null ScoreVal zeroes dblSumCount so neither
                            ' the price nor the quantity leaks into the difference.
                            dblSumCount = 0
                            objItem.SubItems.Add("")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(h).Item("SumVal"))) Then
                            dblSumVal = mds.Tables(0).Rows(h).Item("SumVal")
                        Else
                            dblSumVal = 0
                        End If
                        ' Gross minus rate-adjusted amount is taken per price group and rounded to
                        ' two decimals, so subtotals are sums of already-rounded values.
                        dblSumCount = Math.Round(dblSumCount - dblSumVal, 2)
                        dblItemCount_DepartName(2) = dblItemCount_DepartName(2) + dblSumCount
                        objItem.SubItems.Add(Trim(dblSumCount.ToString))
                        objItem.SubItems.Add(Trim(dblSumVal.ToString))
                        dblItemCount_DepartName(3) = dblItemCount_DepartName(3) + dblSumVal
                        ListView9.Items.Add(objItem)
                    Next
                    ' Flushes the last department's subtotal, which no department change inside
                    ' the loop could trigger.
                    If (StrCurDepartName.Length > 0) Then
                        objItem = New ListViewItem
                        objItem.Text = "∑" + StrCurDepartName + ":"
                        objItem.SubItems.Add("")
                        objItem.SubItems.Add("")
                        objItem.SubItems.Add("")
                        objItem.SubItems.Add("")
                        objItem.SubItems.Add(Trim(dblItemCount_DepartName(0).ToString))
                        objItem.SubItems.Add(Trim(dblItemCount_DepartName(1).ToString))
                        objItem.SubItems.Add(Trim(dblItemCount_DepartName(2).ToString))
                        objItem.SubItems.Add(Trim(dblItemCount_DepartName(3).ToString))
                        objItem.BackColor = System.Drawing.Color.Linen
                        objItem.UseItemStyleForSubItems = True
                        ListView9.Items.Add(objItem)
                        dblItemCount(0) = dblItemCount(0) + dblItemCount_DepartName(0)
                        dblItemCount(1) = dblItemCount(1) + dblItemCount_DepartName(1)
                        dblItemCount(2) = dblItemCount(2) + dblItemCount_DepartName(2)
                        dblItemCount(3) = dblItemCount(3) + dblItemCount_DepartName(3)
                    End If
                    objItem = New ListViewItem
                    objItem.Text = "合计:"
                    objItem.SubItems.Add("")
                    objItem.SubItems.Add("")
                    objItem.SubItems.Add("")
                    ' The grand-total row also starts with four blanks to match this report's
                    ' extra price column.
                    objItem.SubItems.Add("")
                    objItem.SubItems.Add(Trim(dblItemCount(0).ToString))
                    objItem.SubItems.Add(Trim(dblItemCount(1).ToString))
                    objItem.SubItems.Add(Trim(dblItemCount(2).ToString))
                    objItem.SubItems.Add(Trim(dblItemCount(3).ToString))
                    objItem.BackColor = System.Drawing.Color.Cyan
                    objItem.UseItemStyleForSubItems = True
                    ListView9.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If
        If (ListView9.Items.Count > intSelIndex) Then
            ListView9.Items(intSelIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        ' m_blnHaveRef(8) records that this report has been loaded; it is set only when no error
        ' occurred.
        m_blnHaveRef(8) = True
        Exit Sub
Line_Error:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
#End Region
#End Region

End Class
