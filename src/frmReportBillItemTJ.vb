' Builds a consumption-item report window for the current chain with three views drawn from
' TR_Consume_List joined to TR_Order_Inform under the same time, operator, type, search, flag and
' floor filters: a detail list with optional per-group subtotals, a per-item quantity and value
' summary, and a per-type summary. Load fills the filter combo boxes, restores the checkbox and
' sort settings from main_ParamList and fills the detail tab. The other tabs are filled lazily the
' first time they are shown. Each tab's Tag records whether its list matches the current filters:
' "1" means loaded, an empty string means it must be rebuilt on next display, and the query button
' clears all three. Closing the form writes the checkbox, sort and subtotal settings back to
' main_ParamList.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar
Imports System.Windows.Forms
Imports DevComponents

Public Class frmReportBillItemTJ
    ''' <summary>
    ''' True from construction until the end of Load. While it is set, the tab-change, combo-change
    ''' and checkbox handlers return at once, so filling controls during Load triggers no refreshes,
    ''' no focus moves and no mutual unchecking of CheckBox0 and CheckBox1.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Server date read once at Load; only its date part is used, to anchor the default report
    ''' range.
    ''' </summary>
    Private m_datServerTime As Date
    ''' <summary>
    ''' Persists the filter checkboxes and sort settings when the window closes; any error while
    ''' saving is cleared and ignored.
    ''' </summary>
    Private Sub frmReportBillItemTJ_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo Err_
        Call SaveReportConfig()
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    Private Sub frmReportBillItemTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_
        m_datServerTime = mdlPublic.GetServerDate()
        ' The default range starts on the server's date at the time of day held in
        ' m_datNightCheckTime; the date and time are joined as text and parsed back with CDate.
        Dim datDay As DateTime = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & mdlPublic.main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        Me.DateTime1.Value = datDay
        ' 23.9999 hours is 23 h 59 min 59.64 s, so with a night-check time of 04:00:00 the range
        ' runs to 03:59:59.64 the next day. The queries format it to whole seconds, giving an
        ' inclusive end of 03:59:59, just short of the same time the next day.
        Me.DateTime2.Value = datDay.AddHours(23.9999)
        '读取配置
        Call ReadReportConfig()
        ' ReadReportConfig above runs while m_blnIsFristRefresh is still True, so the saved
        ' checkbox states are restored as stored, without their CheckedChanged handlers unchecking
        ' each other.
        Me.TextBox1.Text = ""
        ' The combo lists must be filled before the first query, because RefreshItemList reads its
        ' filters from the combo texts that InitBasicItem sets.
        Call InitBasicItem()
        Call RefreshItemList()
        ' Marks the detail tab as loaded and the two summary tabs as stale, so the summaries are
        ' queried only when their tab is first selected.
        Me.TabControl1.Tabs(0).Tag = "1"
        Me.TabControl1.Tabs(1).Tag = ""
        Me.TabControl1.Tabs(2).Tag = ""
        Call ReSetListViewOrder()
        ' Cleared last; from here on the change handlers react to user input.
        m_blnIsFristRefresh = False
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    '设置listview的标题点击排序
    Private Sub ReSetListViewOrder()
        '设置点击排序
        If mdlIniFile.ReadReportConfigSub(Me.ListView1) Then
            ' Header clicks are enabled for each list only when ReadReportConfigSub returns True
            ' for it. Button2_Click repeats the same check for one list after the print settings
            ' dialog saves changes.
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If mdlIniFile.ReadReportConfigSub(Me.ListView2) Then
            Me.ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If mdlIniFile.ReadReportConfigSub(Me.ListView3) Then
            Me.ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub
    ''' <summary>
    ''' The three column-click handlers pass the clicked column index to ListViewSetOrder for their
    ''' own list; any error raised there is cleared and the click is ignored.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Err_
        Call ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo Err_
        Call ListViewSetOrder(Me.ListView2, e.Column)
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo Err_
        Call ListViewSetOrder(Me.ListView3, e.Column)
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Stretches the tab control to the form's right and bottom edges from its current top-left
    ''' position, and keeps GroupBox1 as wide as the tabs.
    ''' </summary>
    Private Sub frmReportBillItemTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo Err_
        Me.TabControl1.Width = MyBase.ClientSize.Width - Me.TabControl1.Left
        Me.TabControl1.Height = MyBase.ClientSize.Height - Me.TabControl1.Top
        Me.GroupBox1.Width = Me.TabControl1.Width
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Each tab panel handler fits its group box to the panel, leaving 2 pixels at the bottom, and
    ''' sets the list view 4 pixels narrower and 10 pixels shorter than the box. The three handlers
    ''' differ only in which controls they size.
    ''' </summary>
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo Err_
        Me.GroupBoxA1.Width = Me.TabControlPanel1.ClientSize.Width - Me.GroupBoxA1.Left
        Me.GroupBoxA1.Height = Me.TabControlPanel1.ClientSize.Height - Me.GroupBoxA1.Top - 2

        Me.ListView1.Width = Me.GroupBoxA1.Width - 4
        Me.ListView1.Height = Me.GroupBoxA1.Height - 10
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo Err_
        Me.GroupBoxB1.Width = Me.TabControlPanel2.ClientSize.Width - Me.GroupBoxB1.Left
        Me.GroupBoxB1.Height = Me.TabControlPanel2.ClientSize.Height - Me.GroupBoxB1.Top - 2

        Me.ListView2.Width = Me.GroupBoxB1.Width - 4
        Me.ListView2.Height = Me.GroupBoxB1.Height - 10
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo Err_
        Me.GroupBoxC1.Width = Me.TabControlPanel3.ClientSize.Width - Me.GroupBoxC1.Left
        Me.GroupBoxC1.Height = Me.TabControlPanel3.ClientSize.Height - Me.GroupBoxC1.Top - 2

        Me.ListView3.Width = Me.GroupBoxC1.Width - 4
        Me.ListView3.Height = Me.GroupBoxC1.Height - 10
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo Err_
        ' Ignored during Load, so the tab setup there does not start queries.
        If m_blnIsFristRefresh Then Exit Sub
        ' The open-order button, sort combo and subtotal checkbox only affect the detail list, so
        ' they are disabled first and re-enabled only when tab 0 is shown.
        Me.Button4.Enabled = False
        Me.ComboBox6.Enabled = False
        Me.CheckBox5.Enabled = False
        Select Case Me.TabControl1.SelectedTabIndex
            Case 0
                Me.Button4.Enabled = True
                ' A tab is re-queried only when its Tag is empty, that is, when it has never been
                ' loaded or Button1 has cleared it since. Otherwise switching back keeps the
                ' earlier results.
                If Me.TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshItemList()
                End If
                Me.ComboBox6.Enabled = True
                Me.CheckBox5.Enabled = True
            Case 1
                If Me.TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshItemTJ()
                End If
            Case 2
                If Me.TabControl1.Tabs(2).Tag = "" Then
                    Call RefreshItemType()
                End If
        End Select
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills the operator, item type and floor combo boxes from one UNION query, sets the sort
    ''' combo's fixed choices, then restores the saved sort index and subtotal flag.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo Err_
        '录入基本项目
        Me.ComboBox1.Items.Add("<所有>")
        ' Each placeholder is added before the query results so it sits at index 0; the refresh
        ' routines compare the combo text with these exact placeholder strings.
        Me.ComboBox2.Items.Add("<所有>")
        Me.ComboBox4.Items.Add("<所有楼层>")
        ' The order of these choices matters: SaveReportConfig stores the SelectedIndex, and
        ' RefreshItemList matches the chosen text against these same labels.
        Me.ComboBox6.Items.Add("操作时间")
        Me.ComboBox6.Items.Add("账目名称")
        Me.ComboBox6.Items.Add("单号")
        Me.ComboBox6.Items.Add("房号")
        Me.ComboBox6.Items.Add("操作员")
        Me.ComboBox6.Items.Add("项目类型")

        ' RMID tags each row with the combo it belongs to. 1 marks operators of groups in the
        ' current chain or the <所有> chain, and 2 marks item types with DisGood=0 in the current
        ' chain or with a blank chain. 4 marks the distinct room floors of the chain's room types.
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,Item_Type AS Item_Name FROM TR_Item_Type WHERE DisGood=0 And (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        ' Floors are turned into trimmed text to share the Item_Name column. Being text, they sort
        ' as strings, so floor 10 is listed before floor 2.
        sqlstr = sqlstr & " UNION SELECT 4 AS RMID,RTRIM(LTRIM(STR(Room_Floor))) AS Item_Name FROM (SELECT DISTINCT Room_Floor FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "') t"

        ' Sorting on RMID first keeps each combo's rows together. UNION also drops repeated RMID
        ' and name pairs.
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        Dim intItemIndex As Integer
        Dim intIndex, intCount As Integer

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    For intItemIndex = 0 To intCount - 1
                        ' A null RMID becomes 0 and matches no combo, so that row is skipped; rows
                        ' with a null name are skipped as well.
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("RMID")) Then
                            intIndex = CInt(mds.Tables(0).Rows(intItemIndex)("RMID"))
                        Else
                            intIndex = 0
                        End If
                        If intIndex = 1 Then
                            If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Name")) Then
                                Me.ComboBox1.Items.Add(Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Item_Name"))))
                            End If
                        ElseIf intIndex = 2 Then
                            If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Name")) Then
                                Me.ComboBox2.Items.Add(Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Item_Name"))))
                            End If
                        ElseIf intIndex = 4 Then
                            If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Name")) Then
                                Me.ComboBox4.Items.Add(Trim(mds.Tables(0).Rows(intItemIndex)("Item_Name").ToString))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Every filter starts at its all-items placeholder, and the sort starts at 操作时间, the first
        ' choice.
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"
        Me.ComboBox4.Text = "<所有楼层>"
        Me.ComboBox6.Text = "操作时间"
        ' Slot 11 of m_intReportOrderByID holds the saved sort index. Only values from 1 to 9
        ' change the selection; 0 and anything else leave the default text.
        If main_ParamList.m_intReportOrderByID(11) > 0 And main_ParamList.m_intReportOrderByID(11) < 10 Then
            Me.ComboBox6.SelectedIndex = main_ParamList.m_intReportOrderByID(11)
        End If
        ' Slot 12 holds the subtotal flag; any positive value checks CheckBox5.
        If main_ParamList.m_intReportOrderByID(12) > 0 Then
            Me.CheckBox5.Checked = True
        Else
            Me.CheckBox5.Checked = False
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    '列表明细
    Private Sub RefreshItemList()
        ' Rebuilds the detail list with one row per consumption record that matches the filters,
        ' in the chosen order. An optional subtotal row follows each group of equal sort keys, and
        ' a grand total row closes the list.
        On Error GoTo Err_
        Dim intSelectIndex As Integer = 0
        Dim intFloor As Integer
        Dim strName, strTag As String
        Dim dbSumAmount, dbAmount As Double
        Dim lngCountOfRecord As Long
        Dim intOrderBy As Integer
        Dim dbSumCount, dbTotalAmount As Double

        ' 200 stands for all floors: the floor filter is added only for values below 200.
        intFloor = 200

        ' *+* marks that no group key has been seen yet. The first data row replaces it with its
        ' own key, so no subtotal is emitted before the first group.
        strTag = "*+*"
        strName = ""
        dbAmount = 0
        lngCountOfRecord = 0
        intOrderBy = 0
        dbSumCount = 0

        If Trim(Me.ComboBox4.Text) = "<所有楼层>" Then
            intFloor = 200
        Else
            ' A chosen floor is read from the combo text through main_ParamList.StringToLong and
            ' placed as a number in the SQL.
            intFloor = main_ParamList.StringToLong(Me.ComboBox4.Text)
        End If

        dbSumAmount = 0
        dbTotalAmount = 0

        ' The selected row's position is remembered before clearing, and the row at the same index
        ' is reselected after reloading. That can be a different record if the rows changed.
        If Me.ListView1.SelectedItems.Count > 0 Then
            intSelectIndex = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()
        ' Set before querying, so the tab counts as loaded even when the query returns nothing.
        Me.TabControl1.Tabs(0).Tag = "1"

        sqlstr = "SELECT a.ListNo,a.Order_No,a.BListNo,a.Room_No,a.TradeTime,a.TradeUser,a.Item_Name,a.Item_Unite,a.Item_Count,a.Item_Price,a.Item_Value,a.Item_State,a.Item_Type,a.Remarks"
        ' Only records whose order belongs to the current chain are included.
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' Both ends of the range are inclusive and formatted to the second, so any fraction of a
        ' second on the end value is dropped.
        sqlstr = sqlstr & " AND a.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then     '操作员
            ' Single quotes in the filter text are doubled so the value stays within its SQL
            ' string literal; the same is done for the type and search text.
            sqlstr = sqlstr & " AND a.TradeUser='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then    '类型
            sqlstr = sqlstr & " AND a.Item_Type='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(Me.TextBox1.Text).Length > 0 Then
            Dim strFind As String = Replace(Trim(Me.TextBox1.Text), "'", "''")
            ' The search text must equal the order number, room number, item name or state, or
            ' appear anywhere in Item_Spell or Remarks.
            sqlstr = sqlstr & " AND (a.Order_No='" & strFind & "' OR a.Room_No='" & strFind & "' OR a.Item_Name='" & strFind & "' OR a.Item_Spell LIKE '%" & strFind & "%' OR a.Item_State='" & strFind & "' OR a.Remarks LIKE '%" & strFind & "%')"
        End If
        If Me.CheckBox0.Checked Then '仅显示房吧项目
            sqlstr = sqlstr & " AND a.RoomBar=1"
        End If
        If Me.CheckBox1.Checked Then '仅显示参与库存管理的项目
            sqlstr = sqlstr & " AND a.Stock_Flag=1"
        End If
        If Me.CheckBox2.Checked Then '仅显示临时账号项目
            sqlstr = sqlstr & " AND b.TempFlag=1"
        End If
        If Me.CheckBox3.Checked Then '仅显示已结账项目
            sqlstr = sqlstr & " AND b.Order_State=3"
        End If
        ' Zero-value records are excluded unless CheckBox4 is checked.
        If Not Me.CheckBox4.Checked Then '显示金额为零的项目
            sqlstr = sqlstr & " AND a.Item_Value<>0"
        End If

        If intFloor < 200 Then    '所选择的楼层
            ' The floor filter keeps records whose room number belongs to a room on that floor in
            ' the current chain.
            sqlstr = sqlstr & " AND a.Room_No IN(SELECT Room_No FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Room_Floor=" & Trim(intFloor.ToString) & ")"
        End If

        ' The chosen text sets both the ORDER BY and intOrderBy, which selects the column that
        ' forms subtotal groups. ListNo is the second key, so records within a group stay in
        ' ListNo order. Any other text, including 操作时间, orders by ListNo alone and leaves
        ' intOrderBy at 0.
        Select Case Trim(Me.ComboBox6.Text)
            Case "账目名称"
                sqlstr = sqlstr & " ORDER BY a.Item_Name ASC,a.ListNo ASC"
                intOrderBy = 1
            Case "项目类型"
                sqlstr = sqlstr & " ORDER BY a.Item_Type ASC,a.ListNo ASC"
                intOrderBy = 2
            Case "操作员"
                sqlstr = sqlstr & " ORDER BY a.TradeUser ASC,a.ListNo ASC"
                intOrderBy = 3
            Case "单号"
                sqlstr = sqlstr & " ORDER BY a.Order_No ASC,a.ListNo ASC"
                intOrderBy = 4
            Case "房号"
                sqlstr = sqlstr & " ORDER BY a.Room_No ASC,a.ListNo ASC"
                intOrderBy = 5
            Case Else
                sqlstr = sqlstr & " ORDER BY a.ListNo ASC"
        End Select

        ' With CheckBox5 cleared the list stays sorted, but no subtotal rows are added.
        If Me.CheckBox5.Checked = False Then
            intOrderBy = 0
        End If

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        Dim lstItem As ListViewItem
        Dim intItemIndex, intCount As Integer
        Dim datItem As DateTime
        Dim sngValue As Double

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intItemIndex = 0 To intCount
                        ' Takes this row's group key from the column that matches intOrderBy.
                        ' Nulls become an empty string and so form their own group.
                        If intOrderBy = 1 Then
                            If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Name")) Then
                                strName = Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Item_Name")))
                            Else
                                strName = ""
                            End If
                        ElseIf intOrderBy = 2 Then
                            If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Type")) Then
                                strName = Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Item_Type")))
                            Else
                                strName = ""
                            End If
                        ElseIf intOrderBy = 3 Then
                            If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("TradeUser")) Then
                                strName = Trim(CStr(mds.Tables(0).Rows(intItemIndex)("TradeUser")))
                            Else
                                strName = ""
                            End If
                        ElseIf intOrderBy = 4 Then
                            If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Order_No")) Then
                                strName = Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Order_No")))
                            Else
                                strName = ""
                            End If
                        ElseIf intOrderBy = 5 Then
                            If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Room_No")) Then
                                strName = Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Room_No")))
                            Else
                                strName = ""
                            End If
                        End If
                        If intOrderBy > 0 Then
                            If strTag = "*+*" Then
                                strTag = strName
                            End If
                            ' Example: keys A, A, B with values 10, 5 and 7. After the two A rows,
                            ' reaching B adds a subtotal of 2 records and 15, then the B row.
                            ' After the loop a subtotal of 1 record and 7 follows, and the grand
                            ' total shows 22.
                            If strName <> strTag Then   '添加小计
                                lstItem = New ListViewItem
                                ' Subtotal rows keep the detail column layout: quantity in
                                ' sub-item 6 and value, rounded to 2 places, in sub-item 7. Their
                                ' order-number column is blank, which is why Button4_Click opens
                                ' nothing for them.
                                lstItem.Text = "小计: " & Trim(lngCountOfRecord.ToString) & "条"
                                lstItem.SubItems.Add(" ")
                                lstItem.SubItems.Add(" ")
                                lstItem.SubItems.Add(" ")
                                lstItem.SubItems.Add(" ")
                                lstItem.SubItems.Add(" ")
                                lstItem.SubItems.Add(Trim(dbAmount.ToString))
                                lstItem.SubItems.Add(Trim(Math.Round(dbSumAmount, 2).ToString))
                                lstItem.SubItems.Add(" ")
                                lstItem.SubItems.Add(" ")
                                lstItem.SubItems.Add(" ")
                                lstItem.UseItemStyleForSubItems = True
                                lstItem.Font = LabelF1.Font
                                lstItem.BackColor = Color.Linen
                                Me.ListView1.Items.Add(lstItem)
                                ' The next group starts with this row's key and zeroed counters;
                                ' the current row is then counted into the new group below.
                                strTag = strName
                                dbSumAmount = 0
                                dbAmount = 0
                                lngCountOfRecord = 0
                            End If
                        End If
                        lstItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("TradeTime")) Then
                            datItem = CDate(mds.Tables(0).Rows(intItemIndex)("TradeTime"))
                            lstItem.Text = datItem.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            ' Null fields are shown as a single space so every row keeps the full
                            ' set of sub-items.
                            lstItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("TradeUser")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(intItemIndex)("TradeUser"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Order_No")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Order_No"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Room_No")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Room_No"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Name")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Item_Name"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Price")) Then
                            sngValue = CDbl(mds.Tables(0).Rows(intItemIndex)("Item_Price"))
                            lstItem.SubItems.Add(Trim(sngValue.ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        ' Quantity and value feed both the running group counters and the grand
                        ' totals; a null leaves them unchanged.
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Count")) Then
                            sngValue = CDbl(mds.Tables(0).Rows(intItemIndex)("Item_Count"))
                            dbSumCount = dbSumCount + sngValue
                            dbAmount = dbAmount + sngValue
                            lstItem.SubItems.Add(Trim(sngValue.ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Value")) Then
                            sngValue = CDbl(mds.Tables(0).Rows(intItemIndex)("Item_Value"))
                            dbTotalAmount = dbTotalAmount + sngValue
                            dbSumAmount = dbSumAmount + sngValue
                            lstItem.SubItems.Add(Trim(sngValue.ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_State")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Item_State"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Type")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Item_Type"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Remarks")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Remarks"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        ' The record's ListNo goes into the row Tag and its BListNo into sub-item
                        ' 1's Tag. Button4_Click passes the latter, with the order number, to
                        ' ShowOrderConsume. Nulls become "0".
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("ListNo")) Then
                            lstItem.Tag = Trim(mds.Tables(0).Rows(intItemIndex)("ListNo").ToString)
                        Else
                            lstItem.Tag = "0"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("BListNo")) Then
                            lstItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(intItemIndex)("BListNo").ToString)
                        Else
                            lstItem.SubItems(1).Tag = "0"
                        End If
                        ' Counts records in the current group, including those with a null
                        ' quantity or value.
                        lngCountOfRecord = lngCountOfRecord + 1
                        Me.ListView1.Items.Add(lstItem)
                    Next
                    ' Closes the last group, which never meets a key change inside the loop.
                    If intOrderBy > 0 Then       '添加小计
                        lstItem = New ListViewItem
                        lstItem.Text = "小计: " & Trim(lngCountOfRecord.ToString) & "条"
                        lstItem.SubItems.Add(" ")
                        lstItem.SubItems.Add(" ")
                        lstItem.SubItems.Add(" ")
                        lstItem.SubItems.Add(" ")
                        lstItem.SubItems.Add(" ")
                        lstItem.SubItems.Add(Trim(dbAmount.ToString))
                        lstItem.SubItems.Add(Trim(Math.Round(dbSumAmount, 2).ToString))
                        lstItem.SubItems.Add(" ")
                        lstItem.SubItems.Add(" ")
                        lstItem.SubItems.Add(" ")
                        lstItem.UseItemStyleForSubItems = True
                        lstItem.Font = LabelF1.Font
                        lstItem.BackColor = Color.Linen
                        Me.ListView1.Items.Add(lstItem)
                    End If
                    ' The grand total is added only when at least one record came back. It shows
                    ' the unrounded sums of all quantities and values.
                    lstItem = New ListViewItem             '合计
                    lstItem.Text = "合计:"
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(Trim(dbSumCount.ToString))
                    lstItem.SubItems.Add(Trim(dbTotalAmount.ToString))
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.UseItemStyleForSubItems = True
                    lstItem.Font = LabelF1.Font
                    lstItem.BackColor = Color.MistyRose
                    Me.ListView1.Items.Add(lstItem)
                End If
            End If
            mds.Clear()
        End If
        ' Index 0 is the default, so after a refresh that returns rows the first row is selected
        ' when nothing was selected before.
        If Me.ListView1.Items.Count > intSelectIndex Then
            Me.ListView1.Items(intSelectIndex).Selected = True
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    '统计数量
    Private Sub RefreshItemTJ()
        ' Builds the item summary tab with the same filters as the detail list, but with one row
        ' per item type, name and unit showing summed quantity and value, then a grand total row.
        On Error GoTo Err_
        Dim dbSumAmount, dbAmount As Double
        Dim intFloor As Integer

        intFloor = 200

        If Trim(Me.ComboBox4.Text) = "<所有楼层>" Then
            intFloor = 200
        Else
            intFloor = main_ParamList.StringToLong(Me.ComboBox4.Text)
        End If

        dbSumAmount = 0
        dbAmount = 0
        Dim intSelectIndex As Integer = 0

        If Me.ListView2.SelectedItems.Count > 0 Then
            intSelectIndex = Me.ListView2.SelectedItems(0).Index
        End If
        Me.ListView2.Items.Clear()
        Me.TabControl1.Tabs(1).Tag = "1"

        sqlstr = "SELECT a.Item_Name,a.Item_Unite,a.Item_Type,SUM(a.Item_Count)AS SumCount,SUM(a.Item_Value)AS SumValue"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then     '操作员
            sqlstr = sqlstr & " AND a.TradeUser='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then    '类型
            sqlstr = sqlstr & " AND a.Item_Type='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(Me.TextBox1.Text) <> "" Then
            Dim strFind As String = Replace(Trim(Me.TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strFind & "' OR a.Room_No='" & strFind & "' OR a.Item_Name='" & strFind & "' OR a.Item_Spell LIKE '%" & strFind & "%' OR a.Item_State='" & strFind & "' OR a.Remarks LIKE '%" & strFind & "%')"
        End If
        If Me.CheckBox0.Checked Then '仅显示房吧项目
            sqlstr = sqlstr & " AND a.RoomBar=1"
        End If
        If Me.CheckBox1.Checked Then '仅显示参与库存管理的项目
            sqlstr = sqlstr & " AND a.Stock_Flag=1"
        End If
        If Me.CheckBox2.Checked Then '仅显示临时账号项目
            sqlstr = sqlstr & " AND b.TempFlag=1"
        End If
        If Me.CheckBox3.Checked Then '仅显示已结账项目
            sqlstr = sqlstr & " AND b.Order_State=3"
        End If
        If Not Me.CheckBox4.Checked Then '显示金额为零的项目
            sqlstr = sqlstr & " AND a.Item_Value<>0"
        End If
        If intFloor < 200 Then    '所选择的楼层
            sqlstr = sqlstr & " AND a.Room_No IN(SELECT Room_No FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Room_Floor=" & Trim(intFloor.ToString) & ")"
        End If
        ' The unit is part of the grouping, so an item sold under two units gives two rows. Rows
        ' are ordered by type, then name.
        sqlstr = sqlstr & " GROUP BY a.Item_Type,a.Item_Name,a.Item_Unite ORDER BY a.Item_Type,a.Item_Name ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        Dim lstItem As ListViewItem
        Dim intItemIndex, intCount As Integer
        Dim sngValue As Double

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intItemIndex = 0 To intCount
                        lstItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Type")) Then
                            lstItem.Text = Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Item_Type")))
                        Else
                            lstItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Name")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Item_Name"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Unite")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Item_Unite"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("SumCount")) Then
                            sngValue = CDbl(mds.Tables(0).Rows(intItemIndex)("SumCount"))
                            ' The grand total adds up the per-row sums and skips null sums.
                            dbAmount = dbAmount + sngValue
                            lstItem.SubItems.Add(Trim(sngValue.ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("SumValue")) Then
                            sngValue = CDbl(mds.Tables(0).Rows(intItemIndex)("SumValue"))
                            dbSumAmount = dbSumAmount + sngValue
                            lstItem.SubItems.Add(Trim(sngValue.ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        Me.ListView2.Items.Add(lstItem)
                    Next
                    ' The totals sit under the quantity and value columns, after blank name and
                    ' unit cells.
                    lstItem = New ListViewItem             '合计
                    lstItem.Text = "合计:"
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(Trim(dbAmount.ToString))
                    lstItem.SubItems.Add(Trim(dbSumAmount.ToString))
                    lstItem.UseItemStyleForSubItems = True
                    lstItem.BackColor = Color.MistyRose
                    Me.ListView2.Items.Add(lstItem)
                End If
            End If
            mds.Clear()
        End If
        If Me.ListView2.Items.Count > intSelectIndex Then
            Me.ListView2.Items(intSelectIndex).Selected = True
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Applies the same filters again, grouped by item type alone. The result is one row of summed
    ''' quantity and value per type, plus a grand total row.
    ''' </summary>
    Private Sub RefreshItemType()
        On Error GoTo Err_
        Dim dbSumAmount, dbAmount As Double
        Dim intFloor As Integer

        intFloor = 200

        If Trim(Me.ComboBox4.Text) = "<所有楼层>" Then
            intFloor = 200
        Else
            intFloor = main_ParamList.StringToLong(Me.ComboBox4.Text)
        End If

        dbSumAmount = 0
        dbAmount = 0
        Dim intSelectIndex As Integer = 0

        If Me.ListView3.SelectedItems.Count > 0 Then
            intSelectIndex = Me.ListView3.SelectedItems(0).Index
        End If
        Me.ListView3.Items.Clear()
        Me.TabControl1.Tabs(2).Tag = "1"

        sqlstr = "SELECT a.Item_Type,SUM(a.Item_Count)AS SumCount,SUM(a.Item_Value)AS SumValue"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then     '操作员
            sqlstr = sqlstr & " AND a.TradeUser='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then    '类型
            sqlstr = sqlstr & " AND a.Item_Type='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(Me.TextBox1.Text) <> "" Then
            Dim strFind As String = Replace(Trim(Me.TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strFind & "' OR a.Room_No='" & strFind & "' OR a.Item_Name='" & strFind & "' OR a.Item_Spell LIKE '%" & strFind & "%' OR a.Item_State='" & strFind & "' OR a.Remarks LIKE '%" & strFind & "%')"
        End If
        If Me.CheckBox0.Checked Then '仅显示房吧项目
            sqlstr = sqlstr & " AND a.RoomBar=1"
        End If
        If Me.CheckBox1.Checked Then '仅显示参与库存管理的项目
            sqlstr = sqlstr & " AND a.Stock_Flag=1"
        End If
        If Me.CheckBox2.Checked Then '仅显示临时账号项目
            sqlstr = sqlstr & " AND b.TempFlag=1"
        End If
        If Me.CheckBox3.Checked Then '仅显示已结账项目
            sqlstr = sqlstr & " AND b.Order_State=3"
        End If
        If Not Me.CheckBox4.Checked Then '显示金额为零的项目
            sqlstr = sqlstr & " AND a.Item_Value<>0"
        End If
        If intFloor < 200 Then    '所选择的楼层
            sqlstr = sqlstr & " AND a.Room_No IN(SELECT Room_No FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Room_Floor=" & Trim(intFloor.ToString) & ")"
        End If
        sqlstr = sqlstr & " GROUP BY a.Item_Type ORDER BY a.Item_Type ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        Dim lstItem As ListViewItem
        Dim intItemIndex, intCount As Integer
        Dim sngValue As Double

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intItemIndex = 0 To intCount
                        lstItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("Item_Type")) Then
                            lstItem.Text = Trim(CStr(mds.Tables(0).Rows(intItemIndex)("Item_Type")))
                        Else
                            lstItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("SumCount")) Then
                            sngValue = CDbl(mds.Tables(0).Rows(intItemIndex)("SumCount"))
                            dbAmount = dbAmount + sngValue
                            lstItem.SubItems.Add(Trim(sngValue.ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intItemIndex)("SumValue")) Then
                            sngValue = CDbl(mds.Tables(0).Rows(intItemIndex)("SumValue"))
                            dbSumAmount = dbSumAmount + sngValue
                            lstItem.SubItems.Add(Trim(sngValue.ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        Me.ListView3.Items.Add(lstItem)
                    Next
                    lstItem = New ListViewItem             '合计
                    lstItem.Text = "合计:"
                    lstItem.SubItems.Add(Trim(dbAmount.ToString))
                    lstItem.SubItems.Add(Trim(dbSumAmount.ToString))
                    lstItem.UseItemStyleForSubItems = True
                    lstItem.BackColor = Color.MistyRose
                    Me.ListView3.Items.Add(lstItem)
                End If
            End If
            mds.Clear()
        End If
        If Me.ListView3.Items.Count > intSelectIndex Then
            Me.ListView3.Items(intSelectIndex).Selected = True
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Marks all three tabs stale and reloads only the visible one; the others reload when next
    ''' selected, through TabControl1_SelectedTabChanged.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_
        Me.TabControl1.Tabs(0).Tag = ""
        Me.TabControl1.Tabs(1).Tag = ""
        Me.TabControl1.Tabs(2).Tag = ""
        Select Case Me.TabControl1.SelectedTabIndex
            Case 0
                ' The Tag checks always pass here, since the tags were just cleared.
                If Me.TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshItemList()
                End If
            Case 1
                If Me.TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshItemTJ()
                End If
            Case 2
                If Me.TabControl1.Tabs(2).Tag = "" Then
                    Call RefreshItemType()
                End If
        End Select
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Err_
        ' Hands the visible tab's list view and title to the print settings form. The subtitle is
        ' built from the date range, the operator and type filters, the printing user and the
        ' local clock time.
        Dim frmPrint As New frmListViewPrintSet
        With frmPrint
            .m_strReportSubTitle = Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ",操作员:" & Trim(Me.ComboBox1.Text) & ",类型:" & Trim(Me.ComboBox2.Text) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
            Select Case Me.TabControl1.SelectedTabIndex
                Case 0  '账目内容
                    frmPrint.m_objListView = Me.ListView1
                    frmPrint.m_strReportTitle = Me.TabControl1.SelectedTab.Text
                Case 1  '账目统计
                    frmPrint.m_objListView = Me.ListView2
                    frmPrint.m_strReportTitle = Me.TabControl1.SelectedTab.Text
                Case 2  '类型统计
                    frmPrint.m_objListView = Me.ListView3
                    frmPrint.m_strReportTitle = Me.TabControl1.SelectedTab.Text
                Case Else
                    Exit Sub
            End Select
            frmPrint.ShowDialog()
            ' When the dialog reports saved settings, the printed list's header clicking is read
            ' again through ReadReportConfigSub, as ReSetListViewOrder does at Load.
            If frmPrint.m_blnSaveConfitFlag Then
                If mdlIniFile.ReadReportConfigSub(frmPrint.m_objListView) Then
                    frmPrint.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
                Else
                    frmPrint.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End If
            End If
            frmPrint.Dispose()
        End With
        frmPrint = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Opens the order for the selected detail row, on tab 0 only. The order number comes from
    ''' sub-item 2 and BListNo from sub-item 1's Tag. Grand total rows are refused by their text,
    ''' and subtotal rows by their blank order number.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo Err_
        Dim strTemp As String, strOderNo As String
        strTemp = ""
        strOderNo = "0"
        If Me.TabControl1.SelectedTabIndex = 0 Then
            If Me.ListView1.Items.Count = 0 Then Exit Sub
            If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub
            If Trim(Me.ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
            strTemp = Trim(Me.ListView1.SelectedItems(0).SubItems(2).Text)    '单号
            strOderNo = Trim(CStr(Me.ListView1.SelectedItems(0).SubItems(1).Tag))
            If strTemp.Length > 0 Then
                Call mdlPublic.ShowOrderConsume(strTemp, strOderNo, False, False, Nothing, False)
            End If
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click takes the same path as the button, including its tab and row checks.
        Call Button4_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Handles both ComboBox1 and ComboBox2. After a filter choice, focus moves to the search box
    ''' so Enter runs the query. Skipped during Load, while InitBasicItem sets the combo texts.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
        On Error GoTo Err_
        If m_blnIsFristRefresh Then Exit Sub
        Me.TextBox1.Focus()
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box runs the same query as Button1.
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo Err_
        ' Unless main_ParamList.m_blnReportFindLongDay allows it, a start earlier than
        ' m_datReportServerDay is moved to that day's date, keeping the chosen time of day.
        ' Example: picking three days before that day at 04:00 gives that day at 04:00. The end
        ' picker has no such limit.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' CheckBox0 and CheckBox1 exclude each other through this handler and the next one: checking
    ''' either clears the other, while both may be cleared. This is not applied during Load.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If m_blnIsFristRefresh Then Exit Sub
        If Me.CheckBox1.Checked Then
            Me.CheckBox0.Checked = False
        End If
    End Sub

    Private Sub CheckBox0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox0.CheckedChanged
        If m_blnIsFristRefresh Then Exit Sub
        If Me.CheckBox0.Checked Then
            Me.CheckBox1.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Restores CheckBox0 to CheckBox4, in that order, from comma-separated flags such as
    ''' "1,0,0,1,0". Each step reads the first character, where "0" means unchecked and any other
    ''' character means checked, then Mid from position 3 drops that character and its comma. A
    ''' blank string leaves every box at its designer state, and a shorter one leaves the remaining
    ''' boxes as they are.
    ''' </summary>
    Private Sub ReadReportConfig()
        On Error GoTo Err_
        Dim strConfigTemp As String
        Dim strChar As String
        strConfigTemp = Trim(main_ParamList.m_strReportBillItemTJ)
        If strConfigTemp.Length = 0 Then Exit Sub
        strChar = Mid(strConfigTemp, 1, 1)
        If strChar = "0" Then
            Me.CheckBox0.Checked = False '仅显示房吧项目
        Else
            Me.CheckBox0.Checked = True
        End If
        strConfigTemp = Mid(strConfigTemp, 3)
        If strConfigTemp.Length > 0 Then
            strChar = Mid(strConfigTemp, 1, 1)
            If strChar = "0" Then
                Me.CheckBox1.Checked = False '仅显示参与库存管理项目
            Else
                Me.CheckBox1.Checked = True
            End If
            strConfigTemp = Mid(strConfigTemp, 3)
        End If
        If strConfigTemp.Length > 0 Then
            strChar = Mid(strConfigTemp, 1, 1)
            If strChar = "0" Then
                Me.CheckBox2.Checked = False '仅显示临时账号项目
            Else
                Me.CheckBox2.Checked = True
            End If
            strConfigTemp = Mid(strConfigTemp, 3)
        End If
        If strConfigTemp.Length > 0 Then
            strChar = Mid(strConfigTemp, 1, 1)
            If strChar = "0" Then
                Me.CheckBox3.Checked = False '仅显示已结账项目
            Else
                Me.CheckBox3.Checked = True
            End If
            strConfigTemp = Mid(strConfigTemp, 3)
        End If
        If strConfigTemp.Length > 0 Then
            strChar = Mid(strConfigTemp, 1, 1)
            If strChar = "0" Then
                Me.CheckBox4.Checked = False '显示金额为零的项目
            Else
                Me.CheckBox4.Checked = True
            End If
            strConfigTemp = Mid(strConfigTemp, 3)
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Writes the five checkbox states as 1 or 0 in the format ReadReportConfig reads, then stores
    ''' the sort index in slot 11 and the subtotal flag in slot 12 of m_intReportOrderByID.
    ''' </summary>
    Private Sub SaveReportConfig()
        On Error GoTo Err_
        Dim strConfig As String
        Dim intOrderBy As Integer
        If Me.CheckBox0.Checked Then
            strConfig = "1"
        Else
            strConfig = "0"
        End If
        If Me.CheckBox1.Checked Then
            strConfig = strConfig & ",1"
        Else
            strConfig = strConfig & ",0"
        End If
        If Me.CheckBox2.Checked Then
            strConfig = strConfig & ",1"
        Else
            strConfig = strConfig & ",0"
        End If
        If Me.CheckBox3.Checked Then
            strConfig = strConfig & ",1"
        Else
            strConfig = strConfig & ",0"
        End If
        If Me.CheckBox4.Checked Then
            strConfig = strConfig & ",1"
        Else
            strConfig = strConfig & ",0"
        End If
        main_ParamList.m_strReportBillItemTJ = strConfig
        intOrderBy = Me.ComboBox6.SelectedIndex
        ' Indexes above 9 are stored as 0. With no selection, -1 is stored, which InitBasicItem
        ' ignores because it only accepts values from 1 to 9.
        If intOrderBy > 9 Then intOrderBy = 0
        main_ParamList.m_intReportOrderByID(11) = intOrderBy
        If Me.CheckBox5.Checked Then
            main_ParamList.m_intReportOrderByID(12) = 1
        Else
            main_ParamList.m_intReportOrderByID(12) = 0
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub
End Class
