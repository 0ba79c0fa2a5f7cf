' Builds the form's ten report tabs and sends the current one to printing. The reload button
' clears every loaded flag in m_blnHaveRef and reloads only the selected tab. Changing tabs
' reloads a tab only while its flag is still False, and nothing reloads while m_blnIsFristRef is
' True. Tab index n always pairs with one Refresh routine and with ListViewn+1, both here and in
' the print button. RefreshItemD fills ListView10 with detail rows, a subtotal row after each
' department and a final grand-total row. GetPayTypeIndex finds a ListView1 column by its header
' text.
Partial Public Class frmGPCommPosReport
    Inherits DevComponents.DotNetBar.OfficeForm

    '**********************************************************************************
    '*  过程名：ReFreshItemD
    '*  过程作用：刷新分区汇总清单
    '*  参数说明：无
    '*  返回值说明：无
    '************************************************************************************
    Private Sub RefreshItemD()
        ' Rebuilds the department consumption summary list from the dates, chain and department on
        ' screen. On failure the list is emptied, the error is shown, and the tab stays marked as
        ' not loaded.
        On Error GoTo ErrorHandler
        Dim l_objItem As ListViewItem
        Dim I As Integer
        Dim l_dtmValue As Date
        Dim l_dblItemPrice As Double
        Dim l_dblItemCount As Double
        ' Slots 0 to 3 hold the open department's totals of count, amount (ScoreVal), amount minus
        ' SumVal, and SumVal. l_dblItemSumCount1 collects each closed department's totals into the
        ' grand total.
        Dim l_dblItemSumCount(3) As Double
        Dim l_dblItemSumCount1(3) As Double
        Dim l_dblSumVal As Double
        Dim l_lngT As Integer
        Dim l_lngSelIndex As Integer

        ' The wait indicator opened here is closed on both the success path and in the error
        ' handler.
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' The selected row's index is kept before the list is cleared, so that the same position
        ' can be selected again after the reload. With no selection it defaults to 0, the first
        ' row.
        l_lngSelIndex = 0
        If Me.ListView10.SelectedItems.Count > 0 Then
            l_lngSelIndex = Me.ListView10.SelectedItems(0).Index
        End If
        Me.ListView10.Items.Clear()
        '选择连锁名称
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strDepartName = Trim(ComboBoxD1.Text)
        '选择部门
        If m_strDepartName = "<所有>" Then
            m_strDepartName = ""
        End If
        ' Both total sets start at zero on every call, so repeated reloads never carry over
        ' earlier sums.
        l_dblItemSumCount1(0) = 0
        l_dblItemSumCount1(1) = 0
        l_dblItemSumCount1(2) = 0
        l_dblItemSumCount1(3) = 0
        l_dblItemSumCount(0) = 0
        l_dblItemSumCount(1) = 0
        l_dblItemSumCount(2) = 0
        l_dblItemSumCount(3) = 0

        ' ScoreVal is count × price. SumVal applies Item_Rate as a percentage. For example, count
        ' 2 and price 15 give ScoreVal 30, and with rate 90 SumVal is 30 × 90 × 0.01 = 27.
        sqlstr = "SELECT a.DepartName,a.Bill_No,a.Table_No,b.OrderTime,a.ReckonTime,b.Item_Type,b.Item_Name,b.Item_Unite,b.Item_Price,b.Item_Count,(b.Item_Count * b.Item_Price)AS ScoreVal,"
        sqlstr = sqlstr & "(b.Item_Count * b.Item_Price * b.Item_Rate * 0.01)AS SumVal,a.PayFor_Type,a.ReckonMan"
        ' The start date has no time part, so it matches from the beginning of that day. The end
        ' bound adds 23:59:59, so bills settled at any time on the last day are included.
        sqlstr = sqlstr & " FROM GXIFM_CommPos_Bill a,GXIFM_CommPos_Bill_Item b WHERE a.Bill_No=b.Bill_No" & _
                 " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            ' Single quotes in the value are doubled before it is placed inside the quoted SQL
            ' literal.
            sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND a.DepartName='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        ' The grouping loop below relies on DepartName being the first sort key. Rows of one
        ' department must arrive together, or a department would be split into several subtotal
        ' rows.
        sqlstr = sqlstr & " ORDER BY a.DepartName ASC,a.Bill_No,b.Item_Type ASC,b.Item_Name ASC,b.Item_Unite ASC"

        mds = GetDateSet(sqlstr, True, False)
        Dim l_strDeptNoLst As String
        Dim l_strDeptNo As String

        ' Holds the department of the group currently open. An empty value means no group has
        ' started yet.
        l_strDeptNoLst = ""
        If Not (mds Is Nothing) Then
            If (mds.Tables.Count > 0) Then
                l_lngT = mds.Tables(0).Rows.Count
                If l_lngT > 0 Then
                    l_lngT = l_lngT - 1
                    For I = 0 To l_lngT
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("DepartName")) Then
                            l_strDeptNo = Trim(mds.Tables(0).Rows(I).Item("DepartName"))
                        Else
                            l_strDeptNo = ""
                        End If
                        ' A null or blank department is grouped under "**". This keeps every group
                        ' key non-empty, so it can never match the empty "no group yet" marker.
                        If l_strDeptNo = "" Then
                            l_strDeptNo = "**"
                        End If
                        ' When the department changes, the previous group is closed first. Its
                        ' subtotal row is written, its totals are added to the grand total, and
                        ' they are zeroed for the new group.
                        If Not l_strDeptNoLst = l_strDeptNo Then
                            If l_strDeptNoLst.Length > 0 Then
                                l_objItem = New ListViewItem
                                ' The department label goes in the first column, followed by eight
                                ' blank cells. The four totals then line up under the count,
                                ' amount, difference and SumVal columns, and two blanks fill the
                                ' payment-type and cashier columns.
                                l_objItem.Text = "∑" & l_strDeptNoLst & ":"
                                l_objItem.SubItems.Add("")
                                l_objItem.SubItems.Add("")
                                l_objItem.SubItems.Add("")
                                l_objItem.SubItems.Add("")
                                l_objItem.SubItems.Add("")
                                l_objItem.SubItems.Add("")
                                l_objItem.SubItems.Add("")
                                l_objItem.SubItems.Add("")
                                l_objItem.SubItems.Add(Trim(l_dblItemSumCount(0).ToString))
                                l_objItem.SubItems.Add(Trim(l_dblItemSumCount(1).ToString))
                                l_objItem.SubItems.Add(Trim(l_dblItemSumCount(2).ToString))
                                l_objItem.SubItems.Add(Trim(l_dblItemSumCount(3).ToString))
                                l_objItem.SubItems.Add("")
                                l_objItem.SubItems.Add("")
                                l_objItem.BackColor = Color.Linen
                                ' This makes the Linen background cover the whole row instead of
                                ' only the first cell.
                                l_objItem.UseItemStyleForSubItems = True
                                Me.ListView10.Items.Add(l_objItem)
                                l_dblItemSumCount1(0) = l_dblItemSumCount1(0) + l_dblItemSumCount(0)
                                l_dblItemSumCount1(1) = l_dblItemSumCount1(1) + l_dblItemSumCount(1)
                                l_dblItemSumCount1(2) = l_dblItemSumCount1(2) + l_dblItemSumCount(2)
                                l_dblItemSumCount1(3) = l_dblItemSumCount1(3) + l_dblItemSumCount(3)
                                l_dblItemSumCount(0) = 0
                                l_dblItemSumCount(1) = 0
                                l_dblItemSumCount(2) = 0
                                l_dblItemSumCount(3) = 0
                            End If
                            l_strDeptNoLst = l_strDeptNo
                        End If
                        ' Detail rows are indented by two spaces, so they stand apart from the "∑"
                        ' subtotal rows.
                        l_objItem = New ListViewItem
                        l_objItem.Text = "  " & l_strDeptNo
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Bill_No")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Bill_No")))
                        Else
                            l_objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Table_No")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Table_No")))
                        Else
                            l_objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("OrderTime")) Then
                            ' Both time columns are shown to the minute only. A null value leaves
                            ' the cell blank.
                            l_dtmValue = CDate(mds.Tables(0).Rows(I).Item("OrderTime"))
                            l_objItem.SubItems.Add(l_dtmValue.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            l_objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("ReckonTime")) Then
                            l_dtmValue = CDate(mds.Tables(0).Rows(I).Item("ReckonTime"))
                            l_objItem.SubItems.Add(l_dtmValue.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            l_objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Type")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Item_Type")))
                        Else
                            l_objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Name")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Item_Name")))
                        Else
                            l_objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Unite")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Item_Unite")))
                        Else
                            l_objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Price")) Then
                            l_dblItemPrice = CDbl(mds.Tables(0).Rows(I).Item("Item_Price"))
                            l_objItem.SubItems.Add(Trim(l_dblItemPrice.ToString))
                        Else
                            l_objItem.SubItems.Add("")
                        End If
                        ' A null count leaves its cell blank and adds nothing to slot 0.
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Count")) Then
                            l_dblItemCount = CDbl(mds.Tables(0).Rows(I).Item("Item_Count"))
                            l_objItem.SubItems.Add(Trim(l_dblItemCount.ToString))
                            l_dblItemSumCount(0) = l_dblItemSumCount(0) + l_dblItemCount
                        Else
                            l_objItem.SubItems.Add("")
                        End If
                        ' l_dblItemCount is reused here for ScoreVal. On null it is set to 0, so
                        ' the difference below never uses the count left over from the line above.
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("ScoreVal")) Then
                            l_dblItemCount = CDbl(mds.Tables(0).Rows(I).Item("ScoreVal"))
                            l_objItem.SubItems.Add(Trim(l_dblItemCount.ToString))
                            l_dblItemSumCount(1) = l_dblItemSumCount(1) + l_dblItemCount
                        Else
                            l_dblItemCount = 0
                            l_objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("SumVal")) Then
                            l_dblSumVal = CDbl(mds.Tables(0).Rows(I).Item("SumVal"))
                        Else
                            l_dblSumVal = 0
                        End If
                        ' The difference is ScoreVal minus SumVal, rounded to two decimals. With
                        ' 30 and 27 it is 3, and with both values null it shows 0. Slot 2 adds up
                        ' these rounded values, while slots 1 and 3 add the unrounded amounts.
                        l_dblItemCount = Math.Round(l_dblItemCount - l_dblSumVal, 2)
                        l_dblItemSumCount(2) = l_dblItemSumCount(2) + l_dblItemCount
                        l_objItem.SubItems.Add(Trim(l_dblItemCount.ToString))
                        l_objItem.SubItems.Add(Trim(l_dblSumVal.ToString))
                        l_dblItemSumCount(3) = l_dblItemSumCount(3) + l_dblSumVal
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("PayFor_Type")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("PayFor_Type")))
                        Else
                            l_objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("ReckonMan")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("ReckonMan")))
                        Else
                            l_objItem.SubItems.Add("")
                        End If
                        Me.ListView10.Items.Add(l_objItem)
                    Next
                    ' The last department is still open after the loop, so its subtotal is written
                    ' here. Whenever any row was read, the group key is non-empty, so this branch
                    ' runs.
                    If l_strDeptNoLst.Length > 0 Then
                        l_objItem = New ListViewItem
                        l_objItem.Text = "∑" & l_strDeptNoLst & ":"
                        l_objItem.SubItems.Add("")
                        l_objItem.SubItems.Add("")
                        l_objItem.SubItems.Add("")
                        l_objItem.SubItems.Add("")
                        l_objItem.SubItems.Add("")
                        l_objItem.SubItems.Add("")
                        l_objItem.SubItems.Add("")
                        l_objItem.SubItems.Add("")
                        l_objItem.SubItems.Add(Trim(l_dblItemSumCount(0).ToString))
                        l_objItem.SubItems.Add(Trim(l_dblItemSumCount(1).ToString))
                        l_objItem.SubItems.Add(Trim(l_dblItemSumCount(2).ToString))
                        l_objItem.SubItems.Add(Trim(l_dblItemSumCount(3).ToString))
                        l_objItem.SubItems.Add("")
                        l_objItem.SubItems.Add("")
                        l_objItem.BackColor = Color.Linen
                        l_objItem.UseItemStyleForSubItems = True
                        Me.ListView10.Items.Add(l_objItem)
                        l_dblItemSumCount1(0) = l_dblItemSumCount1(0) + l_dblItemSumCount(0)
                        l_dblItemSumCount1(1) = l_dblItemSumCount1(1) + l_dblItemSumCount(1)
                        l_dblItemSumCount1(2) = l_dblItemSumCount1(2) + l_dblItemSumCount(2)
                        l_dblItemSumCount1(3) = l_dblItemSumCount1(3) + l_dblItemSumCount(3)
                    End If
                    ' The grand-total row is added only when the query returned rows. It is
                    ' coloured Cyan so it stands apart from the Linen subtotals.
                    l_objItem = New ListViewItem
                    l_objItem.Text = "合计:"
                    l_objItem.SubItems.Add("")
                    l_objItem.SubItems.Add("")
                    l_objItem.SubItems.Add("")
                    l_objItem.SubItems.Add("")
                    l_objItem.SubItems.Add("")
                    l_objItem.SubItems.Add("")
                    l_objItem.SubItems.Add("")
                    l_objItem.SubItems.Add("")
                    l_objItem.SubItems.Add(Trim(l_dblItemSumCount1(0).ToString))
                    l_objItem.SubItems.Add(Trim(l_dblItemSumCount1(1).ToString))
                    l_objItem.SubItems.Add(Trim(l_dblItemSumCount1(2).ToString))
                    l_objItem.SubItems.Add(Trim(l_dblItemSumCount1(3).ToString))
                    l_objItem.SubItems.Add("")
                    l_objItem.SubItems.Add("")
                    l_objItem.BackColor = Color.Cyan
                    l_objItem.UseItemStyleForSubItems = True
                    Me.ListView10.Items.Add(l_objItem)
                End If
            End If

            ' Empties the tables held in the form-level data set once the list has been built.
            mds.Clear()
        End If
        ' The remembered position is selected again only if the new list is long enough. Otherwise
        ' nothing is selected.
        If ListView10.Items.Count > l_lngSelIndex Then
            ListView10.Items.Item(l_lngSelIndex).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        ' The tab is marked loaded only on this path, so a failed load is retried on the next tab
        ' change.
        Me.m_blnHaveRef(9) = True
        Exit Sub
ErrorHandler:
        Call UcWaiterFor1.CloseWaitFor()
        Me.ListView10.Items.Clear()
        ' Only the error text is shown, after the list has been emptied, and the error is then
        ' cleared.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Call Err.Clear()
    End Sub

    '**********************************************************************************
    '* 过程名：ButtonX1_Click
    '* 过程作用：报表显示处理
    '* 过程参数：sender As System.Object  控件号
    '*           e As System.EventArgs  鼠标事件
    '************************************************************************************
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo ErrorHandler
        ' Every flag is reset, not only the selected tab's. Other tabs built with older dates or
        ' filters then reload on their next visit through SuperTabControl1_SelectedTabChanged.
        Me.m_blnHaveRef(0) = False
        Me.m_blnHaveRef(1) = False
        Me.m_blnHaveRef(2) = False
        Me.m_blnHaveRef(3) = False
        Me.m_blnHaveRef(4) = False
        Me.m_blnHaveRef(5) = False
        Me.m_blnHaveRef(6) = False
        Me.m_blnHaveRef(7) = False
        Me.m_blnHaveRef(8) = False
        Me.m_blnHaveRef(9) = False
        ' Only the visible tab reloads now. An index outside 0 to 9 loads nothing but still leaves
        ' every flag reset.
        Select Case Me.SuperTabControl1.SelectedTabIndex
            Case 0
                '挂账统计 
                Call RefreshMealPayFor()
            Case 1
                '费用清单
                Call RefreshMealReckonList()
            Case 2
                '结账方式
                Call RefreshMealPayForType()
            Case 3
                '餐别统计
                Call RefreshMealTJ()
            Case 4
                '日营业统计
                Call RefreshMealDayTJ()
            Case 5
                '结账反查
                Call RefreshReckonBack()
            Case 6
                '分区结账明细
                Call RefreshItemA()
            Case 7
                '分区结账汇总
                Call RefreshItemB()
            Case 8
                '分区消费明细
                Call RefreshItemC()
            Case 9
                '分区消费汇总
                Call RefreshItemD()
        End Select
        Exit Sub
ErrorHandler:
        ' Errors reaching here are cleared without a message. RefreshItemD reports its own errors
        ' through its own handler.
        Call Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub SuperTabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        On Error GoTo ErrorHandler
        ' While m_blnIsFristRef is True, tab changes load nothing, and the flags stay as they are.
        If Me.m_blnIsFristRef = True Then Exit Sub

        ' Each branch loads its tab only if it has not been marked loaded since the last reload
        ' button press.
        Select Case Me.SuperTabControl1.SelectedTabIndex
            Case 0
                '挂账统计
                If Me.m_blnHaveRef(0) = False Then
                    Call Me.RefreshMealPayFor()
                End If
            Case 1
                '费用清单
                If Me.m_blnHaveRef(1) = False Then
                    Call RefreshMealReckonList()
                End If
            Case 2
                '结账方式
                If Me.m_blnHaveRef(2) = False Then
                    Call RefreshMealPayForType()
                End If
            Case 3
                '餐别统计
                If Me.m_blnHaveRef(3) = False Then
                    Call RefreshMealTJ()
                End If
            Case 4
                '日营业统计
                If Me.m_blnHaveRef(4) = False Then
                    Call RefreshMealDayTJ()
                End If
            Case 5
                '结账反查
                If Me.m_blnHaveRef(5) = False Then
                    Call RefreshReckonBack()
                End If
            Case 6
                '分区结账明细
                If Me.m_blnHaveRef(6) = False Then
                    Call RefreshItemA()
                End If
            Case 7
                '分区结账汇总
                If Me.m_blnHaveRef(7) = False Then
                    Call RefreshItemB()
                End If
            Case 8
                '分区消费明细
                If Me.m_blnHaveRef(8) = False Then
                    Call RefreshItemC()
                End If
            Case 9
                '分区消费汇总
                If Me.m_blnHaveRef(9) = False Then
                    Call RefreshItemD()
                End If
        End Select
        Exit Sub
ErrorHandler:
        Call Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrorHandler

        ' The ListView passed to the dialog follows the same index pairing as the loaders. An
        ' index outside 0 to 9 leaves m_objListView unset, and the error handler then ends the
        ' routine quietly.
        Dim l_ftmListViewSet As New frmListViewPrintSet
        Select Case Me.SuperTabControl1.SelectedTabIndex
            Case 0
                l_ftmListViewSet.m_objListView = Me.ListView1
            Case 1
                l_ftmListViewSet.m_objListView = Me.ListView2
            Case 2
                l_ftmListViewSet.m_objListView = Me.ListView3
            Case 3
                l_ftmListViewSet.m_objListView = Me.ListView4
            Case 4
                l_ftmListViewSet.m_objListView = Me.ListView5
            Case 5
                l_ftmListViewSet.m_objListView = Me.ListView6
            Case 6
                l_ftmListViewSet.m_objListView = Me.ListView7
            Case 7
                l_ftmListViewSet.m_objListView = Me.ListView8
            Case 8
                l_ftmListViewSet.m_objListView = Me.ListView9
            Case 9
                l_ftmListViewSet.m_objListView = Me.ListView10
        End Select
        ' The report title is the selected tab's caption. The subtitle adds the date range, the
        ' current user's name and the print time.
        l_ftmListViewSet.m_strReportTitle = Me.SuperTabControl1.SelectedTab.Text
        ' Both dates show the day only, as the queries cover whole days.
        l_ftmListViewSet.m_strReportSubTitle = "营业日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & _
                                      " 至 " & Me.DateTime2.Value.ToString("yyyy-MM-dd") & ",操作员:" & _
                                      Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now()
        ' The dialog is modal, so the flag and ListView fields read below hold what it set before
        ' closing.
        Call l_ftmListViewSet.ShowDialog()
        l_ftmListViewSet.Dispose()
        ' When the dialog asks for its settings to be kept, ReadReportConfigSub is run for that
        ' ListView. Its result decides whether the column headers are clickable.
        If l_ftmListViewSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(l_ftmListViewSet.m_objListView) = True Then
                l_ftmListViewSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                l_ftmListViewSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        l_ftmListViewSet = Nothing
        Exit Sub
ErrorHandler:
        Call Err.Clear()
    End Sub

    '结算类型定位
    Private Function GetPayTypeIndex(ByVal p_strPayType As String) As Integer
        On Error GoTo ErrorHandler
        Dim l_iRetNO As Integer = -1
        Dim index As Integer
        Dim k As Integer
        p_strPayType = Trim(p_strPayType)
        k = Me.ListView1.Columns.Count
        For index = 1 To k - 1
            If Trim(Me.ListView1.Columns(index).Text) = p_strPayType Then
                Return index
            End If
        Next
        Return l_iRetNO
' Any error yields the same -1 as "not found", so callers cannot tell the two cases apart.
ErrorHandler:
        Call Err.Clear()
        Return l_iRetNO
    End Function
End Class
