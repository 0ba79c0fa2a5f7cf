' Shows the room-state and cleaning log for the current chain over a chosen date range, in two
' tabs: a detail list built by RefreshReport and a grid of per-day, per-cleaner totals built by
' RefreshReportTJ. Both refresh methods build SQL from the date pickers, and the detail tab also
' uses the type combo, the cleaner combo and the search box. They load the result through
' GetDateSet into the mds variable and fill a ListView row by row before adding summary rows. Each
' tab's Tag records whether the tab has been loaded: an empty Tag makes the tab reload when
' selected, and the query button clears both Tags before reloading the visible tab. Editing a
' detail row opens frmReportRoomStateEdit, runs an UPDATE, reloads the list and logs the change,
' while most handlers trap errors with On Error and discard them.
Imports DevComponents.DotNetBar

Public Class frmReportRoomStateList
    ''' <summary>
    ''' Stays True until the end of Load, so any tab-change event raised before the first load
    ''' finishes is ignored instead of starting a second refresh.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True '是否第一次刷新
    ''' <summary>
    ''' Set in Load from the men_bar554 user right and read on each switch back to the detail tab,
    ''' so the edit button comes back only for users who hold that right.
    ''' </summary>
    Private m_blnCanSetClearUser As Boolean = False '是否可设置清扫员

    Private Sub frmReportRoomStateList_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo err_
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmReportRoomStateList_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_
        ' Escape closes the form the same way the close button does, but only while that button is
        ' enabled.
        If e.KeyCode = Keys.Escape AndAlso ButtonX3.Enabled = True Then
            Call ButtonX3_Click(sender, e)
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmReportRoomStateList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        DateTime1.Value = Today

        ' The end picker starts less than a second before midnight of today, because 0.9999 h is
        ' 3599.64 s, giving 23:59:59.64. Only its date part reaches the queries, which append
        ' 23:59:59 themselves.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)

        ' The combos must be filled before the first refresh, because RefreshReport reads their
        ' text to build its filters; the type combo starts on the all-cleaning entry.
        Call InitBasicItem()

        Call RefreshReport()

        ' Tab 0 was just loaded, so it is marked "1". Tab 1 stays empty so that the first time it
        ' is selected it runs RefreshReportTJ.
        TabControl1.Tabs(0).Tag = "1"           '
        TabControl1.Tabs(1).Tag = ""            '标记没有刷新

        '读取列头设置
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView2) = True Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' The edit button and the flag follow the same user right, and the flag lets tab switching
        ' restore the button without checking the right again.
        If GetUserLimits("men_bar554") = True Then
            m_blnCanSetClearUser = True
            ButtonX4.Enabled = True
        Else
            m_blnCanSetClearUser = False
            ButtonX4.Enabled = False
        End If

        ' Cleared last, so tab-change handling starts only after the first load is complete.
        m_blnIsFristRefresh = False

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo err_
        ' Stretches the filter group and the tab control to the form's right and bottom edges
        ' while their left and top positions stay fixed; the tab panels' own Resize handlers fit
        ' the lists inside.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmReportRoomStateList_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_
        Dim ligvwHelper As clsListViewSort
        ligvwHelper = New clsListViewSort(e.Column)
        ' Sorting records the direction of the previous click. The helper receives whether that
        ' direction was ascending, and Sorting is then flipped so repeated clicks alternate. After
        ' a refresh Sorting is None, so the first click passes bAscending False and records
        ' Ascending.
        ligvwHelper.bAscending = (ListView1.Sorting = Windows.Forms.SortOrder.Ascending)
        If ligvwHelper.bAscending Then
            ListView1.Sorting = System.Windows.Forms.SortOrder.Descending '记录为降序
        Else
            ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        ' Assigning the helper as ListViewItemSorter performs the sort; the sorter is detached
        ' right afterwards.
        ListView1.ListViewItemSorter = ligvwHelper '排序
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView2_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo err_
        Dim ligvwHelper As clsListViewSort
        ligvwHelper = New clsListViewSort(e.Column)
        ' Same alternating sort as ListView1_ColumnClick, applied to the statistics list.
        ligvwHelper.bAscending = (ListView2.Sorting = Windows.Forms.SortOrder.Ascending)
        If ligvwHelper.bAscending Then
            ListView2.Sorting = System.Windows.Forms.SortOrder.Descending '记录为降序
        Else
            ListView2.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        ListView2.ListViewItemSorter = ligvwHelper '排序
        ListView2.ListViewItemSorter = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(sender As Object, e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo err_
        ' Fits the group box to the panel with a 2-pixel bottom margin. The list inside is then
        ' made 4 pixels narrower and 10 pixels shorter than the group box to leave room for its
        ' border and caption.
        GroupBoxA.Width = TabControlPanel1.ClientSize.Width - GroupBoxA.Left
        GroupBoxA.Height = TabControlPanel1.ClientSize.Height - GroupBoxA.Top - 2

        ListView1.Width = GroupBoxA.Width - 4
        ListView1.Height = GroupBoxA.Height - 10
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(sender As Object, e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo err_
        ' Same fitting as TabControlPanel1_Resize, for the statistics tab.
        GroupBoxB.Width = TabControlPanel2.ClientSize.Width - GroupBoxB.Left
        GroupBoxB.Height = TabControlPanel2.ClientSize.Height - GroupBoxB.Top - 2

        ListView2.Width = GroupBoxB.Width - 4
        ListView2.Height = GroupBoxB.Height - 10
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub TabControl1_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo err_
        ' Ignored during Load, which runs the first refresh itself.
        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If
        ' The statistics query ignores the type and cleaner filters, and its rows cannot be
        ' edited. Those controls are therefore disabled on tab 1 and re-enabled on tab 0, with the
        ' edit button coming back only for users who hold the right.
        Select Case TabControl1.SelectedTabIndex         '
            Case 0
                ComboBoxX1.Enabled = True
                ComboBoxX2.Enabled = True
                If m_blnCanSetClearUser = True Then
                    ButtonX4.Enabled = True
                End If
                ' An empty Tag means the tab has not been loaded since the last query. Neither
                ' refresh method sets the Tag, so after the query button clears both Tags, every
                ' later switch to a tab reloads it.
                If TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshReport()
                End If
            Case 1
                ComboBoxX1.Enabled = False
                ComboBoxX2.Enabled = False
                ButtonX4.Enabled = False
                If TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshReportTJ()
                End If
            Case Else
        End Select
        Exit Sub
err_:
        Err.Clear()
    End Sub

    '初始化基础数据
    Private Sub InitBasicItem()
        On Error GoTo err_
        ' These texts are the exact strings RefreshReport compares to choose a DoType filter, so
        ' renaming an entry here changes the query. <所有> matches no branch there and applies no
        ' type filter.
        ComboBoxX1.Items.Add("<所有>")
        ComboBoxX1.Items.Add("系统自动")
        ComboBoxX1.Items.Add("所有清扫")
        ComboBoxX1.Items.Add("房间清扫")
        ComboBoxX1.Items.Add("续住清扫")
        ComboBoxX1.Items.Add("钟点清扫")
        ComboBoxX1.Items.Add("抹尘清扫")
        ComboBoxX1.Items.Add("更改房态")

        ComboBoxX1.Text = "所有清扫"

        ' The cleaner list starts with <所有> (no cleaner filter) and the signed-in user. Then come
        ' the chain's registered cleaners merged with the names of users in the chain's groups;
        ' UNION removes duplicates between the two sources and ORDER BY sorts the merged names.
        ComboBoxX2.Items.Add("<所有>")
        ComboBoxX2.Items.Add(Trim(main_ParamList.m_strUserName))

        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND Item_Type='清扫人员'"
        sqlstr += " UNION SELECT a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr += " ORDER BY Item_Name ASC"

        ' The dataset variable is not local to this method; it is cleared before it is replaced
        ' and again after its rows are copied into the combo.
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intTotalRowCount As Integer = mds.Tables(0).Rows.Count
                If intTotalRowCount > 0 Then
                    For j As Integer = 0 To intTotalRowCount - 1
                        ' Null names are skipped, and the other names are trimmed before they are
                        ' listed.
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Item_Name")) = False Then
                            ComboBoxX2.Items.Add(Trim(mds.Tables(0).Rows(j).Item("Item_Name")))
                        End If
                    Next j
                End If
            End If
            mds.Clear()
        End If
        ' The cleaner filter starts unset.
        ComboBoxX2.Text = "<所有>"

        Exit Sub
err_:
        Err.Clear()
    End Sub

    '刷新报表数据
    Private Sub RefreshReport()
        On Error GoTo err_
        Dim l_datHotelDay As Date
        ' Per-type sums, in this order: room cleaning (DoType 1), stay-over cleaning (3), hourly
        ' cleaning (4) and dusting (5).
        Dim l_arrSumTypeValue(3) As Double
        l_arrSumTypeValue(0) = 0
        l_arrSumTypeValue(1) = 0
        l_arrSumTypeValue(2) = 0
        l_arrSumTypeValue(3) = 0

        ' The wait indicator is closed on both the normal exit and the error path, so any new
        ' early return after this point must also call CloseWaitFor.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        '-----------------------------
        Dim l_intFindRows As Integer = 0
        Dim l_fltSumValue As Double = 0
        Dim l_fltReportValue As Double = 0
        Dim l_intSelRow As Integer = 0
        Dim l_itemX As ListViewItem
        Dim l_intTotalRowCount As Integer
        Dim l_j As Integer

        '记录选择行
        If ListView1.SelectedItems.Count > 0 Then
            ' Only the position of the first selected row is remembered, and the row at that
            ' position is selected again after the reload. When nothing was selected the value
            ' stays 0, so the first row gets selected.
            l_intSelRow = ListView1.SelectedItems(0).Index
        End If

        '-----------------------------

        ListView1.Items.Clear()
        ' Sorting is reset so a fresh load shows the query's ListNo order and the next column
        ' click starts from None.
        ListView1.Sorting = Windows.Forms.SortOrder.None

        ' The range runs from midnight of the start date to 23:59:59 of the end date, written as
        ' text literals compared with TradeTime; the time of day on either picker is ignored.
        sqlstr = "SELECT * FROM TR_Room_State_List WHERE TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"


        ' Each combo text picks DoType codes: 0 system, 1 room cleaning, 2 state change, 3
        ' stay-over, 4 hourly, 5 dusting. The all-cleaning entry takes 1, 3, 4 and 5 together, and
        ' <所有> adds no condition, so every code is returned.
        Dim l_strDoType As String = Trim(ComboBoxX1.Text)
        If l_strDoType = "系统自动" Then
            sqlstr = sqlstr & " AND DoType=0"
        ElseIf l_strDoType = "所有清扫" Then
            sqlstr = sqlstr & " AND (DoType=1 OR DoType=3 OR DoType=4 OR DoType=5)"
        ElseIf l_strDoType = "房间清扫" Then
            sqlstr = sqlstr & " AND DoType=1"
        ElseIf l_strDoType = "续住清扫" Then
            sqlstr = sqlstr & " AND DoType=3"
        ElseIf l_strDoType = "钟点清扫" Then
            sqlstr = sqlstr & " AND DoType=4"
        ElseIf l_strDoType = "抹尘清扫" Then
            sqlstr = sqlstr & " AND DoType=5"
        ElseIf l_strDoType = "更改房态" Then
            sqlstr = sqlstr & " AND DoType=2"
        End If

        If Trim(ComboBoxX2.Text) <> "<所有>" Then
            ' Single quotes in the name are doubled before it goes into the SQL string literal.
            sqlstr = sqlstr & " AND User_Name='" & Replace(Trim(ComboBoxX2.Text), "'", "''") & "'"
        End If

        If Trim(TextBoxX1.Text) <> "" Then
            Dim l_strFind As String = Replace(Trim(TextBoxX1.Text), "'", "''")
            ' The search text must equal the room number or the room type exactly, or appear
            ' anywhere in the remarks.
            sqlstr = sqlstr & " AND (Room_No='" & l_strFind & "' OR Room_Type='" & l_strFind & "' OR Remarks Like '%" & l_strFind & "%')"
        End If

        sqlstr = sqlstr & " ORDER BY ListNo ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                l_intTotalRowCount = mds.Tables(0).Rows.Count
                If l_intTotalRowCount > 0 Then
                    Dim l_strDoTypeName As String = ""              '清扫方式
                    Dim l_intDoType As Integer = 0                  '清扫方式
                    Dim l_strTempDoTypeName As String               '清扫方式
                    ' The row count becomes the last index, for the inclusive For loop.
                    l_intTotalRowCount = l_intTotalRowCount - 1
                    For l_j = 0 To l_intTotalRowCount
                        ' Column layout: 0 time, 1 operator, 2 type name, 3 room, 4 room type, 5
                        ' old state, 6 new state, 7 cleaner, 8 value, 9 remarks. ButtonX4_Click
                        ' reads columns 0, 3, 7 and 8 by position, so the order of these Add calls
                        ' must stay the same.
                        l_itemX = New ListViewItem()

                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("TradeTime")) = False Then
                            l_datHotelDay = CDate(mds.Tables(0).Rows(l_j).Item("TradeTime"))
                            l_itemX.Text = l_datHotelDay.ToString("yyyy-MM-dd HH:mm")
                        Else
                            l_itemX.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("TradeMan")) = False Then
                            l_itemX.SubItems.Add(Trim(mds.Tables(0).Rows(l_j).Item("TradeMan")))
                        Else
                            l_itemX.SubItems.Add(" ")
                        End If


                        ' The type name stays a blank for a null or unrecognised code. A null code
                        ' is still stored as 0 in the Tag while its name column shows blank.
                        l_strDoTypeName = " "
                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("DoType")) = False Then
                            l_intDoType = CInt(mds.Tables(0).Rows(l_j).Item("DoType"))

                            Select Case l_intDoType
                                Case 0
                                    l_strDoTypeName = "系统自动"
                                Case 1
                                    l_strDoTypeName = "房间清扫"
                                Case 2
                                    l_strDoTypeName = "更改房态"
                                Case 3
                                    l_strDoTypeName = "续住清扫"
                                Case 4
                                    l_strDoTypeName = "钟点清扫"
                                Case 5
                                    l_strDoTypeName = "抹尘清扫"
                                Case Else

                            End Select
                        Else
                            l_intDoType = 0
                        End If

                        ' The type name is copied before the same variable is reused for the
                        ' room-state names; the per-type sums below use this copy.
                        l_strTempDoTypeName = l_strDoTypeName
                        l_itemX.SubItems.Add(l_strDoTypeName)
                        ' The numeric DoType is kept on the operator cell's Tag, where
                        ' ButtonX4_Click reads it to decide whether the row may be edited.
                        l_itemX.SubItems(1).Tag = Trim(l_intDoType.ToString())

                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("Room_No")) = False Then
                            l_itemX.SubItems.Add(Trim(mds.Tables(0).Rows(l_j).Item("Room_No")))
                        Else
                            l_itemX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("Room_Type")) = False Then
                            l_itemX.SubItems.Add(Trim(mds.Tables(0).Rows(l_j).Item("Room_Type")))
                        Else
                            l_itemX.SubItems.Add(" ")
                        End If

                        l_strDoTypeName = " "
                        ' StateOld and StateNew use the same mapping of codes 0 to 7 to room-state
                        ' names; any other code shows as a blank.
                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("StateOld")) = False Then
                            Select Case mds.Tables(0).Rows(l_j).Item("StateOld")
                                Case 0
                                    l_strDoTypeName = "空房"
                                Case 1
                                    l_strDoTypeName = "预订房"
                                Case 2
                                    l_strDoTypeName = "在住房"
                                Case 3
                                    l_strDoTypeName = "钟点房"
                                Case 4
                                    l_strDoTypeName = "自用房"
                                Case 5
                                    l_strDoTypeName = "退客房"
                                Case 6
                                    l_strDoTypeName = "维修房"
                                Case 7
                                    l_strDoTypeName = "锁房"
                            End Select
                        End If
                        l_itemX.SubItems.Add(l_strDoTypeName)

                        l_strDoTypeName = " "
                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("StateNew")) = False Then
                            Select Case mds.Tables(0).Rows(l_j).Item("StateNew")
                                Case 0
                                    l_strDoTypeName = "空房"
                                Case 1
                                    l_strDoTypeName = "预订房"
                                Case 2
                                    l_strDoTypeName = "在住房"
                                Case 3
                                    l_strDoTypeName = "钟点房"
                                Case 4
                                    l_strDoTypeName = "自用房"
                                Case 5
                                    l_strDoTypeName = "退客房"
                                Case 6
                                    l_strDoTypeName = "维修房"
                                Case 7
                                    l_strDoTypeName = "锁房"
                            End Select
                        End If
                        l_itemX.SubItems.Add(l_strDoTypeName)

                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("User_Name")) = False Then
                            l_itemX.SubItems.Add(Trim(mds.Tables(0).Rows(l_j).Item("User_Name")))
                        Else
                            l_itemX.SubItems.Add(" ")
                        End If

                        ' A null value shows as blank and counts as 0 toward both the overall sum
                        ' and the per-type sums.
                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("ClearValue")) = False Then
                            l_fltReportValue = mds.Tables(0).Rows(l_j).Item("ClearValue")
                            l_itemX.SubItems.Add(Trim(l_fltReportValue.ToString()))

                            ' The overall sum takes every row, whatever its type.
                            l_fltSumValue = l_fltSumValue + l_fltReportValue              '累加数量
                        Else
                            l_fltReportValue = 0
                            l_itemX.SubItems.Add(" ")
                        End If

                        '取房态名称
                        Select Case l_intDoType            '清扫类型 0:系统自动,1:房间清扫,2:更改房态,3:续住清扫,4:钟点清扫,5:抹尘清扫
                            Case 0
                                l_strDoTypeName = "系统自动"
                            Case 1
                                l_strDoTypeName = "房间清扫"
                            Case 2
                                l_strDoTypeName = "更改房态"
                            Case 3
                                l_strDoTypeName = "续住清扫"
                            Case 4
                                l_strDoTypeName = "钟点清扫"
                            Case 5
                                l_strDoTypeName = "抹尘清扫"
                        End Select

                        ' Only the four cleaning types feed the per-type sums, so system rows (0)
                        ' and state-change rows (2) add to the overall total but to no type sum.
                        ' Example: rows of room cleaning 10, stay-over 5 and state change 2 give a
                        ' total of 17, with room cleaning 10, stay-over 5, hourly 0 and dusting 0.
                        Select Case l_strTempDoTypeName
                            Case "房间清扫"
                                l_arrSumTypeValue(0) = l_arrSumTypeValue(0) + l_fltReportValue

                            Case "续住清扫"
                                l_arrSumTypeValue(1) = l_arrSumTypeValue(1) + l_fltReportValue

                            Case "钟点清扫"
                                l_arrSumTypeValue(2) = l_arrSumTypeValue(2) + l_fltReportValue

                            Case "抹尘清扫"
                                l_arrSumTypeValue(3) = l_arrSumTypeValue(3) + l_fltReportValue

                        End Select
                        '------------------------------------

                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("Remarks")) = False Then
                            l_itemX.SubItems.Add(Trim(mds.Tables(0).Rows(l_j).Item("Remarks")))
                        Else
                            l_itemX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("ListNo")) = False Then
                            ' The item Tag holds ListNo, which ButtonX4_Click places unquoted into
                            ' its UPDATE; a null ListNo becomes "0".
                            l_itemX.Tag = Trim(mds.Tables(0).Rows(l_j).Item("ListNo").ToString())
                        Else
                            l_itemX.Tag = "0"
                        End If

                        l_intFindRows = l_intFindRows + 1
                        ListView1.Items.Add(l_itemX)
                    Next l_j

                    ' Summary rows are added only when the query returned at least one row. The
                    ' total row shows the row count in column 0 and the summed value in column 8,
                    ' under the value column.
                    l_itemX = New ListViewItem()
                    l_itemX.Text = "合计: " & Trim(l_intFindRows.ToString()) & "条"

                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    ' Its operator-cell Tag is "0", so ButtonX4_Click rejects this row, and it
                    ' does the same for the blank and per-type rows below.
                    l_itemX.SubItems(1).Tag = "0"
                    l_itemX.SubItems.Add(Trim(l_fltSumValue.ToString()))
                    l_itemX.SubItems.Add(" ")
                    l_itemX.UseItemStyleForSubItems = True
                    l_itemX.BackColor = Color.MistyRose
                    ListView1.Items.Add(l_itemX)

                    ' A blank separator row, followed by one row for each cleaning type that shows
                    ' its sum in the first column.
                    l_itemX = New ListViewItem()
                    l_itemX.Text = " "
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems(1).Tag = "0"

                    ListView1.Items.Add(l_itemX)

                    l_itemX = New ListViewItem()
                    ' The first label refers to slot 0, which is filled from 房间清扫 rows.
                    l_itemX.Text = "正常清扫:" & Trim(l_arrSumTypeValue(0).ToString())
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems(1).Tag = "0"
                    ListView1.Items.Add(l_itemX)

                    l_itemX = New ListViewItem()
                    l_itemX.Text = "续住清扫:" & Trim(l_arrSumTypeValue(1).ToString())
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems(1).Tag = "0"
                    ListView1.Items.Add(l_itemX)

                    l_itemX = New ListViewItem()
                    l_itemX.Text = "钟点清扫:" & Trim(l_arrSumTypeValue(2).ToString())
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems(1).Tag = "0"
                    ListView1.Items.Add(l_itemX)

                    l_itemX = New ListViewItem()
                    l_itemX.Text = "抹尘清扫:" & Trim(l_arrSumTypeValue(3).ToString())
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems.Add(" ")
                    l_itemX.SubItems(1).Tag = "0"
                    ListView1.Items.Add(l_itemX)

                End If
            End If
            mds.Clear()
        End If

        ' Selection is restored by position. If the old index is past the end, for example after a
        ' narrower filter, nothing is selected.
        If ListView1.Items.Count > l_intSelRow Then
            ListView1.Items(l_intSelRow).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
err_:
        ' The error path also closes the wait indicator and leaves any rows already added in the
        ' list.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '刷新统计报表数据
    Private Sub RefreshReportTJ()
        ' Builds a day-by-cleaner grid of summed values for cleaning types 1, 3, 4 and 5. It has
        ' one column per cleaner found in the range, one row per day, a subtotal column on the
        ' right and a total row at the bottom; the type combo, the cleaner combo and the search
        ' box play no part here.
        On Error GoTo err_
        Dim l_intFindRows As Integer = 0
        Dim l_fltSumValue As Double = 0
        Dim l_fltReportValue As Double = 0
        Dim l_itemX As ListViewItem
        Dim l_intTotalRowCount As Integer
        Dim l_i As Integer, l_j As Integer, l_intRowIndex As Integer

        Dim l_strHotelDay As String = ""                    '记账日期
        Dim l_strUserName As String = ""                    '清扫员
        Dim l_strTempHotelDay As String = ""                '记账日期
        Dim l_intDayColIndex As Integer = 0                 '日期位于第几列

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ListView2.Items.Clear()
        ListView2.Sorting = Windows.Forms.SortOrder.None
        ' The columns are rebuilt on every load because the set of cleaners depends on the date
        ' range.
        ListView2.Columns.Clear()
        ListView2.Columns.Add("日期", 80)

        '处理列头：清扫员名称
        sqlstr = "SELECT User_Name FROM TR_Room_State_List WHERE (DoType=1 OR DoType=3 OR DoType=4 OR DoType=5) AND Chain_No='" & main_ParamList.m_strCurrentChainNo & "'"
        sqlstr = sqlstr & " AND TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        sqlstr = sqlstr & " GROUP BY User_Name ORDER BY User_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                l_intTotalRowCount = mds.Tables(0).Rows.Count
                If l_intTotalRowCount > 0 Then
                    l_intTotalRowCount = l_intTotalRowCount - 1
                    For l_i = 0 To l_intTotalRowCount
                        If IsDBNull(mds.Tables(0).Rows(l_i).Item("User_Name")) = False Then
                            l_strUserName = Trim(mds.Tables(0).Rows(l_i).Item("User_Name"))
                        Else
                            l_strUserName = ""
                        End If
                        If l_strUserName = "" Then
                            l_strUserName = "其他"
                        End If
                        ListView2.Columns.Add(l_strUserName, 70, HorizontalAlignment.Right) '
                    Next l_i
                End If
            End If
            mds.Clear()
        End If
        ' The subtotal column is always added last, so its index is the column count minus 1.
        ListView2.Columns.Add("小计", 80, HorizontalAlignment.Right)
        '-------------------------------

        l_intFindRows = 0
        l_intDayColIndex = 0

        ' Read after the columns are final. With N cleaners there are N + 2 columns: the date, N
        ' cleaners and the subtotal.
        Dim intColumnCount As Integer = ListView2.Columns.Count

        ' CONVERT style 23 turns TradeTime into a yyyy-mm-dd string, so the inner select groups
        ' each record by calendar day. The outer query then sums ClearValue per day and cleaner,
        ' ordered by day and then by name.
        sqlstr = "SELECT HotelDay,User_Name,SUM(ClearValue)AS SumValue FROM" & _
                            " (SELECT CONVERT(varchar(10), TradeTime, 23)AS HotelDay,User_Name,ClearValue"
        sqlstr = sqlstr & " FROM TR_Room_State_List WHERE (DoType=1 OR DoType=3 OR DoType=4 OR DoType=5) AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        sqlstr = sqlstr & " ) t GROUP BY t.HotelDay,t.User_Name ORDER BY t.HotelDay ASC,t.User_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                l_intTotalRowCount = mds.Tables(0).Rows.Count
                If l_intTotalRowCount > 0 Then
                    l_intTotalRowCount = l_intTotalRowCount - 1
                    For l_j = 0 To l_intTotalRowCount
                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("HotelDay")) = False Then
                            l_strHotelDay = Trim(mds.Tables(0).Rows(l_j).Item("HotelDay"))
                        Else
                            l_strHotelDay = ""
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("User_Name")) = False Then
                            l_strUserName = Trim(mds.Tables(0).Rows(l_j).Item("User_Name"))
                        Else
                            l_strUserName = ""
                        End If
                        If l_strUserName = "" Then
                            l_strUserName = "其他"
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_j).Item("SumValue")) = False Then
                            l_fltReportValue = mds.Tables(0).Rows(l_j).Item("SumValue")
                        Else
                            l_fltReportValue = 0.0
                        End If

                        '-------------------------------------------------
                        If l_strHotelDay <> l_strTempHotelDay Then
                            '处理行
                            l_itemX = New ListViewItem()
                            l_itemX.Text = l_strHotelDay
                            For l_i = 1 To intColumnCount - 1
                                '自动产生后续列
                                l_itemX.SubItems.Add(" ")
                            Next l_i
                            ListView2.Items.Add(l_itemX)
                            l_intDayColIndex = ListView2.Items.Count - 1

                            l_strTempHotelDay = l_strHotelDay
                        End If
                        '-------------------------------------------------

                        If l_fltReportValue <> 0 Then
                            l_intRowIndex = GetDayAndUserCol(l_strUserName)
                            If l_intRowIndex > 0 Then
                                ListView2.Items(l_intDayColIndex).SubItems(l_intRowIndex).Text = Trim(l_fltReportValue.ToString())
                            End If
                        End If
                    Next l_j
                End If
            End If
            mds.Clear()
        End If

        ' Row subtotals: l_intTotalRowCount now counts only the day rows, because the total row
        ' has not been added yet, and columns 1 to count-2 are the cleaner cells. Example with
        ' cleaners A and B: a day with A 3 and B 2 gets 5 in the subtotal column.
        l_intTotalRowCount = ListView2.Items.Count
        intColumnCount = ListView2.Columns.Count

        For l_i = 0 To l_intTotalRowCount - 1
            l_fltSumValue = 0
            For l_j = 1 To intColumnCount - 2
                l_fltReportValue = main_ParamList.StringToDouble(ListView2.Items(l_i).SubItems(l_j).Text)
                l_fltSumValue = l_fltSumValue + l_fltReportValue
            Next l_j
            ListView2.Items(l_i).SubItems(intColumnCount - 1).Text = Trim(l_fltSumValue.ToString())
            ListView2.Items(l_i).SubItems(intColumnCount - 1).BackColor = Color.Linen
            ' Switched off so that the subtotal cell's own Linen background shows.
            ListView2.Items(l_i).UseItemStyleForSubItems = False
        Next l_i

        '添加合计行
        l_itemX = New ListViewItem()
        l_itemX.Text = " 合 计"
        For l_i = 1 To intColumnCount - 1
            '自动产生后续列
            l_itemX.SubItems.Add(" ")
        Next l_i
        l_itemX.BackColor = Color.Linen
        l_itemX.UseItemStyleForSubItems = True
        ListView2.Items.Add(l_itemX)

        ' Column totals run over every day row and include the subtotal column, so its total
        ' equals the sum of the cleaner totals. Continuing the example, a second day of A 4 and B
        ' 1 gives a total row of A 7, B 3 and subtotal 10.
        For l_j = 1 To intColumnCount - 1          '从第一个清扫员开始，不是汇总
            l_fltSumValue = 0
            For l_i = 0 To l_intTotalRowCount - 1           '从第一行开始，最后是合计行
                l_fltReportValue = main_ParamList.StringToDouble(ListView2.Items(l_i).SubItems(l_j).Text)
                l_fltSumValue = l_fltSumValue + l_fltReportValue
            Next l_i
            ListView2.Items(l_intTotalRowCount).SubItems(l_j).Text = Trim(l_fltSumValue.ToString())
        Next l_j

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
err_:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Function GetDayAndUserCol(ByVal p_strUserName As String) As Integer
        ' Finds the column whose header text equals the cleaner name. It searches only columns 1
        ' to count-2, so neither the date column nor the subtotal column can match, and it returns
        ' 0 when nothing matches or an error occurs.
        On Error GoTo err_
        GetDayAndUserCol = 0
        Dim l_i As Integer
        Dim l_intTotalRowCount As Integer = ListView2.Columns.Count - 1
        For l_i = 1 To l_intTotalRowCount - 1
            If Trim(ListView2.Columns(l_i).Text) = p_strUserName Then
                Return l_i
            End If
        Next l_i
        Exit Function
err_:
        Err.Clear()
        Return GetDayAndUserCol
    End Function

    Private Sub ButtonX2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo err_
        ' The print-settings dialog receives the visible tab's list, a title and a subtitle. The
        ' detail tab's subtitle also names the type filter; the statistics tab's does not.
        Dim l_frmLsitViewParamSet As frmListViewPrintSet = New frmListViewPrintSet()
        Select Case TabControl1.SelectedTabIndex         '
            Case 0
                l_frmLsitViewParamSet.m_objListView = ListView1
                l_frmLsitViewParamSet.m_strReportTitle = TabControl1.SelectedTab.Text
                l_frmLsitViewParamSet.m_strReportSubTitle = "登记时间:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59, 类型:" & Trim(ComboBoxX1.Text)
            Case 1
                l_frmLsitViewParamSet.m_objListView = ListView2
                l_frmLsitViewParamSet.m_strReportTitle = TabControl1.SelectedTab.Text
                l_frmLsitViewParamSet.m_strReportSubTitle = "登记时间:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59"
            Case Else
                Exit Sub
        End Select


        l_frmLsitViewParamSet.ShowDialog()

        ' When the dialog saved a new layout, the layout is read back into the same list, so its
        ' columns and header clickability change at once.
        If l_frmLsitViewParamSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(l_frmLsitViewParamSet.m_objListView) = True Then
                l_frmLsitViewParamSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                l_frmLsitViewParamSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        ' The dialog is shown modally and has finished by this point, so it is disposed here.
        l_frmLsitViewParamSet.Dispose()
        l_frmLsitViewParamSet = Nothing

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX1.Click
        ' Both Tags are cleared so the other tab reloads with the new filters the next time it is
        ' shown; only the visible tab is reloaded now.
        TabControl1.Tabs(0).Tag = ""            '标记没有刷新
        TabControl1.Tabs(1).Tag = ""            '标记没有刷新

        Select Case TabControl1.SelectedTabIndex         '
            Case 0
                RefreshReport()
            Case 1
                RefreshReportTJ()
        End Select

    End Sub

    Private Sub TextBoxX1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        ' Enter in the search box runs the same query as the query button.
        If e.KeyCode = Keys.Enter Then
            Call ButtonX1_Click(sender, e)
        End If

    End Sub

    Private Sub ComboBoxX1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxX1.SelectedIndexChanged
        On Error GoTo err_
        ' Choosing a type or a cleaner moves focus to the search box, so pressing Enter there runs
        ' the query.
        TextBoxX1.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ComboBoxX2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxX2.SelectedIndexChanged
        On Error GoTo err_
        TextBoxX1.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(sender As Object, e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_
        ' When history lookups are not allowed, a start date earlier than the report server day is
        ' moved up to that day and keeps the picker's time of day. The assignment raises this
        ' event again, but the new value is no longer earlier, so the handler stops there.
        If main_ParamList.m_blnReportFindLongDay = False Then     '前台不允许查询历史时间
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX4_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX4.Click
        ' Edits the cleaner, type and value of the selected detail row.
        On Error GoTo err_
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                Dim l_intNewDoType As Integer
                Dim l_intOldDoType As Integer
                Dim l_fltNewValue As Double
                Dim l_fltOldValue As Double

                Dim l_strListno As String
                Dim l_strOldUserName As String
                Dim l_strNewUserName As String
                Dim l_strRoomNo As String
                Dim l_strTradeTime As String

                l_intOldDoType = main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(1).Tag)
                ' The type Tag must be 1, 3, 4 or 5. This rejects system and state-change rows,
                ' and also the total, separator and per-type rows, whose Tag is "0".
                If l_intOldDoType <> 1 And l_intOldDoType <> 3 And l_intOldDoType <> 4 And l_intOldDoType <> 5 Then
                    '只有清扫才可更改
                    Exit Sub
                End If

                ' The old values are read from the displayed cells by position (7 cleaner, 8
                ' value, 0 time, 3 room) and passed to the edit dialog.
                l_strListno = Trim(ListView1.SelectedItems(0).Tag)
                l_strOldUserName = Trim(ListView1.SelectedItems(0).SubItems(7).Text)
                l_fltOldValue = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(8).Text)

                l_strTradeTime = Trim(ListView1.SelectedItems(0).Text)

                l_strRoomNo = Trim(ListView1.SelectedItems(0).SubItems(3).Text)

                Dim l_frmReportRoomStateEdit As frmReportRoomStateEdit = New frmReportRoomStateEdit()
                l_frmReportRoomStateEdit.m_strUserName = l_strOldUserName
                l_frmReportRoomStateEdit.m_intOldDoType = l_intOldDoType
                l_frmReportRoomStateEdit.m_fltOldValue = l_fltOldValue
                l_frmReportRoomStateEdit.m_strRoomNo = l_strRoomNo

                l_frmReportRoomStateEdit.ShowDialog()

                ' The dialog reports its result through m_blnUpdateFlag; nothing is written when
                ' it closes without setting it.
                If l_frmReportRoomStateEdit.m_blnUpdateFlag = True Then
                    l_strNewUserName = l_frmReportRoomStateEdit.m_strUserName
                    l_intNewDoType = l_frmReportRoomStateEdit.m_intNewDoType
                    l_fltNewValue = l_frmReportRoomStateEdit.m_fltNewValue

                    ' The WHERE clause repeats the cleaning-type check, so the database row
                    ' changes only if it is still a cleaning record. The new cleaner name has its
                    ' quotes doubled, and ListNo comes from the row Tag.
                    sqlstr = "UPDATE TR_Room_State_List SET User_Name='" & Replace(Trim(l_strNewUserName), "'", "''") & "',DoType=" & Trim(l_intNewDoType.ToString()) & _
                          ",ClearValue=" & Trim(l_fltNewValue.ToString()) & " WHERE ListNo=" & l_strListno & " AND (DoType=1 OR DoType=3 OR DoType=4 OR DoType=5)"

                    ' The list is reloaded and the change logged only after the UPDATE succeeds.
                    ' The log line records cleaner, type and value as old->new, followed by the
                    ' room and the time.
                    If RunCommSql(sqlstr, True, False, False) = True Then
                        Call RefreshReport()
                        WriteUsedInform("清扫调整:清扫员 " & l_strOldUserName & "->" & l_strNewUserName & _
                                        ",房号:" & l_strRoomNo & ",方式:" & GetDoTypeName(l_intOldDoType) & "->" & GetDoTypeName(l_intNewDoType) & _
                                        ",金额:" & Trim(l_fltOldValue.ToString()) & "->" & Trim(l_fltNewValue.ToString()) & ",清扫时间:" & l_strTradeTime)
                    End If

                End If

                l_frmReportRoomStateEdit.Dispose()
                l_frmReportRoomStateEdit = Nothing

            End If
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row runs the same edit path as the edit button.
        Call ButtonX4_Click(sender, e)
    End Sub

    '获取清扫类型名称
    '清扫类型 0:系统自动,1:房间清扫,2:更改房态,3:续住清扫,4:钟点清扫,5:抹尘清扫
    Private Function GetDoTypeName(ByVal p_intDoType As Integer) As String
        ' Turns a DoType code into the same names used in the list and the type combo; any other
        ' code gives an empty string.
        On Error GoTo err_
        GetDoTypeName = ""
        Select Case p_intDoType
            Case 0
                Return "系统自动"
            Case 1
                Return "房间清扫"
            Case 2
                Return "更改房态"
            Case 3
                Return "续住清扫"
            Case 4
                Return "钟点清扫"
            Case 5
                Return "抹尘清扫"
        End Select
        Exit Function
err_:
        Err.Clear()
    End Function
End Class
