' Builds a room-bar consumption report on three tabs, limited to rows with RoomBar=1 for orders of
' the current chain: a row-by-row detail list, totals per item and unit, and totals per item type.
' Each tab's Tag is its freshness flag. "1" means the list matches the filters, and "" means it is
' refilled from the database the next time that tab is shown. The date range, operator, type,
' search text and the three check boxes go into each tab's SQL. The module-level sqlstr and mds
' are reused by every query. Load seeds the filters and fills the first tab, and
' m_blnIsFristRefresh keeps tab and combo events quiet until that is done.
Imports DevComponents.DotNetBar

Public Class frmReportRoomBar
    ' 新商品销售统计报表
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Server date read once in Load, so the default range follows the database clock rather than
    ''' this machine's clock.
    ''' </summary>
    Private m_datServerTime As Date

    ''' <summary>
    ''' Order matters here. The combos must be filled and set to "&lt;所有&gt;" before RefreshItemList
    ''' reads their text. The tab flags and header styles are set before m_blnIsFristRefresh is
    ''' cleared, so tab changes during setup do not trigger queries.
    ''' </summary>
    Private Sub frmReportRoomBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_

        m_datServerTime = GetServerDate()
        With main_ParamList
            ' The start is today's server date at the configured night check time of day. Setting
            ' it may run DateTime1_ValueChanged, which can move it to the earliest allowed day
            ' before DateTime2 is derived from it.
            DateTime1.Value = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & .m_datNightCheckTime.ToString("HH:mm:ss"))
            ' 23.9999 hours is 23 h 59 min 59.64 s. A start of 06:00:00 therefore ends at 05:59:59
            ' the next day once formatted to seconds, so the inclusive range spans just under one
            ' business day.
            DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        End With

        TextBox1.Text = ""
        InitBasicItem()
        RefreshItemList()
        ' Tab 0 was just filled. Tabs 1 and 2 are marked stale so that their first selection runs
        ' RefreshItemTJ and RefreshItemType.
        TabControl1.Tabs(0).Tag = "1"
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        ' Header clickability for all three lists depends on whether a saved report layout could
        ' be read for each list.
        ReSetListViewOrder()
        '处理界面
        m_blnIsFristRefresh = False
        Exit Sub
err_:
        ' Any error here is shown and ends loading; everything set before it stays as it was, and
        ' tabs are queried when next shown.
        m_blnIsFristRefresh = False
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' ReadReportConfigSub is called on each list. A True result makes that list's headers
    ''' clickable, and False makes them non-clickable. With Nonclickable headers, WinForms raises no
    ''' ColumnClick, so the sort handlers below only run for lists whose configuration loaded.
    ''' </summary>
    Private Sub ReSetListViewOrder()
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(Me.ListView2) Then
            Me.ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(Me.ListView3) Then
            Me.ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    ''' <summary>
    ''' Sorting is handed to ListViewSetOrder with the clicked column index. Any error it raises is
    ''' dropped, and the list keeps its current order.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        '单击排序
        On Error GoTo err_
        ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        '单击排序
        On Error GoTo err_
        ListViewSetOrder(Me.ListView2, e.Column)
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        '单击排序
        On Error GoTo err_
        ListViewSetOrder(Me.ListView3, e.Column)
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches the tab control to the form's client area from its current left and top offsets,
    ''' and keeps GroupBox1 the same width. Size errors are ignored.
    ''' </summary>
    Private Sub frmReportRoomBar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo err_
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        GroupBox1.Width = TabControl1.Width
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo err_
        ' The group box fills the panel from its offset and leaves 2 pixels at the bottom. The
        ' list is then inset 4 pixels in width and 10 in height inside the group box.
        GroupBoxA1.Width = Me.TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = Me.TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2

        Me.ListView1.Width = Me.GroupBoxA1.Width - 4
        Me.ListView1.Height = Me.GroupBoxA1.Height - 10
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo err_
        ' Same fill-and-inset layout as the first panel, applied to the per-item summary list.
        GroupBoxB1.Width = Me.TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = Me.TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2

        Me.ListView2.Width = Me.GroupBoxB1.Width - 4
        Me.ListView2.Height = Me.GroupBoxB1.Height - 10
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo err_
        ' Same fill-and-inset layout again, for the per-type summary list.
        GroupBoxC1.Width = Me.TabControlPanel3.ClientSize.Width - GroupBoxC1.Left
        GroupBoxC1.Height = Me.TabControlPanel3.ClientSize.Height - GroupBoxC1.Top - 2

        Me.ListView3.Width = Me.GroupBoxC1.Width - 4
        Me.ListView3.Height = Me.GroupBoxC1.Height - 10
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Refreshes a tab only when its Tag is "". Tabs already refreshed under the current filters
    ''' are shown as they are, until Button1 marks them all stale.
    ''' </summary>
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        '点击TabControl,自代刷新
        On Error GoTo err_

        If m_blnIsFristRefresh Then '初始加载时不刷新
            Return
        End If

        ' Button4 opens an order's consumption from a detail row. Only tab 0 has rows carrying
        ' order numbers and BListNo tags, so the button is enabled for that tab alone.
        Button4.Enabled = False
        Select Case TabControl1.SelectedTabIndex
            Case 0
                Button4.Enabled = True
                If TabControl1.Tabs(0).Tag = "" Then
                    RefreshItemList()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    RefreshItemTJ()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    RefreshItemType()
                End If
        End Select
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the operator list and the item-type list with one UNION query. The RMID column tags
    ''' each row: 1 is a user name for ComboBox1, and 2 is an item type for ComboBox2. The ORDER BY
    ''' puts all users first, then all types, each sorted by name.
    ''' </summary>
    Private Sub InitBasicItem()
        '初始化基本项目
        On Error GoTo err_
        Dim RMID As Integer

        ' "<所有>" goes in first as the no-filter entry. The refresh methods compare the combo text
        ' with this exact string to decide whether to add a filter.
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("<所有>")
        ' Users come from permission rows whose group belongs to the current chain, or to the
        ' chain literally named "<所有>".
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name "
        sqlstr = sqlstr & "FROM User_QuanXian a,User_Group b " & _
                        "WHERE a.Group_No=b.Group_No " & _
                        "AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
        ' Item types are taken where DisGood=0 and the chain is the current one or blank. UNION
        ' also removes duplicate name rows within each RMID.
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,Item_Type AS Item_Name FROM TR_Item_Type WHERE DisGood=0 And (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim irow As Integer = mds.Tables(0).Rows.Count
                Dim idxrow As Integer
                If irow > 0 Then
                    For idxrow = 0 To irow - 1
                        ' A null RMID becomes 0, which matches neither branch, so that row is
                        ' skipped.
                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("RMID")) Then
                            RMID = CInt(mds.Tables(0).Rows(idxrow).Item("RMID"))
                        Else
                            RMID = 0
                        End If

                        If RMID = 1 Then '员工账号
                            If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Item_Name")) Then
                                Me.ComboBox1.Items.Add(Trim(CStr(mds.Tables(0).Rows(idxrow).Item("Item_Name"))))
                            End If
                        ElseIf RMID = 2 Then
                            If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Item_Name")) Then
                                Me.ComboBox2.Items.Add(Trim(CStr(mds.Tables(0).Rows(idxrow).Item("Item_Name"))))
                            End If
                        End If
                    Next
                End If
            End If
            ' Clearing the shared DataSet after copying the names means no stale rows are left for
            ' the next query.
            mds.Clear()
        End If
        ' Both combos start on the no-filter entry. Before m_blnIsFristRefresh is cleared, any
        ' SelectedIndexChanged this raises does nothing.
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the detail tab. It builds the SQL from the filters, adds one ListView row per
    ''' consumption record, appends a totals row, and then selects again the row at the previous
    ''' index. Columns are: time, operator, order, room, item, price, count, value, state, type,
    ''' remarks.
    ''' </summary>
    Private Sub RefreshItemList()
        '刷新报表列表
        On Error GoTo err_
        Dim DataKey As DateTime
        Dim irow As Integer
        Dim idxrow As Integer
        Dim lvitem As ListViewItem
        Dim dblCountTotal As Double = 0
        Dim dblPriceTotal As Double = 0
        Dim dblvalue As Double
        Dim blnSelectFlag As Integer = 0

        ' Only the index of the old selection is kept, not the record. The default 0 means the
        ' first row gets selected after refresh even if nothing was selected before.
        If Me.ListView1.SelectedItems.Count > 0 Then
            blnSelectFlag = Me.ListView1.SelectedItems(0).Index
        End If
        '处理页面
        Me.ListView1.Items.Clear()
        ' The tab is marked fresh before the query runs. If the query fails, the handler clears
        ' the error, and the tab stays empty until a forced refresh.
        TabControl1.Tabs(0).Tag = "1"
        ' Records are joined to their orders to limit them to the current chain. Both ends of the
        ' time range are inclusive, compared as "yyyy-MM-dd HH:mm:ss" text.
        sqlstr = "SELECT a.ListNo,a.Order_No,a.BListNo,a.Room_No,a.TradeTime,a.TradeUser,a.Item_Name,a.Item_Unite,a.Item_Count,a.Item_Price,a.Item_Value,a.Item_State,a.Item_Type,a.Remarks"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b " & _
                        "WHERE a.Order_No=b.Order_No " & _
                        "AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                        " AND a.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.RoomBar=1 "

        ' The operator and type filters apply only when the combo text differs from "<所有>". Single
        ' quotes are doubled so the value stays one SQL string literal.
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            '账号
            sqlstr = sqlstr & " AND a.TradeUser='" & Trim(Me.ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            '类型
            sqlstr = sqlstr & " AND a.Item_Type='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        ' One search text is matched exactly against order number, room, item name and state, and
        ' as a substring against Item_Spell and Remarks. A row that matches any of these passes.
        If Trim(Me.TextBox1.Text).Length > 0 Then
            Dim strFindBitem As String = Trim(Me.TextBox1.Text).Replace("'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strFindBitem & "'" & _
                " OR a.Room_No='" & strFindBitem & "'" & _
                " OR a.Item_Name='" & strFindBitem & "'" & _
                " OR a.Item_Spell LIKE '%" & strFindBitem & "%'" & _
                " OR a.Item_State='" & strFindBitem & "'" & _
                " OR a.Remarks LIKE '%" & strFindBitem & "%')"
        End If
        ' CheckBox2 keeps only orders with TempFlag=1, and CheckBox3 only orders with
        ' Order_State=3. Both can apply together.
        If Me.CheckBox2.Checked Then
            sqlstr = sqlstr & " AND b.TempFlag=1"
        End If
        If Me.CheckBox3.Checked Then
            sqlstr = sqlstr & " AND b.Order_State=3"
        End If
        ' Zero-value records are hidden unless CheckBox4 is checked.
        If Not Me.CheckBox4.Checked Then
            sqlstr = sqlstr & " AND a.Item_Value<>0"
        End If
        sqlstr = sqlstr & " ORDER BY a.ListNo ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                irow = mds.Tables(0).Rows.Count
                If irow > 0 Then
                    irow = irow - 1
                    ' irow was reduced by one above, so this loop covers every returned row. A
                    ' null field shows as a single space rather than an empty cell.
                    For idxrow = 0 To irow
                        lvitem = New ListViewItem
                        '操作时间
                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("TradeTime")) Then
                            DataKey = CDate(mds.Tables(0).Rows(idxrow).Item("TradeTime"))
                            lvitem.Text = DataKey.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            lvitem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("TradeUser")) Then
                            lvitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(idxrow).Item("TradeUser"))))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Order_No")) Then
                            lvitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(idxrow).Item("Order_No"))))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Room_No")) Then
                            lvitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(idxrow).Item("Room_No"))))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Item_Name")) Then
                            lvitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(idxrow).Item("Item_Name"))))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        ' Price is shown but not totalled. Count and value are the only columns
                        ' that go into the totals row.
                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Item_Price")) Then
                            dblvalue = CDbl(mds.Tables(0).Rows(idxrow).Item("Item_Price"))
                            lvitem.SubItems.Add(Trim(dblvalue.ToString))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        ' Null counts or values are shown blank and add nothing. For rows with
                        ' counts 2 and 3 and values 20 and 45, the totals row shows 5 and 65.
                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Item_Count")) Then
                            dblvalue = CDbl(mds.Tables(0).Rows(idxrow).Item("Item_Count"))
                            dblCountTotal = dblCountTotal + dblvalue
                            lvitem.SubItems.Add(Trim(dblvalue.ToString))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Item_Value")) Then
                            dblvalue = CDbl(mds.Tables(0).Rows(idxrow).Item("Item_Value"))
                            dblPriceTotal = dblPriceTotal + dblvalue
                            lvitem.SubItems.Add(Trim(dblvalue.ToString))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Item_State")) Then
                            lvitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(idxrow).Item("Item_State"))))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Item_Type")) Then
                            lvitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(idxrow).Item("Item_Type"))))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Remarks")) Then
                            lvitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(idxrow).Item("Remarks"))))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        ' The row Tag keeps ListNo, or "0" when it is null. SubItems(1).Tag keeps
                        ' BListNo, which Button4 passes to ShowOrderConsume.
                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("ListNo")) Then
                            lvitem.Tag = Trim(mds.Tables(0).Rows(idxrow).Item("ListNo").ToString)
                        Else
                            lvitem.Tag = "0"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("BListNo")) Then
                            lvitem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(idxrow).Item("BListNo").ToString)
                        Else
                            lvitem.SubItems(1).Tag = "0"
                        End If

                        Me.ListView1.Items.Add(lvitem)
                    Next

                    '合计项
                    lvitem = New ListViewItem
                    ' The totals row has the same 11 cells as the data rows: count in cell 6 and
                    ' value in cell 7. Button4 recognises this row by its "合计:" text. The row is
                    ' added only when at least one record was returned.
                    lvitem.Text = "合计:"
                    lvitem.SubItems.Add(" ")
                    lvitem.SubItems.Add(" ")
                    lvitem.SubItems.Add(" ")
                    lvitem.SubItems.Add(" ")
                    lvitem.SubItems.Add(" ")
                    lvitem.SubItems.Add(Trim(dblCountTotal.ToString))
                    lvitem.SubItems.Add(Trim(dblPriceTotal.ToString))
                    lvitem.SubItems.Add(" ")
                    lvitem.SubItems.Add(" ")
                    lvitem.SubItems.Add(" ")
                    lvitem.UseItemStyleForSubItems = True
                    lvitem.BackColor = Color.MistyRose
                    Me.ListView1.Items.Add(lvitem)
                End If
            End If
            mds.Clear()
        End If
        ' The old index is selected again only if it still exists. For example, old index 7 with 4
        ' records plus the totals row (5 items) gives no selection. An empty list also gives no
        ' selection.
        If Me.ListView1.Items.Count > blnSelectFlag Then
            Me.ListView1.Items(blnSelectFlag).Selected = True
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the per-item tab. Filtered records are grouped by type, name and unit, showing summed
    ''' count and value per group, plus a totals row.
    ''' </summary>
    Private Sub RefreshItemTJ()
        '刷新报表列表
        On Error GoTo err_
        Dim irow As Integer
        Dim idxrow As Integer
        Dim lvitem As ListViewItem
        Dim dblCountTotal As Double = 0
        Dim dblPriceTotal As Double = 0
        Dim dblvalue As Double
        Dim blnSelectFlag As Integer = 0

        If Me.ListView2.SelectedItems.Count > 0 Then
            blnSelectFlag = Me.ListView2.SelectedItems(0).Index
        End If
        '处理页面
        Me.ListView2.Items.Clear()
        TabControl1.Tabs(1).Tag = "1"

        ' This query always requires Item_Value<>0 in its base condition.
        sqlstr = "SELECT a.Item_Name,a.Item_Unite,a.Item_Type,SUM(a.Item_Count)AS SumCount,SUM(a.Item_Value)AS SumValue"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b " & _
                        "WHERE a.Order_No=b.Order_No " & _
                        "AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Item_Value<>0" & _
                        " AND a.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.RoomBar=1"

        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            '账号
            sqlstr = sqlstr & " AND a.TradeUser='" & Trim(Me.ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            '类型
            sqlstr = sqlstr & " AND a.Item_Type='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.TextBox1.Text).Length > 0 Then
            Dim strFindBitem As String = Trim(Me.TextBox1.Text).Replace("'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strFindBitem & "'" & _
                " OR a.Room_No='" & strFindBitem & "'" & _
                " OR a.Item_Name='" & strFindBitem & "'" & _
                " OR a.Item_Spell LIKE '%" & strFindBitem & "%'" & _
                " OR a.Item_State='" & strFindBitem & "'" & _
                " OR a.Remarks LIKE '%" & strFindBitem & "%')"
        End If
        If Me.CheckBox2.Checked Then
            sqlstr = sqlstr & " AND b.TempFlag=1"
        End If
        If Me.CheckBox3.Checked Then
            sqlstr = sqlstr & " AND b.Order_State=3"
        End If
        If Not Me.CheckBox4.Checked Then
            sqlstr = sqlstr & " AND a.Item_Value<>0"
        End If
        ' Grouping on Item_Unite as well gives one row per unit when the same item name appears
        ' with different units. Rows are ordered by type, then name.
        sqlstr = sqlstr & " GROUP BY a.Item_Type,a.Item_Name,a.Item_Unite ORDER BY a.Item_Type,a.Item_Name ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                irow = mds.Tables(0).Rows.Count
                If irow > 0 Then
                    irow = irow - 1
                    For idxrow = 0 To irow
                        lvitem = New ListViewItem
                        '类型
                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Item_Type")) Then
                            lvitem.Text = Trim(CStr(mds.Tables(0).Rows(idxrow).Item("Item_Type")))
                        Else
                            lvitem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Item_Name")) Then
                            lvitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(idxrow).Item("Item_Name"))))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Item_Unite")) Then
                            lvitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(idxrow).Item("Item_Unite"))))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("SumCount")) Then
                            dblvalue = CDbl(mds.Tables(0).Rows(idxrow).Item("SumCount"))
                            dblCountTotal = dblCountTotal + dblvalue
                            lvitem.SubItems.Add(Trim(dblvalue.ToString))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("SumValue")) Then
                            dblvalue = CDbl(mds.Tables(0).Rows(idxrow).Item("SumValue"))
                            dblPriceTotal = dblPriceTotal + dblvalue
                            lvitem.SubItems.Add(Trim(dblvalue.ToString))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        Me.ListView2.Items.Add(lvitem)
                    Next

                    '合计项
                    lvitem = New ListViewItem
                    lvitem.Text = "合计:"
                    lvitem.SubItems.Add(" ")
                    lvitem.SubItems.Add(" ")
                    ' Summary columns are type, name, unit, count and value, so the totals go in
                    ' cells 3 and 4.
                    lvitem.SubItems.Add(Trim(dblCountTotal.ToString))
                    lvitem.SubItems.Add(Trim(dblPriceTotal.ToString))
                    lvitem.UseItemStyleForSubItems = True
                    lvitem.BackColor = Color.MistyRose
                    Me.ListView2.Items.Add(lvitem)
                End If
            End If
            mds.Clear()
        End If
        If Me.ListView2.Items.Count > blnSelectFlag Then
            Me.ListView2.Items(blnSelectFlag).Selected = True
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the per-type tab, with one row per item type holding summed count and value, then a
    ''' totals row in cells 1 and 2.
    ''' </summary>
    Private Sub RefreshItemType()
        '刷新报表列表
        On Error GoTo err_
        Dim irow As Integer
        Dim idxrow As Integer
        Dim lvitem As ListViewItem
        Dim dblCountTotal As Double = 0
        Dim dblPriceTotal As Double = 0
        Dim dblvalue As Double
        Dim blnSelectFlag As Integer = 0

        If Me.ListView3.SelectedItems.Count > 0 Then
            blnSelectFlag = Me.ListView3.SelectedItems(0).Index
        End If
        '处理页面
        Me.ListView3.Items.Clear()
        TabControl1.Tabs(2).Tag = "1"

        sqlstr = "SELECT a.Item_Type,SUM(a.Item_Count)AS SumCount,SUM(a.Item_Value)AS SumValue"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b " & _
                        "WHERE a.Order_No=b.Order_No " & _
                        "AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Item_Value<>0" & _
                        " AND a.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.RoomBar=1"

        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            '账号
            sqlstr = sqlstr & " AND a.TradeUser='" & Trim(Me.ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            '类型
            sqlstr = sqlstr & " AND a.Item_Type='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.TextBox1.Text).Length > 0 Then
            Dim strFindBitem As String = Trim(Me.TextBox1.Text).Replace("'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strFindBitem & "'" & _
                " OR a.Room_No='" & strFindBitem & "'" & _
                " OR a.Item_Name='" & strFindBitem & "'" & _
                " OR a.Item_Spell LIKE '%" & strFindBitem & "%'" & _
                " OR a.Item_State='" & strFindBitem & "'" & _
                " OR a.Remarks LIKE '%" & strFindBitem & "%')"
        End If
        If Me.CheckBox2.Checked Then
            sqlstr = sqlstr & " AND b.TempFlag=1"
        End If
        If Me.CheckBox3.Checked Then
            sqlstr = sqlstr & " AND b.Order_State=3"
        End If
        If Not Me.CheckBox4.Checked Then
            sqlstr = sqlstr & " AND a.Item_Value<>0"
        End If
        ' The final grouping is by type alone, so the totals row equals the sum over all filtered
        ' records.
        sqlstr = sqlstr & " GROUP BY a.Item_Type ORDER BY a.Item_Type ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                irow = mds.Tables(0).Rows.Count
                If irow > 0 Then
                    irow = irow - 1
                    For idxrow = 0 To irow
                        lvitem = New ListViewItem
                        '类型
                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("Item_Type")) Then
                            lvitem.Text = Trim(CStr(mds.Tables(0).Rows(idxrow).Item("Item_Type")))
                        Else
                            lvitem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("SumCount")) Then
                            dblvalue = CDbl(mds.Tables(0).Rows(idxrow).Item("SumCount"))
                            dblCountTotal = dblCountTotal + dblvalue
                            lvitem.SubItems.Add(Trim(dblvalue.ToString))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(idxrow).Item("SumValue")) Then
                            dblvalue = CDbl(mds.Tables(0).Rows(idxrow).Item("SumValue"))
                            dblPriceTotal = dblPriceTotal + dblvalue
                            lvitem.SubItems.Add(Trim(dblvalue.ToString))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If

                        Me.ListView3.Items.Add(lvitem)
                    Next

                    '合计项
                    lvitem = New ListViewItem
                    lvitem.Text = "合计:"
                    lvitem.SubItems.Add(Trim(dblCountTotal.ToString))
                    lvitem.SubItems.Add(Trim(dblPriceTotal.ToString))
                    lvitem.UseItemStyleForSubItems = True
                    lvitem.BackColor = Color.MistyRose
                    Me.ListView3.Items.Add(lvitem)
                End If
            End If
            mds.Clear()
        End If
        If Me.ListView3.Items.Count > blnSelectFlag Then
            Me.ListView3.Items(blnSelectFlag).Selected = True
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Runs when the user asks for new data, and also on Enter in the search box. All three tabs
    ''' are marked stale, but only the visible one is queried now. The others refresh when they are
    ''' next selected, using the filters in place at that time.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '刷新数据
        On Error GoTo err_

        TabControl1.Tabs(0).Tag = "" '强制刷新
        TabControl1.Tabs(1).Tag = "" '强制刷新
        TabControl1.Tabs(2).Tag = "" '强制刷新
        ' Each Tag was cleared just above, so the check inside each case always passes here.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then
                    RefreshItemList()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    RefreshItemTJ()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    RefreshItemType()
                End If
        End Select
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '关闭
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints the visible tab's list through frmListViewPrintSet. The heading is the tab text, and
    ''' the subtitle records the filters, the printing user and the print time.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '打印报表
        On Error GoTo err_
        Dim frmPrintSet As New frmListViewPrintSet

        With frmPrintSet
            ' The subtitle includes the current date range, combo texts and search text, whether
            ' or not the list was refreshed after they were changed.
            .m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
                               ", 操作员:" & Trim(ComboBox1.Text) & _
                               ",项目类型:" & Trim(ComboBox2.Text) & _
                               ", 查询内容:" & Trim(TextBox1.Text) & _
                               ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        End With

        ' Each tab index maps to its own list. Any other index leaves without showing the dialog.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                frmPrintSet.m_objListView = Me.ListView1
                frmPrintSet.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 1
                frmPrintSet.m_objListView = Me.ListView2
                frmPrintSet.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 2
                frmPrintSet.m_objListView = Me.ListView3
                frmPrintSet.m_strReportTitle = TabControl1.SelectedTab.Text
            Case Else
                Exit Sub
        End Select
        frmPrintSet.ShowDialog()

        ' If the print dialog saved a layout, the configuration is read again for that list, so
        ' header clickability matches the saved state.
        If frmPrintSet.m_blnSaveConfitFlag Then     '保存配置
            If ReadReportConfigSub(frmPrintSet.m_objListView) Then
                frmPrintSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                frmPrintSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        frmPrintSet.Dispose()
        frmPrintSet = Nothing

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the consumption of the order on the selected detail row, together with that row's
    ''' BListNo. Nothing happens on other tabs, on an empty list, without a selection, or on the
    ''' totals row.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '查看单据消费项目
        On Error GoTo err_
        Dim strOrderNoTemp As String = ""
        Dim strBListNo As String = "0"

        If TabControl1.SelectedTabIndex = 0 Then
            If Me.ListView1.Items.Count = 0 Then
                Exit Sub
            End If
            If Me.ListView1.SelectedItems.Count = 0 Then
                Exit Sub
            End If
            ' The totals row has no order number, so it is skipped by its label.
            If Trim(Me.ListView1.SelectedItems(0).Text) = "合计:" Then
                Exit Sub
            End If

            ' Cell 2 holds the order number and SubItems(1).Tag holds BListNo, both as set in
            ' RefreshItemList. A blank order number, shown for a null value, opens nothing.
            strOrderNoTemp = Trim(Me.ListView1.SelectedItems(0).SubItems(2).Text)
            strBListNo = Trim(CStr(Me.ListView1.SelectedItems(0).SubItems(1).Tag))
            If strOrderNoTemp.Length > 0 Then
                ShowOrderConsume(strOrderNoTemp, strBListNo, False, False, Nothing, False)
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a detail row does the same as Button4, including its checks for tab,
        ' selection and totals row.
        Button4_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Serves both combos. Changing a filter does not re-query; it only moves focus to the search
    ''' box, where Enter starts the refresh.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
        On Error GoTo err_
        ' Skipped during Load, when the combos are being set up programmatically.
        If m_blnIsFristRefresh Then Exit Sub

        Me.TextBox1.Focus()

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        '按回车键刷新报表
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the full refresh through Button1_Click, which uses every current filter,
            ' not only the search text.
            Me.Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' When the long-range option is off, the start cannot go earlier than m_datReportServerDay.
    ''' DateTime2 is not changed here.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_

        If Not main_ParamList.m_blnReportFindLongDay Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' The date part comes from the earliest allowed day and the time of day is kept.
                ' For example, a start chosen two days too early at 06:00:00 becomes that day at
                ' 06:00:00.
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If


        Exit Sub
err_:
        Err.Clear()
    End Sub
End Class
