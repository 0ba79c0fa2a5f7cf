Public Class frmBreakFastList
    ''' <summary>
    ''' Direction used by the previous header click; it starts at None, so the first click passes
    ''' bAscending False and stores Ascending, which makes the second click pass True.
    ''' </summary>
    Private m_SortOrder As Windows.Forms.SortOrder = Windows.Forms.SortOrder.None
    ''' <summary>
    ''' Apart from its error trap this handler does no work, so closing is never cancelled here.
    ''' </summary>
    Private Sub frmBreakFastList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo err_
        Exit Sub
err_:
        Err.Clear()
    End Sub
    Private Sub frmBreakFastList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        Call SetFormIcon(Me)
        '动态设置时间
        'initial time format
        Me.DateTime1.Value = Today
        ' DateTime2 only needs the right day. The query takes just its date part and appends
        ' 23:59:59 itself, so the whole last day is included whatever time DateTime2 holds.
        Me.DateTime2.Value = Me.DateTime1.Value.AddHours(23.9999)
        ' Must run before RefreshReport, which reads the text of ComboBox1 and ComboBox2 to pick
        ' filters. Both start at <所有>, which adds no condition.
        Call InitBasicItem()
        Call RefreshReport()
        ' The header is clickable only when ReadReportConfigSub returns True. With a non-clickable
        ' header, ColumnClick does not fire, so sorting is off.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_
        ' The sorter gets the direction in effect before this click. The stored direction is then
        ' flipped, so each click reverses the order.
        Dim ListViewItemSorter As New clsListViewSort(e.Column)
        Dim itemTotal As ListViewItem = Nothing
        ' The summary row is taken out before sorting so that it ends up last again. Only a last
        ' row whose text starts with 合计: counts as the total; otherwise itemTotal is reset so
        ' nothing is re-added.
        If Me.ListView1.Items.Count > 0 Then
            itemTotal = Me.ListView1.Items(Me.ListView1.Items.Count - 1)
            If itemTotal.Text.StartsWith("合计:") Then
                Me.ListView1.Items.Remove(itemTotal)
            Else
                itemTotal = Nothing
            End If
        End If
        ListViewItemSorter.bAscending = (m_SortOrder = Windows.Forms.SortOrder.Ascending)
        If ListViewItemSorter.bAscending Then
            m_SortOrder = Windows.Forms.SortOrder.Descending
        Else
            m_SortOrder = Windows.Forms.SortOrder.Ascending
        End If
        ' Assigning the sorter sorts the items at once. Clearing it right after stops the re-added
        ' total row from being placed by the sorter, so it lands at the end.
        Me.ListView1.ListViewItemSorter = ListViewItemSorter
        Me.ListView1.ListViewItemSorter = Nothing
        If Not itemTotal Is Nothing Then
            Me.ListView1.Items.Add(itemTotal)
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Stretches GroupBox1 to the right edge and GroupBox2 to the same width and down to the bottom
    ''' edge. The list view is then inset 4 pixels in width and 10 in height inside GroupBox2.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo err_
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
err_:
        Err.Clear()
    End Sub
    Private Sub frmBreakFastList_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    ''' <summary>
    ''' &lt;所有&gt; is the no-filter entry in both combos. This runs once from Load; calling it again
    ''' would add duplicate entries.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo err_
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("<所有>")
        Me.ComboBox1.Items.Add("未使用")
        Me.ComboBox1.Items.Add("已使用")
        Me.ComboBox2.Items.Add("未打印")
        Me.ComboBox2.Items.Add("已打印")
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"
        Exit Sub
err_:
        Err.Clear()
    End Sub
    Private Sub RefreshReport()
        On Error GoTo err_
        Dim iLoop As Integer
        Dim dblCount As Double
        Dim dblDayVa As Double
        Dim dtTradeTime As Date
        Dim iPos As Integer, iCount As Integer
        Dim item As ListViewItem
        Dim lngLoop As Long
        Dim datDayVa As Date
        Dim strFilter As String
        Dim strSqlFilter As String
        ' The wait indicator opened here must be closed on both exit paths, which is why the err_
        ' handler also calls CloseWaitFor.
        Call Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        '取定位位置
        'get hilight position
        If Me.ListView1.SelectedItems.Count > 0 Then
            iLoop = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()
        dblCount = 0
        ' Rows for the current chain between the two picked dates. Single quotes in the chain
        ' number are doubled so they stay inside the SQL literal.
        sqlstr = "SELECT ListNo,TradeTime,Order_No,Room_No,Meal_Date,Meal_Price,PrintTimes,UserName,UsedFlag,UsedTime,UsedMan,RoomManName,BListNo" & _
            " FROM TR_Room_BreakFast_List" & _
            " WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND TradeTime>='" _
            & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' AND TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        ' ComboBox1 filters on UsedFlag (0 versus greater than 0) and ComboBox2 on PrintTimes.
        ' <所有> or any other text adds no condition.
        strFilter = Trim(Me.ComboBox1.Text)
        If strFilter = "未使用" Then
            sqlstr = sqlstr & " AND UsedFlag=0"
        ElseIf strFilter = "已使用" Then
            sqlstr = sqlstr & " AND UsedFlag>0"
        End If
        strFilter = Trim(Me.ComboBox2.Text)
        If strFilter = "未打印" Then
            sqlstr = sqlstr & " AND PrintTimes=0"
        ElseIf strFilter = "已打印" Then
            sqlstr = sqlstr & " AND PrintTimes>0"
        End If
        ' The search text is matched as text against Order_No, Room_No and RoomManName, and as a
        ' number against ListNo through StringToLong. For example, 1234 matches ListNo 1234 or
        ' Room_No '1234'.
        strFilter = Trim(Me.TextBox1.Text)
        If strFilter.Length > 0 Then
            lngLoop = main_ParamList.StringToLong(strFilter)
            strSqlFilter = Replace(strFilter, "'", "''")
            sqlstr = sqlstr & " AND (Order_No='" & strSqlFilter & "' OR Room_No='" & strSqlFilter & "' OR ListNo=" & _
                Trim(lngLoop.ToString) & " OR RoomManName='" & strSqlFilter & "')"
        End If
        sqlstr = sqlstr & " Order By ListNo ASC"
        ' mds is a dataset field declared outside this method. It is cleared before reuse and
        ' again once its rows have been copied into the list.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    ' iCount becomes the last row index for the loop. The total row later recovers
                    ' the row count as iCount + 1.
                    iCount -= 1
                    For iPos = 0 To iCount
                        ' Each row becomes an item whose text is TradeTime, followed by 11
                        ' subitems in query order with a used mark in place of UsedFlag. Null
                        ' columns still add a single space, so the column count stays fixed and
                        ' SubItems(10) is always ListNo.
                        item = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("TradeTime")) Then
                            dtTradeTime = mds.Tables(0).Rows(iPos).Item("TradeTime")
                            item.Text = dtTradeTime.ToString("yyyy-MM-dd HH:mm")
                        Else
                            item.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("Order_No")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iPos).Item("Order_No")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("Room_No")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iPos).Item("Room_No")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("Meal_Date")) Then
                            datDayVa = mds.Tables(0).Rows(iPos).Item("Meal_Date")
                            item.SubItems.Add(datDayVa.ToString("yyyy-MM-dd"))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("Meal_Price")) Then
                            dblDayVa = mds.Tables(0).Rows(iPos).Item("Meal_Price")
                            item.SubItems.Add(Trim(dblDayVa.ToString))
                            ' Only non-null prices are added to dblCount, the sum shown in the
                            ' total row.
                            dblCount += dblDayVa
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("PrintTimes")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iPos).Item("PrintTimes").ToString))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("UserName")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iPos).Item("UserName")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        ' strFilter is reused here as the used-mark text: 使用 when UsedFlag is
                        ' above 0, otherwise a space.
                        strFilter = " "
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("UsedFlag")) Then
                            If mds.Tables(0).Rows(iPos).Item("UsedFlag") > 0 Then
                                strFilter = "使用"
                            End If
                        End If
                        item.SubItems.Add(strFilter)
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("UsedTime")) Then
                            dtTradeTime = mds.Tables(0).Rows(iPos).Item("UsedTime")
                            ' A UsedTime earlier than year 2001 is shown blank, the same as a
                            ' null.
                            If dtTradeTime.Year < 2001 Then
                                item.SubItems.Add(" ")
                            Else
                                item.SubItems.Add(dtTradeTime.ToString("yyyy-MM-dd HH:mm"))
                            End If
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("UsedMan")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iPos).Item("UsedMan")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("ListNo")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iPos).Item("ListNo").ToString))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("RoomManName")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(iPos).Item("RoomManName")))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        ' BListNo is kept in Tag, or "0" when null. ButtonX4 passes it to the edit
                        ' form.
                        If Not IsDBNull(mds.Tables(0).Rows(iPos).Item("BListNo")) Then
                            item.Tag = Trim(mds.Tables(0).Rows(iPos).Item("BListNo").ToString)
                        Else
                            item.Tag = "0"
                        End If
                        Me.ListView1.Items.Add(item)
                    Next

                    ' Appended only when at least one row came back. Its text carries the row
                    ' count, SubItems(4) holds the price sum under the Meal_Price column, and the
                    ' other subitems are spaces. For example, three rows priced 20, 20 and null
                    ' give 合计:  3 条 and 40. ColumnClick relies on the 合计: prefix.
                    item = New ListViewItem
                    item.Text = "合计:  " & Trim((iCount + 1).ToString) & " 条"
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(Trim(dblCount.ToString))
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.UseItemStyleForSubItems = True
                    item.BackColor = Color.MistyRose
                    Me.ListView1.Items.Add(item)
                End If
            End If
            mds.Clear()
        End If
        ' Reselects the remembered position if the list is still long enough, otherwise nothing is
        ' selected. That position may be the total row.
        If Me.ListView1.Items.Count > iLoop Then
            Me.ListView1.Items(iLoop).Selected = True
        End If
        Call Me.UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_:
        ' Unlike the other handlers, which clear errors silently, this one reports the error in a
        ' message box after closing the wait indicator.
        Call Me.UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo err_
        Dim frmA As New frmListViewPrintSet
        Dim datT1 As Date
        Dim datT2 As Date
        ' The print setup dialog gets the live list view, the form title, and a subtitle built
        ' from both dates and the combo texts.
        frmA.m_objListView = Me.ListView1
        frmA.m_strReportTitle = Me.Text
        datT1 = Me.DateTime1.Value
        datT2 = Me.DateTime2.Value
        frmA.m_strReportSubTitle = "日期:" & datT1.ToString("yyyy-MM-dd") & "至" & datT2.ToString("yyyy-MM-dd HH:mm") & _
            ", 状态:" & Trim(Me.ComboBox1.Text) & ", 打印:" & Trim(Me.ComboBox2.Text)
        frmA.ShowDialog()
        ' When the dialog reports that it saved a layout, the header style is reapplied just as in
        ' Load.
        If frmA.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmA.Dispose()
        frmA = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box reloads the list with the current filters.
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err_
        ' Choosing a filter only moves focus to the search box; the list reloads only on ButtonX1
        ' or Enter.
        Me.TextBox1.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo err_
        Me.TextBox1.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_
        ' Unless long-range searching is allowed, DateTime1 cannot go earlier than
        ' m_datReportServerDay. An earlier pick moves to that day with the same time of day.
        ' Setting Value raises this event again, but the new value is no longer earlier, so it
        ' stops there.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo err_

        Dim frmA As frmBreakFastEdit
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                ' Opens the edit form only when SubItems(10), the ListNo, is non-blank. The total
                ' row and rows with a null ListNo hold a space there, which Trim empties, so
                ' nothing opens for them.
                If Trim(Me.ListView1.SelectedItems(0).SubItems(10).Text).Length > 0 Then
                    frmA = New frmBreakFastEdit
                    frmA.m_blnNewFlag = False
                    frmA.m_strBListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
                    frmA.m_strCListNo = Trim(Me.ListView1.SelectedItems(0).SubItems(10).Text)
                    frmA.ShowDialog()
                    ' The list is reloaded only when the edit form reports a change.
                    If frmA.m_blnUpdateFlag Then
                        Call RefreshReport()
                    End If
                    frmA.Dispose()
                    frmA = Nothing
                End If
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo err_
        ' A double-click acts as ButtonX4 only while that button is enabled.
        If Me.ButtonX4.Enabled Then
            Call ButtonX4_Click(sender, e)
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo err_

        ' Modal dialog; the list is not refreshed after it closes.
        Dim frmA As New frmBreakFastLock
        frmA.ShowDialog()
        frmA.Dispose()
        frmA = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

End Class
