''' <summary>
''' Builds three report tabs from orders of the current chain that have Order_State 3 and a
''' ReckonTime inside the picked range. Tab 0 lists orders with their charge and payment sums, tab 1
''' totals payments per payment type, and tab 2 is a cross-tab of orders against charge and payment
''' types. Every query builder reads the filter controls afresh, writes its SQL into sqlstr and
''' loads the result into mds through GetDateSet. A tab's Tag is "" while it is unfilled and "1"
''' once filled, so the query button clears all three Tags and a tab switch fills only an empty tab.
''' The cross-tab first rebuilds its columns in RefreshListView, then places each amount using
''' GetColIndex and GetRowIndex.
''' </summary>
Public Class frmReportReckonTJ
    ''' <summary>
    ''' True from construction until the end of Load. While it is True, the tab change handler and
    ''' the combo box handler return at once. Controls filled or selected during Load therefore
    ''' start no query and move no focus.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Server date read once in Load. Only its date part is used, to build the default start of the
    ''' reckon-time range together with the night-check time.
    ''' </summary>
    Dim m_datServerTime As Date
    '-------------------------------------------------------------------------------
    Private m_Rst As New DataSet
    '-------------------------------------------------------------------------------
    Private Sub frmReportReckonTJ_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any error while releasing m_Rst jumps to err_err and is cleared, so a failure here does
        ' not stop the form from closing.
        On Error GoTo err_err
        If Not m_Rst Is Nothing Then
            m_Rst.Clear()
        End If
        ' m_Rst holds the per-order sums loaded by RefreshItemList. It is disposed and set to
        ' Nothing here because the form is going away and no refresh can use it again.
        m_Rst.Dispose()
        m_Rst = Nothing
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub frmReportReckonTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order of steps matters. The dates must be set before RefreshItemList reads them, and
        ' InitBasicItem must leave every combo box on <所有> so that the first query applies no
        ' cashier, customer type or booking type filter.
        On Error GoTo err_err
        '-------------------------------------------------------------------------------
        m_datServerTime = GetServerDate()
        '-------------------------------------------------------------------------------
        Dim l_datBeginTime As Date
        ' The start time is today's server date combined with the night-check time of day.
        l_datBeginTime = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & _
                            main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        ' Assigning Value raises DateTime1_ValueChanged. When long ranges are not allowed, that
        ' handler may move this start date forward to m_datReportServerDay, and the end date set
        ' next is still computed from l_datBeginTime.
        DateTime1.Value = l_datBeginTime
        ' 23.9999 hours is 23 h 59 min 59.64 s. For example, a night-check time of 06:00 gives a
        ' range ending at 05:59:59 the next day as formatted into the query.
        DateTime2.Value = l_datBeginTime.AddHours(23.9999)
        '-------------------------------------------------------------------------------
        TextBox1.Text = ""
        '-------------------------------------------------------------------------------
        InitBasicItem()
        '-------------------------------------------------------------------------------
        RefreshItemList()
        '-------------------------------------------------------------------------------
        TabControl1.Tabs(1).Tag = ""
        ' RefreshItemList has already marked tab 0 as "1". Tabs 1 and 2 are left as "" so each is
        ' queried the first time it is selected.
        TabControl1.Tabs(2).Tag = ""
        '-------------------------------------------------------------------------------
        Call ReSetListViewOrder()
        '-------------------------------------------------------------------------------
        m_blnIsFristRefresh = False
        ' Cleared only after every setup step, so that from now on the tab switch handler and the
        ' combo box handler respond to the user.
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub ReSetListViewOrder()
        ' The header is made clickable only when ReadReportConfigSub returns True. A nonclickable
        ' header raises no ColumnClick, so no sorting happens.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        '-------------------------------------------------------------------------------
        If ReadReportConfigSub(ListView2) Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        '-------------------------------------------------------------------------------
        If ReadReportConfigSub(ListView3) Then
            ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' The clicked column index goes to ListViewSetOrder, which does the sorting. An error
        ' during sorting is cleared and not reported.
        On Error GoTo err_err
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub ListView2_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo err_err
        ' Same as the order list: the clicked column index of the payment type list goes to
        ' ListViewSetOrder.
        ListViewSetOrder(ListView2, e.Column)
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The cross-tab columns are rebuilt on every refresh of tab 2, so e.Column always refers to
    ''' the layout built by the last RefreshListView.
    ''' </summary>
    Private Sub ListView3_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo err_err
        ListViewSetOrder(ListView3, e.Column)
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub frmReportReckonTJ_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo err_err
        '-------------------------------------------------------------------------------
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        ' The filter group box above the tabs is kept exactly as wide as the tab control.
        GroupBox1.Width = TabControl1.Width

        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo err_err
        ' The group box fills the panel's width from its own left offset. The existing offsets
        ' decide how much margin stays on the left.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        ' The group box sits at a negative top inside the panel. Its height is taken from the
        ' panel's client height less that offset and 2 more pixels, and the list is kept 4 pixels
        ' narrower and 10 pixels shorter.
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo err_err
        '-------------------------------------------------------------------------------
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        '-------------------------------------------------------------------------------     
        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10
        '-------------------------------------------------------------------------------
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo err_err
        '-------------------------------------------------------------------------------
        GroupBoxC1.Width = TabControlPanel3.ClientSize.Width - GroupBoxC1.Left
        GroupBoxC1.Height = TabControlPanel3.ClientSize.Height - GroupBoxC1.Top - 2
        '-------------------------------------------------------------------------------     
        ListView3.Width = GroupBoxC1.Width - 4
        ListView3.Height = GroupBoxC1.Height - 10
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub TabControl1_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo err_err
        ' Load can change the selected tab while controls are set up. The flag turns that event
        ' into a no-op, so no query runs before the form is ready.
        If m_blnIsFristRefresh Then Exit Sub
        '-------------------------------------------------------------------------------
        Button4.Enabled = False
        '-------------------------------------------------------------------------------
        Select Case TabControl1.SelectedTabIndex
            Case 0
                ' Button4 opens the selected order, so it is enabled only on tabs whose rows are
                ' orders (0 and 2). On the payment type tab it stays disabled from the line above.
                Button4.Enabled = True
                ' Each tab is queried lazily, the first time it is shown after a query; after that
                ' it keeps its contents.
                If TabControl1.Tabs(0).Tag = "" Then
                    RefreshItemList()
                End If
            Case 1
                ' Tab 1 is the payment type summary. Its rows are payment types, not orders, so
                ' nothing on it can be opened.
                If TabControl1.Tabs(1).Tag = "" Then
                    RefreshItemTJ()
                End If
            Case 2
                Button4.Enabled = True
                If TabControl1.Tabs(2).Tag = "" Then
                    RefreshItemListC()
                End If
        End Select
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub InitBasicItem()
        ' Fills the three filter combo boxes from one UNION query. RMID 1 rows are user names for
        ' ComboBox1. RMID 2 rows are basic items that go to ComboBox2 or ComboBox3 according to
        ' Item_Type.
        On Error GoTo err_err
        '-------------------------------------------------------------------------------
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ' "<所有>" is the no-filter entry. Every query builder skips the matching condition when the
        ' trimmed text equals it.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")
        '-------------------------------------------------------------------------------
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name,'' AS Item_Type FROM User_QuanXian a,User_Group b" & _
                " WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
        ' Basic items with an empty Chain_No are included for every chain. User groups with
        ' Chain_No '<所有>' are included the same way.
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,Item_Name,Item_Type FROM TR_Basic_Item WHERE (Item_Type='客源类型' OR Item_Type='预订方式') AND " & _
                "(Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        ' Sorting by RMID and then by name means each combo box lists its names in ascending
        ' order. UNION also drops identical rows, so a name repeated in the source appears once.
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        ' mds is emptied before it is replaced by the new result.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim l_int As Integer
                Dim l_intRowCount As Integer
                l_intRowCount = mds.Tables(0).Rows.Count
                If l_intRowCount > 0 Then
                    Dim l_intID As Integer
                    Dim l_strItemType As String
                    ' Each row goes to at most one combo box. A row whose RMID is null becomes 0
                    ' and matches neither branch, and a null name is never added.
                    For l_int = 0 To l_intRowCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("RMID")) Then
                            l_intID = CInt(mds.Tables(0).Rows(l_int).Item("RMID"))
                        Else
                            l_intID = 0
                        End If
                        '-------------------------------------------------------------------------------
                        If l_intID = 1 Then                         '用户名称
                            If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Item_Name")) Then
                                ' User names are trimmed before they are added. The queries later
                                ' compare this same trimmed text with ReckonMan.
                                ComboBox1.Items.Add(Trim(CStr(mds.Tables(0).Rows(l_int).Item("Item_Name"))))
                            End If
                        ElseIf l_intID = 2 Then
                            If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Item_Type")) Then
                                l_strItemType = Trim(CStr(mds.Tables(0).Rows(l_int).Item("Item_Type")))
                            Else
                                l_strItemType = ""
                            End If
                            
                            ' Any RMID 2 row that is not 客源类型 goes to the booking-type box. The
                            ' query returns only 客源类型 and 预订方式.
                            If l_strItemType = "客源类型" Then
                                If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Item_Name")) Then
                                    ComboBox2.Items.Add(Trim(CStr(mds.Tables(0).Rows(l_int).Item("Item_Name"))))
                                End If
                            Else
                                If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Item_Name")) Then
                                    ComboBox3.Items.Add(Trim(CStr(mds.Tables(0).Rows(l_int).Item("Item_Name"))))
                                End If
                            End If
                        End If
                    Next
                End If
            End If

            ' The result is cleared once it has been read. The combo boxes keep their own copies
            ' of the names.
            mds.Clear()
        End If
        '-------------------------------------------------------------------------------
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '------------------------------------------------------------------------------- 
    Private Sub RefreshItemList()                            '首先刷新客源名称
        ' Any runtime error jumps to err_err and is cleared. A failing query therefore leaves the
        ' list empty and the tab marked for a fresh query.
        On Error GoTo err_err
        Dim l_strOrderNo As String
        Dim l_datReckonTime As Date

        ' l_fltValue and l_fltPayFor receive each order's sums from GetOrderValueBill. The two
        ' l_sum values add them up for the 合计 row.
        Dim l_fltValue As Double, l_fltPayFor As Double
        Dim l_sum_fltValue As Double = 0
        Dim l_sum_fltPayFor As Double = 0
        '-------------------------------------------------------------------------------
        Dim l_int As Integer
        ' The selected row's index from before the refresh. It is reselected by position at the
        ' end, so after a filter change the same index may hold a different order.
        Dim l_intSelect As Integer = 0
        Dim l_intRowCount As Integer
        Dim l_lstViewItm As ListViewItem
        '-------------------------------------------------------------------------------
        If ListView1.SelectedItems.Count > 0 Then
            l_intSelect = ListView1.SelectedItems(0).Index
        End If
        '-------------------------------------------------------------------------------
        ListView1.Items.Clear()
        TabControl1.Tabs(0).Tag = "1"               '设置首此刷新
        '-------------------------------------------------------------------------------
        Dim l_strTmpSql As String
        Dim l_strKeyNo As String
        ' This query sums the consume lines per order for the amount columns. The query built in
        ' sqlstr below supplies the order header fields. The two result sets are matched by order
        ' number in GetOrderValueBill.
        l_strTmpSql = "SELECT a.Order_No,SUM(a.Item_Value)AS SumValue" & _
                    ",SUM(a.PayFor_Value)AS SumPayFor" & _
                    " FROM TR_Consume_List a,TR_Order_Inform b" & _
                    " WHERE a.Order_No=b.Order_No AND b.Order_State=3"
        '-------------------------------------------------------------------------------
        l_strTmpSql = l_strTmpSql & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                " AND b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                "' AND b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' Each combo box filter uses the trimmed text with single quotes doubled, so a name that
        ' contains ' still forms one SQL string literal.
        If Trim(ComboBox2.Text) <> "<所有>" Then
            l_strTmpSql = l_strTmpSql & " AND b.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        ' ComboBox1 holds user names, and its filter compares them with ReckonMan.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            l_strTmpSql = l_strTmpSql & " AND b.ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Book_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If CheckBox1.Checked Then sqlstr = sqlstr & " AND b.InvoiceFlg=1"
        If CheckBox2.Checked Then sqlstr = sqlstr & " AND b.intVIPCity=1"
        '-------------------------------------------------------------------------------
        l_strKeyNo = Replace(Trim(TextBox1.Text), "'", "''")
        If Len(l_strKeyNo) > 0 Then
            ' The keyword matches order number, member number and agreement number exactly. It
            ' matches room, payment text and guest name as a substring.
            l_strTmpSql = l_strTmpSql & " AND (b.Order_No='" & l_strKeyNo & _
                "' OR b.RoomNoTemp LIKE '%" & l_strKeyNo & _
                "%' OR b.PayForTypeTemp LIKE '%" & l_strKeyNo & _
                "%' OR b.Custom_Name LIKE '%" & l_strKeyNo & "%'"
            l_strTmpSql = l_strTmpSql & " OR b.Vip_SubNo='" & l_strKeyNo & "'" & _
                " OR b.Custom_No='" & l_strKeyNo & "')"
        End If
        '-------------------------------------------------------------------------------
        l_strTmpSql = l_strTmpSql & " GROUP BY a.Order_No ORDER BY a.Order_No ASC"
        '-------------------------------------------------------------------------------
        sqlstr = "SELECT Order_No,ReckonTime,ReckonMan,Custom_Type,Custom_Name,InvoiceFlg,PayForTypeTemp" & _
                ",Vip_SubNo,Custom_No,RoomNoTemp" & _
                " FROM TR_Order_Inform" & _
                " WHERE Order_State=3" & _
                " AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                " AND ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                "' AND ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' The list's rows come from this header query on TR_Order_Inform alone. The sums come from
        ' the separate grouped query in l_strTmpSql, which is looked up per order.
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND Book_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        ' The InvoiceFlg and intVIPCity conditions are added only when their check boxes are
        ' ticked. An unticked box means no condition, not a test for 0.
        If CheckBox1.Checked Then sqlstr = sqlstr & " AND InvoiceFlg=1"
        If CheckBox2.Checked Then sqlstr = sqlstr & " AND intVIPCity=1"
        l_strKeyNo = Replace(Trim(TextBox1.Text), "'", "''")
        If Len(l_strKeyNo) > 0 Then
            sqlstr = sqlstr & " AND (Order_No='" & l_strKeyNo & _
                "' OR RoomNoTemp LIKE '%" & l_strKeyNo & _
                "%' OR PayForTypeTemp LIKE '%" & l_strKeyNo & _
                "%' OR Custom_Name LIKE '%" & l_strKeyNo & "%'"
            sqlstr = sqlstr & " OR Vip_SubNo='" & l_strKeyNo & "'" & _
                " OR Custom_No='" & l_strKeyNo & "')"
        End If
        '-------------------------------------------------------------------------------
        sqlstr = sqlstr & " ORDER BY Order_No ASC"
        '-------------------------------------------------------------------------------
        If Not mds Is Nothing Then mds.Clear()
        ' The previous sum set is emptied before it is replaced.
        If Not m_Rst Is Nothing Then
            m_Rst.Clear()
        End If
        ' Header rows drive the loop. Sum rows are read only through GetOrderValueBill, so a sum
        ' row whose order has no header row is simply never read.
        mds = GetDateSet(sqlstr, True, False)
        ' m_Rst must be loaded before the loop, because GetOrderValueBill reads and consumes its
        ' rows.
        m_Rst = GetDateSet(l_strTmpSql, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_intRowCount = mds.Tables(0).Rows.Count
                ' With zero header rows nothing is added, not even the 合计 row, and the list stays
                ' empty.
                If l_intRowCount > 0 Then
                    l_intRowCount = l_intRowCount - 1
                    ' One list row is built per header row. A null Order_No gives a blank key,
                    ' which matches a sum row only if that row's number is also null or blank.
                    For l_int = 0 To l_intRowCount
                        l_lstViewItm = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Order_No")) Then
                            l_strOrderNo = Trim(CStr(mds.Tables(0).Rows(l_int).Item("Order_No")))
                            l_lstViewItm.Text = l_strOrderNo
                        Else
                            l_strOrderNo = ""
                            l_lstViewItm.Text = " "
                        End If
                        ' ReckonTime is shown in the same yyyy-MM-dd HH:mm:ss format that the
                        ' range conditions use.
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("ReckonTime")) Then
                            l_datReckonTime = CDate(mds.Tables(0).Rows(l_int).Item("ReckonTime"))
                            l_lstViewItm.SubItems.Add(l_datReckonTime.ToString("yyyy-MM-dd HH:mm:ss"))
                        Else
                            l_lstViewItm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("ReckonMan")) Then
                            l_lstViewItm.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(l_int).Item("ReckonMan"))))
                        Else
                            l_lstViewItm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Custom_Type")) Then
                            l_lstViewItm.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(l_int).Item("Custom_Type"))))
                        Else
                            l_lstViewItm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Custom_Name")) Then
                            ' The name shown is whatever main_ParamList.CreateGuestInformPSW
                            ' returns for 0 and the trimmed name. A null name is shown blank.
                            l_strKeyNo = Trim(CStr(mds.Tables(0).Rows(l_int).Item("Custom_Name")))
                            l_strKeyNo = main_ParamList.CreateGuestInformPSW(0, l_strKeyNo)
                            l_lstViewItm.SubItems.Add(l_strKeyNo)
                        Else
                            l_lstViewItm.SubItems.Add(" ")
                        End If
                        '-------------------------------------------------------------------------------
                        If GetOrderValueBill(l_strOrderNo, l_fltValue, l_fltPayFor) Then
                            ' An amount of 0 is shown blank rather than as "0".
                            If l_fltValue = 0 Then
                                l_lstViewItm.SubItems.Add(" ")
                            Else
                                ' A nonzero amount, negative ones included, is shown as default
                                ' Double text such as 120.5.
                                l_lstViewItm.SubItems.Add(Trim(l_fltValue.ToString))
                            End If
                            If l_fltPayFor = 0 Then
                                l_lstViewItm.SubItems.Add(" ")
                            Else
                                l_lstViewItm.SubItems.Add(Trim(l_fltPayFor.ToString))
                            End If
                            l_sum_fltValue = l_sum_fltValue + l_fltValue
                            l_sum_fltPayFor = l_sum_fltPayFor + l_fltPayFor
                        Else
                            l_lstViewItm.SubItems.Add(" ")
                            l_lstViewItm.SubItems.Add(" ")
                        End If
                        '-------------------------------------------------------------------------------
                        l_strKeyNo = " "
                        ' InvoiceFlg is compared late-bound. Any value above 0 shows a check mark,
                        ' and 0 or null shows blank.
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("InvoiceFlg")) AndAlso mds.Tables(0).Rows(l_int).Item("InvoiceFlg") > 0 Then
                            l_strKeyNo = "√"
                        End If
                        l_lstViewItm.SubItems.Add(l_strKeyNo)
                        '-------------------------------------------------------------------------------
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("PayForTypeTemp")) Then
                            l_lstViewItm.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(l_int).Item("PayForTypeTemp"))))
                        Else
                            l_lstViewItm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Vip_SubNo")) Then
                            l_lstViewItm.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(l_int).Item("Vip_SubNo"))))
                        Else
                            l_lstViewItm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Custom_No")) Then
                            l_lstViewItm.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(l_int).Item("Custom_No"))))
                        Else
                            l_lstViewItm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("RoomNoTemp")) Then
                            l_lstViewItm.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(l_int).Item("RoomNoTemp"))))
                        Else
                            l_lstViewItm.SubItems.Add(" ")
                        End If
                        ' Subitems 5 and 6 are the two amount columns. Their own back color shows
                        ' only because UseItemStyleForSubItems is set to False.
                        l_lstViewItm.SubItems(5).BackColor = Color.Linen
                        l_lstViewItm.SubItems(6).BackColor = Color.Linen
                        l_lstViewItm.UseItemStyleForSubItems = False
                        ListView1.Items.Add(l_lstViewItm)
                        
                    Next
                    
                    ' The 合计 row fills the same 12 cells as an order row: its text, blanks at
                    ' indices 1 to 4, the two sums at 5 and 6, and blanks at 7 to 11.
                    l_lstViewItm = New ListViewItem
                    l_lstViewItm.Text = "合计:"
                    l_lstViewItm.SubItems.Add(" ")
                    l_lstViewItm.SubItems.Add(" ")
                    l_lstViewItm.SubItems.Add(" ")
                    l_lstViewItm.SubItems.Add(" ")
                    ' Only the totals are rounded to 2 places; the per-order values are shown as
                    ' returned.
                    l_lstViewItm.SubItems.Add(Trim(Math.Round(l_sum_fltValue, 2).ToString))
                    l_lstViewItm.SubItems.Add(Trim(Math.Round(l_sum_fltPayFor, 2).ToString))
                    l_lstViewItm.SubItems.Add(" ")
                    l_lstViewItm.SubItems.Add(" ")
                    l_lstViewItm.SubItems.Add(" ")
                    l_lstViewItm.SubItems.Add(" ")
                    l_lstViewItm.SubItems.Add(" ")
                    ' With UseItemStyleForSubItems True, the MistyRose back color covers every
                    ' cell of the 合计 row.
                    l_lstViewItm.UseItemStyleForSubItems = True
                    l_lstViewItm.BackColor = Color.MistyRose
                    ListView1.Items.Add(l_lstViewItm)
                End If
            End If
            mds.Clear()
        End If
        '-------------------------------------------------------------------------------
        If ListView1.Items.Count > l_intSelect Then
            ' Reselects the earlier index only if it is still in range. For example, index 5 with
            ' only 3 rows selects nothing. The 合计 row counts as a row here.
            ListView1.Items(l_intSelect).Selected = True
        End If
        '-------------------------------------------------------------------------------
        Exit Sub
err_err:
        Err.Clear()
        ListView1.Items.Clear()
        TabControl1.Tabs(0).Tag = ""
    End Sub
    '-------------------------------------------------------------------------------
    Private Function GetOrderValueBill(ByVal p_strOrderNo As String, ByRef p_fltValue As Double, ByRef p_fltPayFor As Double) As Boolean
        On Error GoTo err_err
        ' Returns False, with both amounts 0, when m_Rst holds no row for the order. The caller
        ' then shows both amount columns blank and leaves that order out of the totals.
        GetOrderValueBill = False
        '-------------------------------------------------------------------------------
        p_fltValue = 0 : p_fltPayFor = 0
        If Not m_Rst Is Nothing AndAlso m_Rst.Tables.Count > 0 AndAlso m_Rst.Tables(0).Rows.Count > 0 Then
            Dim l_int As Integer
            Dim l_intRowCount As Integer
            Dim l_strOrderNo As String
            l_intRowCount = m_Rst.Tables(0).Rows.Count
            ' Linear scan over the remaining sum rows, comparing trimmed order numbers with the
            ' number passed in, which the caller has already trimmed.
            For l_int = 0 To l_intRowCount - 1
                If Not IsDBNull(m_Rst.Tables(0).Rows(l_int).Item("Order_No")) Then
                    l_strOrderNo = Trim(CStr(m_Rst.Tables(0).Rows(l_int).Item("Order_No")))
                Else
                    l_strOrderNo = ""
                End If
                If l_strOrderNo = p_strOrderNo Then
                    If Not IsDBNull(m_Rst.Tables(0).Rows(l_int).Item("SumValue")) Then
                        p_fltValue = CDbl(m_Rst.Tables(0).Rows(l_int).Item("SumValue"))
                    Else
                        p_fltValue = 0
                    End If
                    If Not IsDBNull(m_Rst.Tables(0).Rows(l_int).Item("SumPayFor")) Then
                        p_fltPayFor = CDbl(m_Rst.Tables(0).Rows(l_int).Item("SumPayFor"))
                    Else
                        p_fltPayFor = 0
                    End If
                    '-------------------------------------------------------------------------------
                    m_Rst.Tables(0).Rows.RemoveAt(l_int)
                    Return True
                End If
            Next
        End If
        Exit Function
err_err:
        Err.Clear()
        Exit Function
    End Function
    '-------------------------------------------------------------------------------
    Private Sub RefreshItemTJ()
        ' The payment totals are grouped by payment type over consume lines with a nonzero
        ' payment. Here the keyword is matched against the consume lines, not the order header.
        On Error GoTo err_err
        ' l_sum adds up each group's sum for the 合计 row. A group whose sum is null adds nothing
        ' and shows blank.
        Dim l_fltPayFor As Double, l_sum As Double = 0
        '-------------------------------------------------------------------------------
        Dim l_int As Integer
        Dim l_intSelect As Integer = 0
        Dim l_intRowCount As Integer
        Dim l_lstViewItm As ListViewItem
        '-------------------------------------------------------------------------------
        If ListView2.SelectedItems.Count > 0 Then
            l_intSelect = ListView2.SelectedItems(0).Index
        End If
        '-------------------------------------------------------------------------------
        ListView2.Items.Clear()
        TabControl1.Tabs(1).Tag = "1"               '设置首此刷新
        '-------------------------------------------------------------------------------
        sqlstr = "SELECT a.PayFor_Type,SUM(a.PayFor_Value)AS SumPayFor" & _
                " FROM TR_Consume_List a,TR_Order_Inform b"
        ' The a.PayFor_Value<>0 condition drops consume lines with no payment, so charge-only
        ' lines never form a payment type group.
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                " AND a.PayFor_Value<>0" & _
                " AND b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                "' AND b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Book_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If CheckBox1.Checked Then sqlstr = sqlstr & " AND b.InvoiceFlg=1"
        If CheckBox2.Checked Then sqlstr = sqlstr & " AND b.intVIPCity=1"
        '-------------------------------------------------------------------------------
        Dim l_strKeyNo As String
        l_strKeyNo = Replace(Trim(TextBox1.Text), "'", "''")
        ' For consume lines, Order_No, Room_No and PayFor_Type must equal the keyword, Item_Name
        ' must start with it, and Item_Spell or Remarks must contain it. For example, keyword ab
        ' matches an Item_Name of abc but not cab.
        If Len(l_strKeyNo) > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & l_strKeyNo & _
                "' OR a.Room_No='" & l_strKeyNo & _
                "' OR a.PayFor_Type='" & l_strKeyNo & _
                "' OR a.Item_Name LIKE '" & l_strKeyNo & _
                "%' OR a.Item_Spell LIKE '%" & l_strKeyNo & _
                "%' OR a.Remarks LIKE '%" & l_strKeyNo & "%')"
        End If
        '-------------------------------------------------------------------------------
        sqlstr = sqlstr & " GROUP BY a.PayFor_Type ORDER BY a.PayFor_Type ASC"
        '-------------------------------------------------------------------------------
        If Not mds Is Nothing Then mds.Clear()
        ' One row comes back per PayFor_Type. Lines with a null type form one group of their own,
        ' shown with a blank label.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_intRowCount = mds.Tables(0).Rows.Count
                If l_intRowCount > 0 Then
                    l_intRowCount = l_intRowCount - 1
                    For l_int = 0 To l_intRowCount
                        l_lstViewItm = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("PayFor_Type")) Then
                            l_lstViewItm.Text = Trim(CStr(mds.Tables(0).Rows(l_int).Item("PayFor_Type")))
                        Else
                            l_lstViewItm.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("SumPayFor")) Then
                            l_fltPayFor = CDbl(mds.Tables(0).Rows(l_int).Item("SumPayFor"))
                            l_sum = l_sum + l_fltPayFor
                            l_lstViewItm.SubItems.Add(Trim(l_fltPayFor.ToString))
                        Else
                            l_lstViewItm.SubItems.Add(" ")
                        End If
                        ListView2.Items.Add(l_lstViewItm)
                    Next

                    ' The 合计 row is added only when at least one group came back. An empty result
                    ' leaves the list empty.
                    l_lstViewItm = New ListViewItem
                    l_lstViewItm.Text = "合计:"
                    ' The grand total is rounded to 2 places; the per-type rows are shown as
                    ' summed.
                    l_lstViewItm.SubItems.Add(Trim(Math.Round(l_sum, 2).ToString))

                    l_lstViewItm.UseItemStyleForSubItems = True
                    l_lstViewItm.BackColor = Color.MistyRose
                    ListView2.Items.Add(l_lstViewItm)
                End If
            End If
            mds.Clear()
        End If
        '-------------------------------------------------------------------------------
        If ListView2.Items.Count > l_intSelect Then
            ListView2.Items(l_intSelect).Selected = True
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub RefreshListView()
        ' Rebuilds the cross-tab's columns in this order: 单号, one column per charge type (MyID 1),
        ' then 合计 and one column per payment type (MyID 2), then three text columns. Each column's
        ' Tag records its kind, and GetColIndex reads it.
        On Error GoTo err_err
        Dim l_strMyID As String
        Dim l_intMyID As Integer                    '动态标题产生相关
        Dim l_intLastMyID As Integer
        '-------------------------------------------------------------------------------
        l_intLastMyID = 0
        '-------------------------------------------------------------------------------
        ListView3.Columns.Clear()
        ListView3.Columns.Add("单号", 106, HorizontalAlignment.Left)
        ListView3.Columns(0).Tag = ""
        ' ListView3.Tag starts at "0", which means there is no 合计 column. It is set to the 合计
        ' index only if at least one payment type appears.
        ListView3.Tag = "0"
        '-------------------------------------------------------------------------------
        sqlstr = "SELECT DISTINCT a.Item_Type,1 AS MyID FROM TR_Consume_List a" & _
            ",TR_Order_Inform b WHERE a.Order_No=b.Order_No" & _
            " And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' Charge types come only from lines with a nonzero Item_Value, and payment types only from
        ' lines with a nonzero PayFor_Value. RefreshItemListC applies the same tests and filters,
        ' so each type it writes has a column built here.
        sqlstr = sqlstr & " And b.Order_State=3 And a.Item_Value<>0" & _
            " AND b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
            "' AND b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        '-------------------------------------------------------------------------------
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Book_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If CheckBox1.Checked Then sqlstr = sqlstr & " AND b.InvoiceFlg=1"
        If CheckBox2.Checked Then sqlstr = sqlstr & " AND b.intVIPCity=1"
        '-------------------------------------------------------------------------------
        Dim l_strKeyNo As String
        l_strKeyNo = Replace(Trim(TextBox1.Text), "'", "''")
        If Len(l_strKeyNo) > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & l_strKeyNo & _
                "' OR a.Room_No='" & l_strKeyNo & _
                "' OR a.PayFor_Type='" & l_strKeyNo & _
                "' OR a.Item_Name LIKE '" & l_strKeyNo & _
                "%' OR a.Item_Spell LIKE '%" & l_strKeyNo & _
                "%' OR a.Remarks LIKE '%" & l_strKeyNo & "%')"
        End If
        ' UNION merges identical (type, MyID) pairs. A name used both as a charge type and as a
        ' payment type stays as two rows, one per MyID, and so gets two columns.
        sqlstr = sqlstr & " union SELECT DISTINCT a.PayFor_Type AS Item_Type,2 AS MyID FROM TR_Consume_List a" & _
            ",TR_Order_Inform b WHERE a.Order_No=b.Order_No" & _
            " And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " And b.Order_State=3 And a.PayFor_Value<>0" & _
           " AND b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
          "' AND b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        '-------------------------------------------------------------------------------
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Book_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If CheckBox1.Checked Then sqlstr = sqlstr & " AND b.InvoiceFlg=1"
        If CheckBox2.Checked Then sqlstr = sqlstr & " AND b.intVIPCity=1"
        '-------------------------------------------------------------------------------
        l_strKeyNo = Replace(Trim(TextBox1.Text), "'", "''")
        If Len(l_strKeyNo) > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & l_strKeyNo & _
                "' OR a.Room_No='" & l_strKeyNo & _
                "' OR a.PayFor_Type='" & l_strKeyNo & _
                "' OR a.Item_Name LIKE '" & l_strKeyNo & _
                "%' OR a.Item_Spell LIKE '%" & l_strKeyNo & _
                "%' OR a.Remarks LIKE '%" & l_strKeyNo & "%')"
        End If
        ' Only MyID is sorted, so all charge columns come before all payment columns. The order of
        ' names within each group is left to the database.
        sqlstr = sqlstr & " Order By MyID ASC"
        '-------------------------------------------------------------------------------
        Dim l_int As Integer
        Dim l_intRowCount As Integer
        Dim l_intWidth As Integer
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_intRowCount = mds.Tables(0).Rows.Count
                If l_intRowCount > 0 Then
                    For l_int = 0 To l_intRowCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Item_Type")) Then
                            l_strMyID = Trim(CStr(mds.Tables(0).Rows(l_int).Item("Item_Type")))
                        Else
                            l_strMyID = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("MyID")) Then
                            l_intMyID = mds.Tables(0).Rows(l_int).Item("MyID")
                        Else
                            l_intMyID = 0
                        End If
                        ' The first MyID 2 row marks the start of the payment types. A 合计 column
                        ' is inserted before it, and its index is stored in ListView3.Tag. The
                        ' UNION is ordered by MyID, which makes this switch happen exactly once.
                        If l_intLastMyID < 2 And l_intMyID = 2 Then
                            ' For example, rows arriving as A/1, B/1, P/2 build the columns 单号, A,
                            ' B, 合计, P, and ListView3.Tag becomes "3".
                            ListView3.Columns.Add("合计", 80, HorizontalAlignment.Right)
                            ListView3.Columns(ListView3.Columns.Count - 1).Tag = "0"
                            ListView3.Tag = Trim((ListView3.Columns.Count - 1).ToString)
                        End If
                        '-------------------------------------------------------------------------------
                        If l_strMyID.Length > 4 Then
                            ' The width is 14 pixels per character for names longer than 4
                            ' characters, and 70 otherwise. A 6-character name gets 84 pixels, and
                            ' a 4-character name gets 70.
                            l_intWidth = l_strMyID.Length * 14
                        Else
                            l_intWidth = 70
                        End If
                        l_intLastMyID = l_intMyID

                        ListView3.Columns.Add(l_strMyID, l_intWidth, HorizontalAlignment.Right)
                        ' The MyID tag lets GetColIndex tell a charge column from a payment column
                        ' of the same name.
                        ListView3.Columns(ListView3.Columns.Count - 1).Tag = Trim(l_intMyID.ToString)
                    Next
                End If
            End If
            mds.Clear()
        End If
        '-------------------------------------------------------------------------------
        ListView3.Columns.Add("宾客名称", 100, HorizontalAlignment.Left)
        ' The three text columns always end the list and have empty Tags. RefreshItemListC
        ' addresses them by their position from the end, as Count-3, Count-2 and Count-1.
        ListView3.Columns(ListView3.Columns.Count - 1).Tag = ""
        ListView3.Columns.Add("备注", 180, HorizontalAlignment.Left)
        ListView3.Columns(ListView3.Columns.Count - 1).Tag = ""

        ListView3.Columns.Add("房号", 200, HorizontalAlignment.Left)
        ListView3.Columns(ListView3.Columns.Count - 1).Tag = ""
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub RefreshItemListC()
        On Error GoTo err_err
        ' The columns are rebuilt on every refresh, because the charge and payment types vary with
        ' the date range and filters.
        RefreshListView()
        '-------------------------------------------------------------------------------
        Dim l_int As Integer
        Dim l_intCol As Integer
        Dim l_intMaxRow As Integer              '最大行号
        Dim l_intMaxCol As Integer              '最大列数
        Dim l_intIndex As Integer               '当前选中索引
        Dim l_lstViewItm As ListViewItem
        '-------------------------------------------------------------------------------
        Dim l_intRowCount As Integer            '总行数
        Dim l_intColCount As Integer            '总列数
        Dim l_intCurRow As Integer              '当前行号
        Dim l_intCurCol As Integer              '当前列号
        Dim l_intAddHJCount As Integer          '合计项数
        '-------------------------------------------------------------------------------
        Dim l_fltTmpValue As Double             '添加值
        Dim l_fltZJ As Double = 0
        Dim l_fltZJa As Double = 0
        Dim l_fltZJb As Double = 0
        ' The grid has a fixed head column, the charge type columns tagged "1", then (only if
        ' payment types exist) a 合计 column tagged "0", the payment type columns tagged "2", and
        ' three text columns at the end. The loops below index these columns by position, so that
        ' layout must hold.
        Dim l_fltColZJ() As Object
        '-------------------------------------------------------------------------------
        Dim l_strCurOrderNo As String
        Dim l_strItemName As String
        Dim l_strOrderNo As String
        Dim l_strCustomNo As String
        Dim l_strCompany As String
        Dim l_strRoomNo As String
        '-------------------------------------------------------------------------------
        l_intColCount = ListView3.Columns.Count - 3
        ' ListView3.Tag holds the index of the 合计 column, set in RefreshListView. It stays "0"
        ' when no payment type columns were added, and then the subtotal pass below is skipped.
        l_intAddHJCount = main_ParamList.StringToLong(ListView3.Tag)
        ' The per-column totals array runs from index 0 to Count-3 and is zeroed. Column c's total
        ' is kept at index c-1.
        ReDim l_fltColZJ(ListView3.Columns.Count - 3)
        For l_int = 0 To l_intColCount
            l_fltColZJ(l_int) = 0
            '-------------------------------------------------------------------------------
        Next
        '-------------------------------------------------------------------------------
        l_strCurOrderNo = ""
        l_intMaxRow = ListView3.Columns.Count
        ' l_intMaxCol is the full column count. Each new row gets Count-1 blank cells, so indices
        ' 0 to Count-1 all exist before any cell is written.
        l_intMaxCol = ListView3.Columns.Count
        l_intIndex = 0
        If ListView3.SelectedItems.Count > 0 Then
            l_intIndex = ListView3.SelectedItems(0).Index
        End If
        '-------------------------------------------------------------------------------
        ListView3.Items.Clear()
        TabControl1.Tabs(2).Tag = "1"               '设置首此刷新
        '-------------------------------------------------------------------------------
        sqlstr = "SELECT Order_No,MyID,Item_Type,SumValue,SumPayFor From ("
        sqlstr = sqlstr & "SELECT a.Order_No,1 AS MyID,a.Item_Type" & _
            ",SUM(Item_Value)AS SumValue,0 AS SumPayFor" & _
            " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No" & _
            " And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' These conditions match those in RefreshListView. If the two ever differ, a type could
        ' come back here without a column, and GetColIndex would find none.
        sqlstr = sqlstr & " And b.Order_State=3 And a.Item_Value<>0" & _
            " AND b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
            "' AND b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        '-------------------------------------------------------------------------------
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Book_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If CheckBox1.Checked Then sqlstr = sqlstr & " AND b.InvoiceFlg=1"
        If CheckBox2.Checked Then sqlstr = sqlstr & " AND b.intVIPCity=1"
        '-------------------------------------------------------------------------------
        Dim l_strKeyNo As String
        l_strKeyNo = Replace(Trim(TextBox1.Text), "'", "''")
        If Len(l_strKeyNo) > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & l_strKeyNo & _
                "' OR a.Room_No='" & l_strKeyNo & _
                "' OR a.PayFor_Type='" & l_strKeyNo & _
                "' OR a.Item_Name LIKE '" & l_strKeyNo & _
                "%' OR a.Item_Spell LIKE '%" & l_strKeyNo & _
                "%' OR a.Remarks LIKE '%" & l_strKeyNo & "%')"
        End If
        ' A plain UNION merges only identical rows. The two halves differ in MyID and each half is
        ' already grouped by order and type, so no amounts are merged away.
        sqlstr = sqlstr & " GROUP BY a.Order_No,a.Item_Type union "
        sqlstr = sqlstr & " SELECT a.Order_No,2 AS MyID,a.PayFor_Type AS Item_Type" & _
            ",0 AS SumValue,SUM(PayFor_Value)AS SumPayFor" & _
            " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No" & _
            " And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " And b.Order_State=3 And a.PayFor_Value<>0" & _
            " AND b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
            "' AND b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Book_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If CheckBox1.Checked Then sqlstr = sqlstr & " AND b.InvoiceFlg=1"
        If CheckBox2.Checked Then sqlstr = sqlstr & " AND b.intVIPCity=1"
        l_strKeyNo = Replace(Trim(TextBox1.Text), "'", "''")
        If Len(l_strKeyNo) > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & l_strKeyNo & _
                "' OR a.Room_No='" & l_strKeyNo & _
                "' OR a.PayFor_Type='" & l_strKeyNo & _
                "' OR a.Item_Name LIKE '" & l_strKeyNo & _
                "%' OR a.Item_Spell LIKE '%" & l_strKeyNo & _
                "%' OR a.Remarks LIKE '%" & l_strKeyNo & "%')"
        End If
        sqlstr = sqlstr & " GROUP BY a.Order_No,a.PayFor_Type"
        ' Rows come sorted by order number, so all rows of one order are next to each other. One
        ' grid row is opened each time the order number changes. Within an order, charge rows
        ' (MyID 1) come before payment rows (MyID 2).
        sqlstr = sqlstr & ") t Order By t.Order_No ASC,t.MyID ASC,t.Item_Type ASC"
        '-------------------------------------------------------------------------------
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_intRowCount = mds.Tables(0).Rows.Count
                If l_intRowCount > 0 Then
                    l_intRowCount = l_intRowCount - 1
                    ' Each result row fills one cell: the row of its order and the column of its
                    ' type and MyID.
                    For l_int = 0 To l_intRowCount
                        '-------------------------------------------------------------------------------
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Order_No")) Then
                            l_strOrderNo = Trim(CStr(mds.Tables(0).Rows(l_int).Item("Order_No")))
                        Else
                            l_strOrderNo = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Item_Type")) Then
                            l_strItemName = Trim(CStr(mds.Tables(0).Rows(l_int).Item("Item_Type")))
                        Else
                            l_strItemName = ""
                        End If

                        '-------------------------------------------------------------------------------
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("MyID")) Then
                            ' A null MyID becomes 0, and the row is then treated as a charge, with
                            ' its amount taken from SumValue.
                            l_intCol = mds.Tables(0).Rows(l_int).Item("MyID")
                        Else
                            l_intCol = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("SumValue")) Then
                            l_fltZJb = CDbl(mds.Tables(0).Rows(l_int).Item("SumValue"))
                        Else
                            l_fltZJb = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("SumPayFor")) Then
                            l_fltZJa = CDbl(mds.Tables(0).Rows(l_int).Item("SumPayFor"))
                        Else
                            l_fltZJa = 0
                        End If
                        '---------------------------------------------------------------------------------------------------
                        If l_strCurOrderNo <> l_strOrderNo Then
                            ' l_strCurOrderNo starts as "", so the first result row opens a grid
                            ' row unless its order number is null or blank.
                            l_lstViewItm = New ListViewItem
                            l_lstViewItm.Text = Trim(l_strOrderNo)
                            ' Blank cells are added for indices 1 to Count-1, so any column index
                            ' written later already exists.
                            For l_intCurCol = 1 To l_intMaxCol - 1
                                l_lstViewItm.SubItems.Add(" ")
                            Next
                            l_lstViewItm.UseItemStyleForSubItems = False
                            ListView3.Items.Add(l_lstViewItm)

                            ' l_intCurRow is one-based (the item count just after Add), which is
                            ' why the writes below use l_intCurRow - 1.
                            l_intCurRow = ListView3.Items.Count
                        End If
                        ' Updated on every row, so that the following rows of the same order keep
                        ' writing into the grid row opened for it.
                        l_strCurOrderNo = l_strOrderNo
                        ' The column is matched on both name and MyID tag. This keeps a charge
                        ' type and a payment type with the same name in separate columns.
                        l_intCurCol = GetColIndex(l_strItemName, Trim(l_intCol.ToString))

                        ' A payment row carries its amount in SumPayFor; a charge row carries it
                        ' in SumValue. Each half of the union sets the other field to 0.
                        If l_intCol = 2 Then
                            ' Cell amounts are written unrounded, as default Double text.
                            ListView3.Items(l_intCurRow - 1).SubItems(l_intCurCol).Text = Trim(l_fltZJa.ToString)
                        Else
                            ListView3.Items(l_intCurRow - 1).SubItems(l_intCurCol).Text = Trim(l_fltZJb.ToString)
                        End If
                    Next
                    ' The 合计 row is added after all orders and starts blank. Its cells are filled
                    ' by the subtotal pass below only when a 合计 column exists. Otherwise it stays
                    ' blank.
                    l_lstViewItm = New ListViewItem
                    l_lstViewItm.Text = "合计:"
                    For l_intCurCol = 1 To l_intMaxCol - 1
                        l_lstViewItm.SubItems.Add(" ")
                    Next
                    l_lstViewItm.UseItemStyleForSubItems = True
                    l_lstViewItm.BackColor = Color.MistyRose
                    ListView3.Items.Add(l_lstViewItm)
                End If
            End If
            mds.Clear()
        End If
        '-------------------------------------------------------------------------------
        If l_intAddHJCount > 0 Then             '根据参数含义进行小计
            l_intRowCount = ListView3.Items.Count
            '-------------------------------------------------------------------------------
            For l_intCurRow = 0 To l_intRowCount - 1
                l_fltZJ = 0
                ' The charge columns are 1 up to, but not including, the 合计 column. For example,
                ' with charge columns 1–3 and 合计 at 4, the row subtotal adds columns 1, 2 and 3.
                For l_intCurCol = 1 To l_intAddHJCount - 1
                    l_fltTmpValue = main_ParamList.StringToDouble(ListView3.Items(l_intCurRow).SubItems(l_intCurCol).Text)
                    l_fltZJ = l_fltZJ + l_fltTmpValue
                Next
                '-------------------------------------------------------------------------------
                ListView3.Items(l_intCurRow).SubItems(l_intAddHJCount).Text = Trim(l_fltZJ.ToString)
                ' The subtotal is written before the column pass below reads this row, so the 合计
                ' column's total is the sum of the row subtotals. WhiteSmoke shows only on order
                ' rows, where item style is off.
                ListView3.Items(l_intCurRow).SubItems(l_intAddHJCount).BackColor = Color.WhiteSmoke
                '-------------------------------------------------------------------------------
                For l_intCurCol = 1 To l_intMaxCol - 3
                    l_fltTmpValue = main_ParamList.StringToDouble(ListView3.Items(l_intCurRow).SubItems(l_intCurCol).Text)
                    l_fltColZJ(l_intCurCol - 1) = l_fltColZJ(l_intCurCol - 1) + l_fltTmpValue
                Next
            Next
            '-------------------------------------------------------------------------------
            l_intRowCount = ListView3.Items.Count - 1
            '-------------------------------------------------------------------------------
            For l_intCurCol = 1 To l_intMaxCol - 3
                ' The last item is the 合计 row added above, and each column total is rounded to 2
                ' places there. For example, cells of 10.126 and 2 in one column give 12.13.
                ListView3.Items(l_intRowCount).SubItems(l_intCurCol).Text = Trim(Math.Round(l_fltColZJ(l_intCurCol - 1), 2).ToString)
            Next
        End If
        '-------------------------------------------------------------------------------
        sqlstr = "SELECT a.Order_No,b.Custom_Name,b.Custom_No,b.Custom_Company,b.RoomNoTemp FROM TR_Consume_List a,TR_Order_Inform b"
        ' This second pass fetches the guest name, customer number, company and room for each
        ' order, with the same filters as the grid. GROUP BY reduces the join with consume lines
        ' to one row per distinct combination.
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " And b.Order_State=3 AND b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
         "' AND b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Book_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If CheckBox1.Checked Then sqlstr = sqlstr & " AND b.InvoiceFlg=1"
        If CheckBox2.Checked Then sqlstr = sqlstr & " AND b.intVIPCity=1"
        l_strKeyNo = Replace(Trim(TextBox1.Text), "'", "''")
        If Len(l_strKeyNo) > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & l_strKeyNo & _
                "' OR a.Room_No='" & l_strKeyNo & _
                "' OR a.PayFor_Type='" & l_strKeyNo & _
                "' OR a.Item_Name LIKE '" & l_strKeyNo & _
                "%' OR a.Item_Spell LIKE '%" & l_strKeyNo & _
                "%' OR a.Remarks LIKE '%" & l_strKeyNo & "%')"
        End If
        ' Sorted by order number. An order whose header fields differ across rows would give
        ' several rows here, and the last one read wins in the grid.
        sqlstr = sqlstr & " GROUP BY a.Order_No,b.Custom_Name,b.Custom_No,b.Custom_Company,b.RoomNoTemp Order By a.Order_No ASC"
        '------------------------------------------------------------------------------
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_intRowCount = mds.Tables(0).Rows.Count
                If l_intRowCount > 0 Then
                    l_intRowCount = l_intRowCount - 1
                    For l_int = 0 To l_intRowCount
                        '-------------------------------------------------------------------------------
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Order_No")) Then
                            l_strCurOrderNo = Trim(CStr(mds.Tables(0).Rows(l_int).Item("Order_No")))
                        Else
                            l_strCurOrderNo = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Custom_Name")) Then
                            l_strItemName = Trim(CStr(mds.Tables(0).Rows(l_int).Item("Custom_Name")))
                        Else
                            l_strItemName = ""
                        End If
                        '-------------------------------------------------------------------------------
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Custom_No")) Then
                            l_strCustomNo = Trim(CStr(mds.Tables(0).Rows(l_int).Item("Custom_No")))
                        Else
                            l_strCustomNo = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Custom_Company")) Then
                            l_strCompany = Trim(CStr(mds.Tables(0).Rows(l_int).Item("Custom_Company")))
                        Else
                            l_strCompany = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("RoomNoTemp")) Then
                            l_strRoomNo = Trim(CStr(mds.Tables(0).Rows(l_int).Item("RoomNoTemp")))
                        Else
                            l_strRoomNo = ""
                        End If
                        '---------------------------------------------------------------------------------------------------
                        If l_strCustomNo.Length > 0 Then
                            ' The customer number and company are joined with "|". For example,
                            ' number N1 and company C1 give "N1|C1". If only one of them is
                            ' present, that one is used, and if neither is, the result is "".
                            If l_strCompany.Length > 0 Then
                                l_strCustomNo = l_strCustomNo & "|" & l_strCompany
                            End If
                        ElseIf l_strCompany.Length > 0 Then
                            l_strCustomNo = l_strCompany
                        End If
                        '---------------------------------------------------------------------------------------------------
                        l_intCurRow = GetRowIndex(l_strCurOrderNo)
                        ' Orders that have no grid row are skipped, because GetRowIndex returns 0
                        ' for them. This query has no nonzero amount test, so it can return such
                        ' orders.
                        If l_intCurRow > 0 Then
                            ' The name goes through the same CreateGuestInformPSW call with 0 that
                            ' the order list uses.
                            l_strItemName = main_ParamList.CreateGuestInformPSW(0, l_strItemName)
                            ' The three text columns are the last three, counted from the end of
                            ' the column list.
                            ListView3.Items(l_intCurRow - 1).SubItems(l_intMaxCol - 3).Text = l_strItemName
                            ListView3.Items(l_intCurRow - 1).SubItems(l_intMaxCol - 2).Text = Trim(l_strCustomNo)
                            ListView3.Items(l_intCurRow - 1).SubItems(l_intMaxCol - 1).Text = Trim(l_strRoomNo)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        '-------------------------------------------------------------------------------
        If ListView3.Items.Count > l_intIndex Then
            ListView3.Items(l_intIndex).Selected = True
        End If
        '-------------------------------------------------------------------------------
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Function GetRowIndex(ByVal p_strOrderNo As String) As Integer
        ' Searches the ListView3 rows in order by their trimmed text, and the first match wins.
        On Error GoTo err_err
        GetRowIndex = 0
        '-------------------------------------------------------------------------------
        Dim l_intRowCount As Integer
        Dim l_int As Integer
        Dim l_strOrderNo As String
        '-------------------------------------------------------------------------------
        l_intRowCount = ListView3.Items.Count
        For l_int = 0 To l_intRowCount - 1
            l_strOrderNo = Trim(ListView3.Items(l_int).Text)
            If l_strOrderNo = p_strOrderNo Then
                ' Returns a one-based row number, or 0 when not found.
                Return l_int + 1
            End If
        Next
        Exit Function
err_err:
        Err.Clear()
        Exit Function
    End Function
    '-------------------------------------------------------------------------------
    Private Function GetColIndex(ByVal p_strItemName As String, ByVal p_strMyID As String) As Integer
        ' A column matches only when its trimmed header text and its trimmed Tag both match. Text
        ' columns have Tag "" and 合计 has "0", so a row with MyID 1 or 2 can match only a type
        ' column.
        On Error GoTo err_err
        GetColIndex = 0
        '-------------------------------------------------------------------------------
        Dim l_intColCount As Integer
        Dim l_int As Integer
        Dim l_strOrderNo As String
        '-------------------------------------------------------------------------------
        l_intColCount = ListView3.Columns.Count
        ' Only columns 1 to Count-2 are searched, so the order number column is never matched.
        ' Returns 0 when no column matches.
        For l_int = 1 To l_intColCount - 2
            l_strOrderNo = Trim(ListView3.Columns(l_int).Text)
            ' For example, with the columns 单号, A(1), 合计(0), A(2) and three text columns, a
            ' payment row for A returns 3 and a charge row for A returns 1.
            If l_strOrderNo = p_strItemName Then
                If p_strMyID = Trim(CStr(ListView3.Columns(l_int).Tag)) Then
                    Return l_int
                End If
            End If
        Next
        Exit Function
err_err:
        Err.Clear()
        Exit Function
    End Function
    '-------------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_err
        ' All three tags are cleared so that the other tabs also re-query with the new filters
        ' when they are next shown. Only the visible tab is refreshed now.
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        '-------------------------------------------------------------------------------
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
                    RefreshItemListC()
                End If
        End Select
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closing raises FormClosing, which releases m_Rst.
        Me.Close()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Hands the visible list to frmListViewPrintSet, together with a title made of the form
        ' caption and the tab name and a subtitle built from the current filters.
        On Error GoTo err_err
        Dim objForm As New frmListViewPrintSet
        With objForm
            ' The subtitle records the date range, cashier, customer source and keyword in use, so
            ' the printout shows how it was filtered.
            .m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & _
                "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
                ", 收银员:" & Trim(ComboBox1.Text) & _
                ",客源类型:" & Trim(ComboBox2.Text) & _
                ", 查询内容:" & Trim(TextBox1.Text) & _
                ",打印:" & Trim(main_ParamList.m_strUserName) & _
                ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        End With
        '-------------------------------------------------------------------------------
        objForm.m_strReportTitle = Me.Text & "——" & TabControl1.SelectedTab.Text
        '-------------------------------------------------------------------------------
        Select Case TabControl1.SelectedTabIndex
            Case 0
                objForm.m_objListView = ListView1
            Case 1
                objForm.m_objListView = ListView2
            Case 2
                objForm.m_objListView = ListView3
            ' With no tab selected, no list is chosen and the dialog is not shown.
            Case Else
                Exit Sub
        End Select
        ' The dialog is modal, so the code below runs only after it closes.
        objForm.ShowDialog()
        '-------------------------------------------------------------------------------
        If objForm.m_blnSaveConfitFlag Then
            ' If the dialog reports a saved configuration, this list's header clickability is read
            ' again, just as ReSetListViewOrder does on load.
            If ReadReportConfigSub(objForm.m_objListView) Then
                objForm.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                objForm.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        objForm.Dispose()
        objForm = Nothing
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Opens the consume detail of the selected order through ShowOrderConsume. On the payment
        ' type tab it does nothing.
        On Error GoTo err_err
        Dim l_strOrderNo As String = ""
        Dim l_strShoufei As String
        l_strShoufei = "0"
        If TabControl1.SelectedTabIndex = 0 Then
            ' Nothing happens when the list is empty or no row is selected.
            If ListView1.Items.Count = 0 Then Exit Sub
            If ListView1.SelectedItems.Count = 0 Then Exit Sub
            ' The totals row is recognized by its text "合计:" and opens nothing.
            If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
            l_strOrderNo = Trim(ListView1.SelectedItems(0).Text)
            ' The order list never sets an item Tag, so this passes whatever Trim gives for an
            ' unset Tag.
            l_strShoufei = Trim(ListView1.SelectedItems(0).Tag)
            If l_strOrderNo.Length > 0 Then
                ShowOrderConsume(l_strOrderNo, l_strShoufei, False, False, Nothing, False)
            End If
        ElseIf TabControl1.SelectedTabIndex = 2 Then
            If ListView3.Items.Count = 0 Then Exit Sub
            If ListView3.SelectedItems.Count = 0 Then Exit Sub
            If Trim(ListView3.SelectedItems(0).Text) = "合计:" Then Exit Sub
            l_strOrderNo = Trim(ListView3.SelectedItems(0).Text)
            ' The cross-tab always passes "0" as the second argument.
            l_strShoufei = "0"
            If l_strOrderNo.Length > 0 Then
                ShowOrderConsume(l_strOrderNo, l_strShoufei, False, False, Nothing, False)
            End If
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick, ListView3.DoubleClick
        ' Double-clicking a row of the order list or of the cross-tab acts like Button4. The
        ' payment type list is not wired to this handler.
        Call Button4_Click(sender, e)
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        On Error GoTo err_err
        ' During load, filling the combo boxes would otherwise move focus to the keyword box.
        If m_blnIsFristRefresh Then Exit Sub
        ' Choosing a cashier or a customer type moves focus to the keyword box, where Enter runs
        ' the query. ComboBox3 is not wired to this handler.
        TextBox1.Focus()
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the keyword box runs the same query as 查 询.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_err
        ' When long ranges are not allowed, a start earlier than m_datReportServerDay has its date
        ' moved to that day and its time of day kept. Setting Value raises this handler again, but
        ' the new value no longer passes the test.
        If main_ParamList.m_blnReportFindLongDay = False Then               '两天以上的时间范围不自动加减天数
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------
End Class
