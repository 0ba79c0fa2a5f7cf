''' <summary>
''' Shows the current chain's cash-out records on three tabs: a detail list, totals per type, and a
''' yearly month-by-month report that sets income from consumption records against approved
''' cash-out. The filter controls above the tabs feed SQL built into the shared sqlstr. These
''' controls are the date range, the date basis in ComboBox0, operator, type, approval state and a
''' text search. The SQL runs through GetDateSet into the shared mds, which each reader clears
''' before and after use. Load fills the filter lists and the detail tab, then clears
''' m_blnIsFristRefresh so tab and checkbox events may start reloading. Button1, Enter in TextBox1
''' and tab switches reload only the visible tab, and the add, edit and delete buttons work on the
''' detail tab and reload it after a change.
''' </summary>
Public Class frmCashOutList
    ''' <summary>
    ''' Captured once in Load. It seeds the default date range and is printed as the print time, so
    ''' a print made much later still shows the time the form opened.
    ''' </summary>
    Private m_datServerTime As Date   '数据库服务器时间

    ''' <summary>
    ''' True until Load finishes. TabControl1_SelectedTabChanged and CheckBox1_CheckedChanged return
    ''' early while it is set. If Load raises an error, the jump to Err_ skips the reset and the
    ''' flag stays True.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    '窗体初始化
    Private Sub frmCashOutList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error below jumps to Err_ and is cleared, so the form still opens with whatever had
        ' been filled so far.
        On Error GoTo Err_

        TextBox1.Text = ""
        ' Both default dates are computed from the database server's date, not the workstation
        ' clock.
        m_datServerTime = GetServerDate()
        ' Start of range is midnight ten days before the server date. Setting it raises
        ' DateTime1_ValueChanged, which may move it forward to the report limit day.
        DateTime1.Value = m_datServerTime.Date.AddDays(-10)
        ' Adding 23.99 hours gives 23:59:24. The registration-time queries take everything before
        ' the minute after it, so the whole of 23:59 is included.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.99)

        '设第1个列表选择 单击排序
        If ReadReportConfigSub(ListView1) Then
            ' ReadReportConfigSub's result decides whether header clicks may sort the detail list.
            ' The sorting itself happens in ListView1_ColumnClick.
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        '初始化基础数据
        InitBasicItem()
        '初始化现金支出列表
        RefreshRoomCreditList()

        ' From here on, tab changes and CheckBox1 reload data; the detail tab has just been filled
        ' above.
        m_blnIsFristRefresh = False
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '列表排序
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Err_
        ' ListViewSetOrder sorts ListView1 by the clicked column index.
        ListViewSetOrder(ListView1, e.Column) '设排序

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '调整大小时
    Private Sub frmCashOutList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps TabControl1 filling the client area to the right of and below its fixed top-left
        ' position, and gives GroupBox1 the same width. Layout errors are discarded.
        On Error GoTo Err_

        '调整控件大小
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top

        GroupBox1.Width = TabControl1.Width

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '基本信息页面 大小改变时
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        ' Sizes the group box to fill the page from its own position, 2 pixels short of the
        ' bottom. The list view inside is 4 pixels narrower and 10 pixels shorter than the box.
        On Error GoTo Err_

        '调整控件大小
        GroupBox2.Width = TabControlPanel1.ClientSize.Width - GroupBox2.Left
        GroupBox2.Height = TabControlPanel1.ClientSize.Height - GroupBox2.Top - 2

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
Err_:
        Err.Clear()
    End Sub
    '汇总信息页面 大小改变时
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        ' Same layout rule as the detail page, applied to GroupBox3 and ListView2.
        On Error GoTo Err_

        '调整控件大小
        GroupBox3.Width = TabControlPanel2.ClientSize.Width - GroupBox3.Left
        GroupBox3.Height = TabControlPanel2.ClientSize.Height - GroupBox3.Top - 2

        ListView2.Width = GroupBox3.Width - 4
        ListView2.Height = GroupBox3.Height - 10

        Exit Sub
Err_:
        Err.Clear()
    End Sub
    '年度报表页面 大小改变时
    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        ' Same layout rule again, for GroupBox4 and ListView3 on the yearly page.
        On Error GoTo Err_

        '调整控件大小
        GroupBox4.Width = TabControlPanel3.ClientSize.Width - GroupBox4.Left
        GroupBox4.Height = TabControlPanel3.ClientSize.Height - GroupBox4.Top - 2

        ListView3.Width = GroupBox4.Width - 4
        ListView3.Height = GroupBox4.Height - 10

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '选择不同的页面 查询并读取数据
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo Err_

        ' Returns before touching any control while Load is still running.
        If m_blnIsFristRefresh Then Exit Sub

        ' Everything only some tabs use is first disabled or hidden, then each case re-enables
        ' what its tab needs. Tab 0 gets the add, edit and delete buttons, tabs 0 and 1 the end
        ' date and filters, and tab 2 CheckBox1 and Label1.
        Button4.Enabled = False
        Button5.Enabled = False
        Button6.Enabled = False
        DateTime2.Enabled = False
        ComboBox0.Enabled = False
        ComboBox1.Enabled = False
        ComboBox2.Enabled = False
        CheckBox1.Visible = False
        Label1.Visible = False
        Select Case TabControl1.SelectedTabIndex
            Case 0 '现金支出明细
                ' Switching tabs rewrites ComboBox0, so the date basis chosen on another tab does
                ' not carry over. The detail tab starts on registration time (TradeTime).
                ComboBox0.Text = "登记日期:"
                Button4.Enabled = True
                Button5.Enabled = True
                Button6.Enabled = True
                DateTime2.Enabled = True
                ComboBox0.Enabled = True
                ComboBox1.Enabled = True
                ComboBox2.Enabled = True

                ' A tab is reloaded on a switch only when its Tag is empty. Button1_Click clears
                ' all three Tags before it queries.
                If TabControl1.Tabs(0).Tag = "" Then
                    RefreshRoomCreditList()
                End If
            Case 1 '汇总信息
                ' The totals tab switches the basis to BillDate but keeps the filters usable,
                ' since RefreshRoomCreditType applies all of them.
                ComboBox0.Text = "所属日期:"
                DateTime2.Enabled = True
                ComboBox0.Enabled = True
                ComboBox1.Enabled = True
                ComboBox2.Enabled = True

                If TabControl1.Tabs(1).Tag = "" Then
                    RefreshRoomCreditType()
                End If
            Case 2 '年度报表
                ' ComboBox0 stays disabled on this tab, so RefreshRoomCreditYear reached from here
                ' uses BillDate. The report also reads only DateTime1's year, which is why the end
                ' date and operator and type filters stay disabled.
                ComboBox0.Text = "所属日期:"
                CheckBox1.Visible = True
                Label1.Visible = True

                If TabControl1.Tabs(2).Tag = "" Then
                    RefreshRoomCreditYear()
                End If
        End Select

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '初始化基础数据
    Private Sub InitBasicItem()
        ' Fills the filter dropdowns once; any error leaves them partly filled and the form still
        ' opens.
        On Error GoTo Err_

        ' The refresh methods compare ComboBox0.Text with '所属日期:' to choose BillDate; any other
        ' text selects TradeTime.
        ComboBox0.Items.Add("登记日期:")
        ComboBox0.Items.Add("所属日期:")

        ' '<所有>' comes first in each list. The refresh methods add no operator, type or state
        ' condition while it is selected. ComboBox3's other two entries map to ItemState 0 and 1.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")
        ComboBox3.Items.Add("未审核")
        ComboBox3.Items.Add("已审核")

        ' One round trip fetches both lists. RID 1 rows are user names whose group belongs to the
        ' current chain or to '<所有>'. RID 2 rows are '支出类型' names for the chain or with an empty
        ' chain. UNION drops duplicate pairs, so a user in two matching groups appears once.
        ' Ordering by RID keeps each list together, sorted by name.
        sqlstr = "SELECT 1 AS RID,a.Use_Name AS Item_Name "
        sqlstr = sqlstr & "FROM User_QuanXian a,User_Group b "
        sqlstr = sqlstr & "WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " UNION "
        sqlstr = sqlstr & "SELECT 2 AS RID,Item_Name FROM TR_Basic_Item "
        sqlstr = sqlstr & "WHERE (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='') AND Item_Type='支出类型'"
        sqlstr = sqlstr & " ORDER BY RID,Item_Name ASC"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intRecCount As Integer = mds.Tables(0).Rows.Count
                If intRecCount > 0 Then
                    Dim intCounter As Integer
                    For intCounter = 0 To intRecCount - 1
                        Dim intRID As Integer
                        ' A NULL RID becomes 0, which matches neither branch, so that row is
                        ' skipped.
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("RID")) Then
                            intRID = CInt(mds.Tables(0).Rows(intCounter).Item("RID"))
                        Else
                            intRID = 0
                        End If
                        If intRID = 1 Then '操作人员
                            If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("Item_Name")) Then
                                ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(intCounter).Item("Item_Name")))
                            End If
                        ElseIf intRID = 2 Then '支出类型
                            If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("Item_Name")) Then
                                ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(intCounter).Item("Item_Name")))
                            End If
                        End If
                    Next
                End If
            End If
            ' mds is shared with the refresh methods; clearing it after reading leaves nothing
            ' behind for the next query.
            mds.Clear()
        End If

        ' Setting the visible texts last gives the defaults that the first RefreshRoomCreditList
        ' call in Load reads.
        ComboBox0.Text = "登记日期:"
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '刷新项目列表
    Private Sub RefreshRoomCreditList()
        On Error GoTo Err_

        Dim datNewDay As Date
        Dim dblSumValue As Double = 0.0
        Dim dblNewValue As Double

        ' Remembers the selected row's position, not its record, so the same index is reselected
        ' after the reload. With no selection the index is 0, which selects the first row whenever
        ' rows exist.
        Dim intCurrentSelectIndex As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            intCurrentSelectIndex = ListView1.SelectedItems.Item(0).Index
        End If

        dblSumValue = 0.0

        ListView1.Items.Clear()
        ' The waiting indicator stays up until the end. The normal exit and Err_ both hide it.
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        ' Add, edit and delete availability is checked again from the user's rights on every
        ' reload. This overrides whatever a tab switch enabled just before.
        If GetUserLimits("men_bar513") Then '新建现金支出
            Button4.Enabled = True
        Else
            Button4.Enabled = False
        End If
        If GetUserLimits("men_bar514") Then '修改现金支出
            Button5.Enabled = True
        Else
            Button5.Enabled = False
        End If
        If GetUserLimits("men_bar515") Then '删除现金支出
            Button6.Enabled = True
        Else
            Button6.Enabled = False
        End If

        ' With '所属日期:' the range is on BillDate, with an inclusive end cut to the minute.
        ' Otherwise it is on TradeTime, with the exclusive end explained at Load.
        If Trim(ComboBox0.Text) = "所属日期:" Then
            sqlstr = "SELECT * FROM TR_CashOut_List WHERE BillDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "' AND BillDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm")
        Else
            sqlstr = "SELECT * FROM TR_CashOut_List WHERE TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "' AND TradeTime<'" & DateTime2.Value.AddMinutes(1).ToString("yyyy-MM-dd HH:mm")
        End If
        ' Closes the date literal, then limits the listing to main_ParamList.m_strCurrentChainNo.
        sqlstr = sqlstr & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        '操作员
        If Trim(ComboBox1.Text) <> "<所有>" Then
            ' Apostrophes in the chosen name are doubled so it stays one SQL string literal; for
            ' example ab'c becomes 'ab''c'.
            sqlstr = sqlstr & " AND TradeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        '类型
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND ItemType='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        ' Any state text other than the two cases, including '<所有>', adds no condition.
        Select Case Trim(ComboBox3.Text)
            Case "未审核" '状态  未审核
                sqlstr = sqlstr & " AND ItemState=0"
            Case "已审核" '状态  已审核
                sqlstr = sqlstr & " AND ItemState=1"
        End Select
        '模糊查找
        If Trim(TextBox1.Text).Length > 0 Then
            Dim strFindName As String
            strFindName = Replace(Trim(TextBox1.Text), "'", "''") '模糊查找
            ' The search text may match anywhere inside ItemText, because of the % on both sides.
            sqlstr = sqlstr & " AND ItemText LIKE '%" & strFindName & "%'"
        End If
        sqlstr = sqlstr & " ORDER BY ListNo DESC"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intRecCount As Integer = mds.Tables(0).Rows.Count
                If intRecCount > 0 Then
                    ' intRecCount becomes the last row index so the loop can run 0 To intRecCount.
                    intRecCount = intRecCount - 1

                    Dim LvX As ListViewItem, intCounter As Integer
                    For intCounter = 0 To intRecCount
                        ' Each row fills ten columns in order: time, operator, bill date, type,
                        ' amount, note, room, state, check time and checker. A NULL field shows a
                        ' single space so every row keeps the same subitem count. Button6 relies
                        ' on these positions: index 7 is the state and index 4 the logged text.
                        LvX = New ListViewItem

                        '登记时间
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("TradeTime")) Then
                            datNewDay = CDate(mds.Tables(0).Rows(intCounter).Item("TradeTime"))
                            LvX.Text = datNewDay.ToString("yyyy-MM-dd HH:mm")
                        Else
                            LvX.Text = " "
                        End If
                        '办理人员
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("TradeMan")) Then
                            LvX.SubItems.Add(Trim(mds.Tables(0).Rows(intCounter).Item("TradeMan")))
                        Else
                            LvX.SubItems.Add(" ")
                        End If
                        '所属时间
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("BillDate")) Then
                            datNewDay = CDate(mds.Tables(0).Rows(intCounter).Item("BillDate"))
                            ' A BillDate in the year 1900 is shown blank, the same as NULL.
                            If datNewDay.Year = 1900 Then
                                LvX.SubItems.Add(" ")
                            Else
                                LvX.SubItems.Add(datNewDay.ToString("yyyy-MM-dd"))
                            End If
                        Else
                            LvX.SubItems.Add(" ")
                        End If
                        '项目类型
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("ItemType")) Then
                            LvX.SubItems.Add(Trim(mds.Tables(0).Rows(intCounter).Item("ItemType")))
                        Else
                            LvX.SubItems.Add(" ")
                        End If
                        '项目金额
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("ItemValue")) Then
                            dblNewValue = CDbl(mds.Tables(0).Rows(intCounter).Item("ItemValue"))
                            LvX.SubItems.Add(dblNewValue.ToString)
                            ' Only non-NULL amounts add to the total shown in the 合计 row.
                            dblSumValue = dblSumValue + dblNewValue
                        Else
                            LvX.SubItems.Add(" ")
                        End If
                        '备注说明
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("ItemText")) Then
                            LvX.SubItems.Add(Trim(mds.Tables(0).Rows(intCounter).Item("ItemText")))
                        Else
                            LvX.SubItems.Add(" ")
                        End If
                        '所属房号
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("RoomNo")) Then
                            LvX.SubItems.Add(Trim(mds.Tables(0).Rows(intCounter).Item("RoomNo")))
                        Else
                            LvX.SubItems.Add(" ")
                        End If
                        '项目状态
                        Dim strItemState As String = "未审核"
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("ItemState")) Then
                            If mds.Tables(0).Rows(intCounter).Item("ItemState") = 1 Then
                                strItemState = "已审核"
                            End If
                        End If
                        LvX.SubItems.Add(strItemState)
                        '审核时间
                        If strItemState = "已审核" Then
                            If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("CheckTime")) Then
                                datNewDay = CDate(mds.Tables(0).Rows(intCounter).Item("CheckTime"))
                                LvX.SubItems.Add(datNewDay.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                LvX.SubItems.Add(" ")
                            End If
                        Else
                            LvX.SubItems.Add(" ")
                        End If
                        '审核人
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("CheckMan")) Then
                            LvX.SubItems.Add(Trim(mds.Tables(0).Rows(intCounter).Item("CheckMan")))
                        Else
                            LvX.SubItems.Add(" ")
                        End If
                        ' The Tag carries ListNo for edit and delete. A NULL ListNo is stored as
                        ' "0", which Button5 and Button6 treat as nothing to act on.
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("ListNo")) Then
                            LvX.Tag = Trim(mds.Tables(0).Rows(intCounter).Item("ListNo").ToString)
                        Else
                            LvX.Tag = "0"
                        End If
                        ListView1.Items.Add(LvX)
                    Next

                    ' The 合计 row puts the summed amount under the amount column (subitem 4) and
                    ' leaves the other cells blank; for example 120 and 80.5 give 200.5. It is
                    ' added only when the query returned rows. It has no Tag, so edit and delete
                    ' ignore it.
                    LvX = New ListViewItem

                    LvX.Text = "合计:"
                    LvX.SubItems.Add(" ")
                    LvX.SubItems.Add(" ")
                    LvX.SubItems.Add(" ")
                    LvX.SubItems.Add(Trim(dblSumValue.ToString))
                    LvX.SubItems.Add(" ")
                    LvX.SubItems.Add(" ")
                    LvX.SubItems.Add(" ")
                    LvX.SubItems.Add(" ")
                    LvX.SubItems.Add(" ")
                    LvX.UseItemStyleForSubItems = True
                    LvX.BackColor = System.Drawing.Color.MistyRose
                    ListView1.Items.Add(LvX)
                End If
            End If
            mds.Clear()
        End If

        ' Restores the remembered index only if the new list is long enough; for example, index 5
        ' with only 3 rows selects nothing.
        If ListView1.Items.Count > intCurrentSelectIndex Then
            ListView1.Items(intCurrentSelectIndex).Selected = True
        End If

        UcWaiterFor1.Visible = False
        Exit Sub
Err_:
        ' Hiding the indicator on the error path too stops it from staying over the form after a
        ' failed query.
        UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub

    '刷新支出汇总列表
    Private Sub RefreshRoomCreditType()
        ' Applies the same filters as the detail list, but grouped: one row per ItemType with
        ' SUM(ItemValue), ordered by type, then a 合计 row. Selection restore and indicator handling
        ' work as in RefreshRoomCreditList.
        On Error GoTo Err_

        Dim dblSumValue As Double = 0.0
        Dim dblNewValue As Double

        Dim intCurrentSelectIndex As Integer = 0
        If ListView2.SelectedItems.Count > 0 Then
            intCurrentSelectIndex = ListView2.SelectedItems.Item(0).Index
        End If

        ListView2.Items.Clear()
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        ' Uses the same BillDate or TradeTime choice as RefreshRoomCreditList, so both tabs count
        ' the same records for the same filters.
        If Trim(ComboBox0.Text) = "所属日期:" Then
            sqlstr = "SELECT ItemType,SUM(ItemValue)AS SumVal FROM TR_CashOut_List "
            sqlstr = sqlstr & " WHERE BillDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "' AND BillDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm")
        Else
            sqlstr = "SELECT ItemType,SUM(ItemValue)AS SumVal FROM TR_CashOut_List "
            sqlstr = sqlstr & " WHERE TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "' AND TradeTime<'" & DateTime2.Value.AddMinutes(1).ToString("yyyy-MM-dd HH:mm")
        End If
        sqlstr = sqlstr & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        '操作员
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND TradeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        '类型
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND ItemType='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        Select Case Trim(ComboBox3.Text)
            Case "未审核" '状态  未审核
                sqlstr = sqlstr & " AND ItemState=0"
            Case "已审核" '状态  已审核
                sqlstr = sqlstr & " AND ItemState=1"
        End Select
        '模糊查找
        If Trim(TextBox1.Text).Length > 0 Then
            Dim strFindName As String
            strFindName = Replace(Trim(TextBox1.Text), "'", "''") '模糊查找
            sqlstr = sqlstr & " AND ItemText LIKE '%" & strFindName & "%'"
        End If
        ' GROUP BY comes after every WHERE condition, so the totals cover only matching rows. A
        ' NULL ItemType forms its own group and is shown with a blank name.
        sqlstr = sqlstr & " GROUP BY ItemType ORDER BY ItemType ASC"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intRecCount As Integer = mds.Tables(0).Rows.Count
                If intRecCount > 0 Then
                    intRecCount = intRecCount - 1

                    Dim LvX As ListViewItem, intCounter As Integer
                    Dim strSumType As String
                    For intCounter = 0 To intRecCount
                        LvX = New ListViewItem

                        '项目类型
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("ItemType")) Then
                            strSumType = CStr(mds.Tables(0).Rows(intCounter).Item("ItemType"))
                            LvX.Text = strSumType
                        Else
                            LvX.Text = " "
                        End If
                        '项目金额
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("SumVal")) Then
                            dblNewValue = CDbl(mds.Tables(0).Rows(intCounter).Item("SumVal"))
                            LvX.SubItems.Add(dblNewValue.ToString)
                            ' The grand total is the sum of the group totals; a NULL group sum is
                            ' shown blank and not added.
                            dblSumValue = dblSumValue + dblNewValue
                        Else
                            LvX.SubItems.Add(" ")
                        End If

                        ListView2.Items.Add(LvX)
                    Next

                    LvX = New ListViewItem
                    LvX.Text = "合计:"
                    LvX.SubItems.Add(Trim(dblSumValue.ToString))
                    LvX.UseItemStyleForSubItems = True
                    LvX.BackColor = System.Drawing.Color.MistyRose
                    ListView2.Items.Add(LvX)
                End If
            End If
            mds.Clear()
        End If

        If ListView2.Items.Count > intCurrentSelectIndex Then
            ListView2.Items(intCurrentSelectIndex).Selected = True
        End If

        UcWaiterFor1.Visible = False
        Exit Sub
Err_:
        UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub

    'ListView3 年度报表,刷新现金汇总报表
    Private Sub RefreshRoomCreditYear()
        ' Builds a 15-column grid: name, serial number, January to December in subitems 2 to 13,
        ' and the row total in subitem 14. It has three parts in order: income from
        ' TR_Consume_List, approved cash-out from TR_CashOut_List, and a balance row. Throughout,
        ' intItemOrderSub counts the rows added so far, so intItemOrderSub - 1 is the index of the
        ' newest row.
        On Error GoTo Err_

        ' Indexes 0 to 11 hold the January to December totals and index 12 the year total. The
        ' first array is for income and the second for expenses; both feed the balance row.
        Dim ArryMonthSumVal1(13) As Double
        Dim ArryMonthSumVal2(13) As Double

        Dim dblItemVal As Double
        Dim Rsum As Double

        Dim intCurrentSelectIndex As Integer = 0
        ' Serial numbers continue from the income part into the expense part; for example, three
        ' income types are numbered 1 to 3 and the first expense type is 4.
        Dim intItemOrderNumber As Integer = 0 '序号
        Dim intItemOrderSub As Integer = 0 '总序号
        Dim intCounter As Integer, intCounter2 As Integer
        Dim intRecCount As Integer
        Dim intYMonth As Integer
        Dim strItemType As String, strSearchItemType As String, strYear As String

        If ListView3.SelectedItems.Count > 0 Then
            intCurrentSelectIndex = ListView3.SelectedItems.Item(0).Index
        End If

        ListView3.Items.Clear()
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        ' Section header row. Its Tag "Not" keeps it out of the row-total loops. After it,
        ' intItemOrderSub is 1, so intItemOrderPay points at index 1, where the first income row
        ' will go.
        intItemOrderSub = intItemOrderSub + 1
        Dim LvX As ListViewItem
        LvX = New ListViewItem
        LvX.Text = "一、收入"
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.Tag = "Not"
        LvX.UseItemStyleForSubItems = True
        LvX.BackColor = System.Drawing.Color.WhiteSmoke
        ListView3.Items.Add(LvX)

        Dim intItemOrderPay As Integer = intItemOrderSub

        ' The year is the first four characters of DateTime1 formatted as yyyy-MM-dd; DateTime2
        ' plays no part in this report.
        strYear = DateTime1.Value.ToString("yyyy-MM-dd")
        strYear = Mid(strYear, 1, 4)

        ' CheckBox1 chooses the income grouping: checked groups by Item_Type, unchecked by
        ' Item_Name. Orders with Order_State 2 are left out. The inner query sums per item and
        ' exact TradeTime, and the outer query sums those per item and Month(TradeTime), giving
        ' one row per item and month. The range is the whole calendar year up to 23:59:59 on
        ' December 31.
        If CheckBox1.Checked Then
            sqlstr = "SELECT ItemType,YMonth,SUM(SumValue)AS SumValue FROM ("
            sqlstr = sqlstr & "SELECT a.Item_Type AS ItemType,Month(a.TradeTime)AS YMonth,SUM(a.Item_Value)AS SumValue FROM TR_Consume_List a,TR_Order_Inform b"
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND b.Order_State<>2"
            sqlstr = sqlstr & " AND a.TradeTime>='" & strYear & "-01-01' AND a.TradeTime<='" & strYear & "-12-31 23:59:59'"
            sqlstr = sqlstr & " GROUP BY a.Item_Type,a.TradeTime)t GROUP BY ItemType,YMonth ORDER BY ItemType ASC,YMonth ASC"
        Else
            sqlstr = "SELECT ItemType,YMonth,SUM(SumValue)AS SumValue FROM ("
            sqlstr = sqlstr & "SELECT a.Item_Name AS ItemType,Month(a.TradeTime)AS YMonth,SUM(a.Item_Value)AS SumValue FROM TR_Consume_List a,TR_Order_Inform b"
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND b.Order_State<>2"
            sqlstr = sqlstr & " AND a.TradeTime>='" & strYear & "-01-01' AND a.TradeTime<='" & strYear & "-12-31 23:59:59'"
            sqlstr = sqlstr & " GROUP BY a.Item_Name,a.TradeTime)t GROUP BY ItemType,YMonth ORDER BY ItemType ASC,YMonth ASC"
        End If

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        strSearchItemType = ""

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intRecCount = mds.Tables(0).Rows.Count
                If intRecCount > 0 Then
                    intRecCount = intRecCount - 1
                    ' Rows arrive sorted by type, then month. A type different from the previous
                    ' one starts a new row, and a repeat writes its month into the newest row.
                    ' Month m goes to subitem m + 1, so January (1) lands in subitem 2 and
                    ' December (12) in subitem 13.
                    For intCounter = 0 To intRecCount
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("ItemType")) Then
                            strItemType = Trim(CStr(mds.Tables(0).Rows(intCounter).Item("ItemType")))
                        Else
                            strItemType = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("YMonth")) Then
                            intYMonth = CInt(Trim(CStr(mds.Tables(0).Rows(intCounter).Item("YMonth"))))
                        Else
                            intYMonth = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("SumValue")) Then
                            dblItemVal = CDbl(Trim(CStr(mds.Tables(0).Rows(intCounter).Item("SumValue"))))
                        Else
                            dblItemVal = 0.0
                        End If
                        If strItemType = strSearchItemType Then
                            If intItemOrderSub > 0 Then
                                ' A zero sum leaves the cell blank instead of writing 0.
                                If dblItemVal <> 0.0 Then
                                    ListView3.Items(intItemOrderSub - 1).SubItems(intYMonth + 1).Text = Trim(dblItemVal.ToString)
                                End If
                            End If
                        Else
                            intItemOrderSub = intItemOrderSub + 1
                            intItemOrderNumber = intItemOrderNumber + 1

                            LvX = New ListViewItem
                            LvX.Text = strItemType
                            LvX.SubItems.Add(Trim(intItemOrderNumber.ToString))
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            ' Per-subitem styling is switched on so only the row-total cell,
                            ' subitem 14, is tinted.
                            LvX.UseItemStyleForSubItems = False
                            LvX.SubItems(14).BackColor = System.Drawing.Color.Linen
                            ListView3.Items.Add(LvX)

                            ' Remembers this type so the next months of the same type fill this
                            ' row.
                            strSearchItemType = strItemType

                            If dblItemVal <> 0.0 Then
                                ListView3.Items(intItemOrderSub - 1).SubItems(intYMonth + 1).Text = Trim(dblItemVal.ToString)
                            End If

                        End If
                    Next

                    For intCounter = 0 To 12
                        ArryMonthSumVal1(intCounter) = 0.0 '清0
                    Next

                    Rsum = 0.0
                    intRecCount = ListView3.Items.Count

                    ' Adds each income row across subitems 2 to 13 into subitem 14, and adds each
                    ' month into ArryMonthSumVal1. The cells are read back from their text through
                    ' main_ParamList.StringToDouble, so the totals use the values just written.
                    ' Starting at intItemOrderPay skips the section header.
                    For intCounter = intItemOrderPay To intRecCount - 1
                        Rsum = 0.0

                        If Trim(CStr(ListView3.Items(intCounter).Tag)) <> "Not" Then

                            For intCounter2 = 2 To 13
                                dblItemVal = main_ParamList.StringToDouble(ListView3.Items(intCounter).SubItems(intCounter2).Text)
                                Rsum = Rsum + dblItemVal

                                ' Subitem 2 (January) maps to array index 0 and subitem 13
                                ' (December) to index 11.
                                ArryMonthSumVal1(intCounter2 - 2) = ArryMonthSumVal1(intCounter2 - 2) + dblItemVal
                            Next
                            ListView3.Items(intCounter).SubItems(14).Text = Trim(Rsum.ToString)
                            ' Index 12 collects every row total, giving the year's income; for
                            ' example, rows totalling 500 and 300 make 800.
                            ArryMonthSumVal1(12) = ArryMonthSumVal1(12) + Rsum

                        End If
                    Next

                    ' The income total row sits before the expense part's intItemOrderPay, so the
                    ' expense loop below never adds it.
                    intItemOrderSub = intItemOrderSub + 1

                    LvX = New ListViewItem
                    LvX.Text = "收入合计:"
                    LvX.SubItems.Add(" ")
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(0).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(1).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(2).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(3).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(4).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(5).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(6).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(7).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(8).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(9).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(10).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(11).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal1(12).ToString))
                    LvX.UseItemStyleForSubItems = True
                    LvX.BackColor = System.Drawing.Color.Linen
                    ListView3.Items.Add(LvX)
                End If
            End If
            mds.Clear()
        End If

        ' If the income query returned nothing, no income rows or total row exist and
        ' ArryMonthSumVal1 keeps its initial zeros. The balance row then shows zero minus the
        ' expenses.
        intItemOrderSub = intItemOrderSub + 1

        LvX = New ListViewItem
        LvX.Text = "二、支出"
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(" ")
        LvX.Tag = "Not"
        LvX.UseItemStyleForSubItems = True
        LvX.BackColor = System.Drawing.Color.WhiteSmoke
        ListView3.Items.Add(LvX)

        ' intItemOrderSub now equals the row count, which is the index the first expense row will
        ' get, so the expense summing loop starts there.
        intItemOrderPay = intItemOrderSub

        strYear = DateTime1.Value.ToString("yyyy-MM-dd")
        strYear = Mid(strYear, 1, 4)

        ' Expenses group by Month of BillDate or TradeTime, following ComboBox0. Only approved
        ' rows (ItemState=1) count, whatever ComboBox3 or the other filters say.
        sqlstr = "SELECT ItemType,YMonth,SUM(ItemValue)AS SumValue FROM ("
        If Trim(ComboBox0.Text) = "所属日期:" Then
            sqlstr = sqlstr & "SELECT ItemType,Month(BillDate)AS YMonth,ItemValue FROM TR_CashOut_List WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND BillDate>='" & strYear & "-01-01' AND BillDate<='" & strYear & "-12-31 23:59:59'"
        Else
            sqlstr = sqlstr & "SELECT ItemType,Month(TradeTime)AS YMonth,ItemValue FROM TR_CashOut_List WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND TradeTime>='" & strYear & "-01-01' AND TradeTime<='" & strYear & "-12-31 23:59:59'"
        End If
        sqlstr = sqlstr & " AND ItemState=1"
        If Trim(ComboBox0.Text) = "所属日期:" Then
            sqlstr = sqlstr & ") t GROUP BY ItemType,YMonth ORDER BY ItemType ASC,YMonth ASC"
        Else
            sqlstr = sqlstr & ") t GROUP BY ItemType,YMonth ORDER BY ItemType ASC,YMonth ASC"
        End If

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        strSearchItemType = ""

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intRecCount = mds.Tables(0).Rows.Count
                If intRecCount > 0 Then
                    intRecCount = intRecCount - 1
                    ' Filled exactly like the income part. A new type starts a row numbered after
                    ' the last income type, and repeats fill their month cell in that row.
                    For intCounter = 0 To intRecCount
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("ItemType")) Then
                            strItemType = Trim(CStr(mds.Tables(0).Rows(intCounter).Item("ItemType")))
                        Else
                            strItemType = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("YMonth")) Then
                            intYMonth = CInt(Trim(CStr(mds.Tables(0).Rows(intCounter).Item("YMonth"))))
                        Else
                            intYMonth = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intCounter).Item("SumValue")) Then
                            dblItemVal = CDbl(Trim(CStr(mds.Tables(0).Rows(intCounter).Item("SumValue"))))
                        Else
                            dblItemVal = 0.0
                        End If
                        If strItemType = strSearchItemType Then
                            If intItemOrderSub > 0 Then
                                If dblItemVal <> 0.0 Then
                                    ListView3.Items(intItemOrderSub - 1).SubItems(intYMonth + 1).Text = Trim(dblItemVal.ToString)
                                End If
                            End If
                        Else
                            intItemOrderSub = intItemOrderSub + 1
                            intItemOrderNumber = intItemOrderNumber + 1

                            LvX = New ListViewItem
                            LvX.Text = strItemType
                            LvX.SubItems.Add(Trim(intItemOrderNumber.ToString))
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.SubItems.Add(" ")
                            LvX.UseItemStyleForSubItems = False
                            LvX.SubItems(14).BackColor = System.Drawing.Color.Linen
                            ListView3.Items.Add(LvX)

                            strSearchItemType = strItemType

                            If dblItemVal <> 0.0 Then
                                ListView3.Items(intItemOrderSub - 1).SubItems(intYMonth + 1).Text = Trim(dblItemVal.ToString)
                            End If

                        End If
                    Next

                    For intCounter = 0 To 12
                        ArryMonthSumVal2(intCounter) = 0.0 '清0
                    Next

                    Rsum = 0.0
                    intRecCount = ListView3.Items.Count

                    ' Row totals and monthly expense totals are worked out as for income. Starting
                    ' at intItemOrderPay leaves out the income rows, their total row and the
                    ' '二、支出' header.
                    For intCounter = intItemOrderPay To intRecCount - 1
                        Rsum = 0.0
                        If Trim(CStr(ListView3.Items(intCounter).Tag)) <> "Not" Then
                            For intCounter2 = 2 To 13
                                dblItemVal = main_ParamList.StringToDouble(ListView3.Items(intCounter).SubItems(intCounter2).Text)
                                Rsum = Rsum + dblItemVal

                                ArryMonthSumVal2(intCounter2 - 2) = ArryMonthSumVal2(intCounter2 - 2) + dblItemVal
                            Next
                            ListView3.Items(intCounter).SubItems(14).Text = Trim(Rsum.ToString)
                            ArryMonthSumVal2(12) = ArryMonthSumVal2(12) + Rsum

                        End If
                    Next

                    intItemOrderSub = intItemOrderSub + 1

                    LvX = New ListViewItem
                    LvX.Text = "支出合计:"
                    LvX.SubItems.Add(" ")
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(0).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(1).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(2).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(3).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(4).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(5).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(6).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(7).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(8).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(9).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(10).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(11).ToString))
                    LvX.SubItems.Add(Trim(ArryMonthSumVal2(12).ToString))
                    LvX.UseItemStyleForSubItems = True
                    LvX.BackColor = System.Drawing.Color.Linen
                    ListView3.Items.Add(LvX)
                End If
            End If
            mds.Clear()
        End If


        ' Balance row: income minus expenses for each month and for the year, rounded to 2
        ' decimals. For example, 1000 income and 250.5 expenses in March show 749.5 in March's
        ' cell. The arrays of a part with no rows are still zero, so that side counts as 0.
        intItemOrderSub = intItemOrderSub + 1
        LvX = New ListViewItem
        LvX.Text = "三、余额"
        LvX.SubItems.Add(" ")
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(0) - ArryMonthSumVal2(0), 2).ToString))
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(1) - ArryMonthSumVal2(1), 2).ToString))
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(2) - ArryMonthSumVal2(2), 2).ToString))
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(3) - ArryMonthSumVal2(3), 2).ToString))
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(4) - ArryMonthSumVal2(4), 2).ToString))
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(5) - ArryMonthSumVal2(5), 2).ToString))
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(6) - ArryMonthSumVal2(6), 2).ToString))
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(7) - ArryMonthSumVal2(7), 2).ToString))
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(8) - ArryMonthSumVal2(8), 2).ToString))
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(9) - ArryMonthSumVal2(9), 2).ToString))
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(10) - ArryMonthSumVal2(10), 2).ToString))
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(11) - ArryMonthSumVal2(11), 2).ToString))
        LvX.SubItems.Add(Trim(Math.Round(ArryMonthSumVal1(12) - ArryMonthSumVal2(12), 2).ToString))
        LvX.Tag = ""
        LvX.UseItemStyleForSubItems = True
        LvX.BackColor = System.Drawing.Color.WhiteSmoke
        ListView3.Items.Add(LvX)

        ' Restores the remembered selection only when the rebuilt grid has that many rows.
        If ListView3.Items.Count > intCurrentSelectIndex Then
            ListView3.Items(intCurrentSelectIndex).Selected = True
        End If

        UcWaiterFor1.Visible = False
        Exit Sub
Err_:
        UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Toggling the income grouping reloads the yearly report at once, except during Load.
        If m_blnIsFristRefresh Then Exit Sub
        RefreshRoomCreditYear() '年度报表,刷新
    End Sub

    '按查询事件
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_

        ' Clearing all three Tags marks every tab as needing a reload. Only the visible tab is
        ' queried now; the others reload when TabControl1_SelectedTabChanged finds an empty Tag.
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""

        Select Case TabControl1.SelectedTabIndex
            Case 0 '现金支出明细
                If TabControl1.Tabs(0).Tag = "" Then
                    RefreshRoomCreditList()
                End If
            Case 1 '汇总信息
                If TabControl1.Tabs(1).Tag = "" Then
                    RefreshRoomCreditType()
                End If
            Case 2 '年度报表
                If TabControl1.Tabs(2).Tag = "" Then
                    RefreshRoomCreditYear()
                End If
        End Select

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '打印  
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Err_

        ' The print dialog gets the current tab's list view and a subtitle. The subtitle records
        ' the filters, the load-time m_datServerTime as the print time, and the user name.
        Dim objPrtListView As New frmListViewPrintSet
        objPrtListView.m_strReportTitle = Me.Text & "——" & TabControl1.SelectedTab.Text

        Select Case TabControl1.SelectedTabIndex
            Case 0 '现金支出明细
                objPrtListView.m_strReportSubTitle = Trim(ComboBox0.Text) & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & _
                                                    ", 操作员:" & Trim(ComboBox1.Text) & ", 类型:" & Trim(ComboBox2.Text) & ", 状态:" & Trim(ComboBox3.Text) & _
                                                    ", 查找:" & Trim(TextBox1.Text) & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
                objPrtListView.m_objListView = ListView1
                objPrtListView.m_blnPageVerTypeFlg = False
            Case 1
                objPrtListView.m_strReportSubTitle = Trim(ComboBox0.Text) & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & _
                                                    ", 操作员:" & Trim(ComboBox1.Text) & ", 类型:" & Trim(ComboBox2.Text) & ", 状态:" & Trim(ComboBox3.Text) & _
                                                    ", 查找:" & Trim(TextBox1.Text) & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
                objPrtListView.m_objListView = ListView2
                objPrtListView.m_blnPageVerTypeFlg = False
            Case 2
                ' The yearly subtitle shows the whole year of DateTime1 rather than the two dates,
                ' matching what RefreshRoomCreditYear queries.
                objPrtListView.m_strReportSubTitle = Trim(ComboBox0.Text) & Mid(DateTime1.Value.ToString("yyyy-MM-dd"), 1, 4) & "-01-01" & " 至 " & Mid(DateTime1.Value.ToString("yyyy-MM-dd"), 1, 4) & _
                                                "-12-31 23:59, 状态:" & Trim(ComboBox3.Text) & _
                                                ", 查找:" & Trim(TextBox1.Text) & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
                objPrtListView.m_objListView = ListView3
                objPrtListView.m_blnPageVerTypeFlg = True
            Case Else
                Exit Sub
        End Select

        objPrtListView.ShowDialog()
        ' If the dialog saved column settings, the printed list's header style is read again
        ' through ReadReportConfigSub, as Load does for ListView1.
        If objPrtListView.m_blnSaveConfitFlag Then
            '设第1个列表选择 单击排序
            If ReadReportConfigSub(objPrtListView.m_objListView) Then
                objPrtListView.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                objPrtListView.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        objPrtListView.Dispose()
        objPrtListView = Nothing

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '按回车开始查询
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box runs the same query as Button1 and reloads the visible tab.
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    '新建公用
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo Err_

        ' Opens frmCashOutEdit with m_blnIsNewFlag True and ListNo "0". The detail list reloads
        ' only when m_blnUpdateFlag comes back True.
        Dim objHallBills As New frmCashOutEdit
        objHallBills.m_blnIsNewFlag = True
        objHallBills.m_strListNo = "0"
        objHallBills.ShowDialog()
        If objHallBills.m_blnUpdateFlag Then
            RefreshRoomCreditList()
        End If
        objHallBills.Dispose()
        objHallBills = Nothing

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '修改公用
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo Err_

        ' Both checks stop before SelectedItems(0) is read on an empty list or with nothing
        ' selected.
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub

        ' Tag holds ListNo. The 合计 row has no Tag, which Trim turns into "" and then "0", so
        ' selecting it does nothing.
        Dim strFindNo As String = Trim(ListView1.SelectedItems.Item(0).Tag)

        If Trim(strFindNo) = "" Then strFindNo = "0"
        If strFindNo = "0" Then Exit Sub

        Dim objHallBills As New frmCashOutEdit

        objHallBills.m_blnIsNewFlag = False
        objHallBills.m_strListNo = Trim(strFindNo)
        objHallBills.ShowDialog()
        If objHallBills.m_blnUpdateFlag Then
            RefreshRoomCreditList()
        End If
        objHallBills.Dispose()
        objHallBills = Nothing

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '删除公用
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo Err_

        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub

        Dim strFindNo As String = Trim(ListView1.SelectedItems.Item(0).Tag)

        If Trim(strFindNo) = "" Then strFindNo = "0"
        If strFindNo = "0" Then Exit Sub

        ' Subitem 7 is the state column, and approved rows are refused before the user is asked.
        ' The DELETE repeats the check in SQL (ItemState 0 or NULL), so a row approved since the
        ' list loaded is not removed.
        If Trim(ListView1.SelectedItems.Item(0).SubItems(7).Text) = "已审核" Then
            MsgBox("对不起,您选择的项目已审核不能删除！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的现金支出项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        ' ListNo goes into the statement unquoted, as the number taken from the row's Tag.
        sqlstr = "DELETE FROM TR_CashOut_List WHERE ListNo=" & strFindNo & " AND (ItemState=0 OR ItemState IS NULL)"

        If RunCommSql(sqlstr, True, False, False) Then
            ' The log text is the selected row's subitem 4, cut to 100 characters. It must be read
            ' before RefreshRoomCreditList clears the list and the selection.
            WriteUsedInform("现金支出删除:" & Mid(ListView1.SelectedItems.Item(0).SubItems(4).Text, 1, 100))
            RefreshRoomCreditList()
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '操作员不同时刷新列表
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        On Error GoTo Err_
        ' Choosing an operator or type only moves focus to TextBox1. The lists are queried again
        ' when Enter is pressed there or Button1 is clicked.
        TextBox1.Focus()
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '关闭窗体
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    '日期选择发生改变时候改变日期
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo Err_
        '若不是长日期报表且查询日期早于业务日期
        If main_ParamList.m_blnReportFindLongDay = False Then
            ' The new value is built as text from the limit's date and the old time of day, then
            ' converted back to a Date on assignment. For example, a start two days too early at
            ' 08:00 becomes the limit day at 08:00. Load's ten-day default passes through this
            ' check too.
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        '双击的时候判断是否可用
        If Button5.Enabled Then
            ' Double-click edits only while Button5 is enabled, so the same rights and tab rules
            ' as the button apply.
            Button5_Click(sender, e)
        End If
    End Sub
End Class
