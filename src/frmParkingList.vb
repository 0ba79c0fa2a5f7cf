''' <summary>
''' Shows parking records for the current chain in a list view, filtered by a date range, a used
''' state, a printed state and a search text. RefreshReport builds the SQL into the shared sqlstr,
''' loads it into the shared dataset mds, fills ListView1 and appends a totals row. Load has to call
''' InitBasicItem before RefreshReport, because the filters are read from the combo texts. The other
''' handlers start a refresh, re-sort the list, open the print setup dialog or open the edit dialog
''' for the selected row. The edit dialog's row keys come from the list columns and the Tag.
''' </summary>
Public Class frmParkingList
    Private Sub frmParkingList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler

        Exit Sub
ErrorHandler:
        Call Err.Clear()
    End Sub

    Private Sub frmParkingList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrorHandler
        Call SetFormIcon(Me)

        '日期调整
        DateTime1.Value = Today
        ' AddHours(23.9999) ends the range at 23:59:59.64 on the same day, so both pickers show
        ' today. RefreshReport reads only the date part of either picker.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)

        Call InitBasicItem()
        Call RefreshReport()
        ' The report config result decides whether the headers can be clicked, and so whether
        ' ColumnClick sorting is reachable at all.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        Exit Sub
ErrorHandler:
        Call Err.Clear()

    End Sub

    ''' <summary>
    ''' Sorts by the clicked column. The sorter's direction comes from the order in effect before
    ''' the click, and Sorting is flipped for the next click. After a refresh Sorting is None, so
    ''' the first click sorts descending and sets Ascending, and the second click sorts ascending
    ''' and sets Descending.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler

        Dim LvwColumnSorter As New clsListViewSort(e.Column)
        LvwColumnSorter.bAscending = (ListView1.Sorting = SortOrder.Ascending)
        If LvwColumnSorter.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If

        ' Assigning the sorter sorts the items right away. Clearing it afterwards means later
        ' Items.Add calls during a refresh are not reordered by this comparer.
        ListView1.ListViewItemSorter = LvwColumnSorter
        ListView1.ListViewItemSorter = Nothing

        Exit Sub
ErrorHandler:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches the group boxes to the right and bottom of the client area and keeps the list
    ''' inset by 4 and 10 pixels. Any sizing error is cleared.
    ''' </summary>
    Private Sub ReSizeForm()

        '窗体最大最小化自动调节大小
        On Error GoTo ErrorHandler
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
ErrorHandler:
        Call Err.Clear()
    End Sub

    Private Sub frmParkingList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    ''' <summary>
    ''' Adds the entries without clearing the lists first, so it must run only once, which Load
    ''' does. RefreshReport matches on these exact texts, and "&lt;所有&gt;" adds no condition.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo ErrorHandler
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox1.Items.Add("未使用")
        ComboBox1.Items.Add("已使用")
        ComboBox2.Items.Add("未打印")
        ComboBox2.Items.Add("已打印")

        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"

        Exit Sub
ErrorHandler:
        Call Err.Clear()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo ErrorHandler
        ' The wait indicator is closed on both the normal exit and the error path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Stays 0 when nothing is selected, so after any refresh that returns rows, the first row
        ' ends up selected.
        Dim selectedIndex As Integer
        If ListView1.SelectedItems.Count > 0 Then
            selectedIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        ListView1.Sorting = SortOrder.None

        Dim CurrencyTradeTime As Date
        Dim CurrencySale_Total As Double = 0
        Dim CurrencySale As Double

        Dim subItem As ListViewItem
        Dim CurrencyValue As String
        Dim CurrencyItemID As Long

        sqlstr = "SELECT ListNo,TradeTime,Order_No,Room_No,Meal_Date,Meal_Price," & _
            "PrintTimes,UserName,UsedFlag,UsedTime,UsedMan,RoomManName,BListNo,CarNo FROM TR_Room_Parking_List"

        ' The start bound is the DateTime1 date at midnight and the end bound is the DateTime2
        ' date at 23:59:59, so the time parts of both pickers are ignored.
        sqlstr = sqlstr & " WHERE Chain_No='" & Trim$(main_ParamList.m_strCurrentChainNo) & "'" & " AND TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"

        ' Any text other than the two states, including "<所有>", leaves the used flag unfiltered.
        CurrencyValue = Trim(ComboBox1.Text)
        If CurrencyValue = "未使用" Then
            sqlstr = sqlstr & " AND UsedFlag=0"
        ElseIf CurrencyValue = "已使用" Then
            sqlstr = sqlstr & " AND UsedFlag>0"
        End If

        CurrencyValue = Trim(ComboBox2.Text)
        If CurrencyValue = "未打印" Then
            sqlstr = sqlstr & " AND PrintTimes=0"
        ElseIf CurrencyValue = "已打印" Then
            sqlstr = sqlstr & " AND PrintTimes>0"
        End If

        ' A search text matches Order_No, Room_No or RoomManName exactly, or ListNo as a number.
        ' Single quotes are doubled for the text columns, so O'Neil becomes 'O''Neil'.
        CurrencyValue = Trim(TextBox1.Text)
        If CurrencyValue.Length > 0 Then
            CurrencyItemID = main_ParamList.StringToLong(CurrencyValue)
            Dim CurrencySqlValue As String = Replace(CurrencyValue, "'", "''")
            sqlstr = sqlstr & " AND (Order_No='" & CurrencySqlValue & "' OR Room_No='" & CurrencySqlValue & "' OR ListNo=" & Trim$(CurrencyItemID.ToString) & " OR RoomManName='" & CurrencySqlValue & "')"
        End If

        sqlstr = sqlstr & " Order By ListNo" & " ASC"

        ' Empties the previous dataset before the variable is replaced by the new result.
        If mds IsNot Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then

                Dim RowsCount As Integer = mds.Tables(0).Rows.Count

                ' RowsCount becomes the last row index. An empty result jumps to label 100,
                ' skipping both the rows and the totals row, so the list stays empty.
                If RowsCount > 0 Then
                    RowsCount = RowsCount - 1
                Else
                    GoTo 100
                End If

                For RecordIndex As Integer = 0 To RowsCount

                    ' Each row has 13 columns in a fixed order: time, order, room, meal date,
                    ' price, print times, car number, user, used, used time, used by, ListNo, room
                    ' guest name. Null fields get a single space so later columns never shift.
                    ' ButtonX4 relies on ListNo being subitem 11.
                    subItem = New ListViewItem

                    '1: 时间
                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("TradeTime")) = False Then
                        CurrencyTradeTime = mds.Tables(0).Rows(RecordIndex).Item("TradeTime")
                        subItem.Text = CurrencyTradeTime.ToString("yyyy-MM-dd HH:mm")
                    Else
                        subItem.Text = " "
                    End If

                    '2: 订单号
                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("Order_No")) = False Then
                        CurrencyValue = Trim$(mds.Tables(0).Rows(RecordIndex).Item("Order_No"))
                        subItem.SubItems.Add(CurrencyValue)
                    Else
                        subItem.SubItems.Add(" ")
                    End If

                    '3: 房号
                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("Room_No")) = False Then
                        CurrencyValue = Trim$(mds.Tables(0).Rows(RecordIndex).Item("Room_No"))
                        subItem.SubItems.Add(CurrencyValue)
                    Else
                        subItem.SubItems.Add(" ")
                    End If

                    '4: 日期
                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("Meal_Date")) = False Then
                        CurrencyTradeTime = mds.Tables(0).Rows(RecordIndex).Item("Meal_Date")
                        subItem.SubItems.Add(CurrencyTradeTime.ToString("yyyy-MM-dd"))
                    Else
                        subItem.SubItems.Add(" ")
                    End If

                    '5: 金额
                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("Meal_Price")) = False Then
                        ' Only non-null prices are added to the total shown on the totals row.
                        CurrencySale = mds.Tables(0).Rows(RecordIndex).Item("Meal_Price")
                        subItem.SubItems.Add(Trim$(CurrencySale.ToString))

                        CurrencySale_Total = CurrencySale_Total + CurrencySale
                    Else
                        subItem.SubItems.Add(" ")
                    End If

                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("PrintTimes")) = False Then
                        CurrencyValue = Trim$(mds.Tables(0).Rows(RecordIndex).Item("PrintTimes").ToString)
                        subItem.SubItems.Add(CurrencyValue)
                    Else
                        subItem.SubItems.Add(" ")
                    End If

                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("CarNo")) = False Then
                        CurrencyValue = Trim$(mds.Tables(0).Rows(RecordIndex).Item("CarNo"))
                        subItem.SubItems.Add(CurrencyValue)
                    Else
                        subItem.SubItems.Add(" ")
                    End If

                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("UserName")) = False Then
                        CurrencyValue = Trim$(mds.Tables(0).Rows(RecordIndex).Item("UserName"))
                        subItem.SubItems.Add(CurrencyValue)
                    Else
                        subItem.SubItems.Add(" ")
                    End If

                    ' The used column shows "使用" only when UsedFlag is greater than 0. Zero or
                    ' null leaves it blank.
                    CurrencyValue = " "
                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("UsedFlag")) = False Then
                        If mds.Tables(0).Rows(RecordIndex).Item("UsedFlag") > 0 Then
                            CurrencyValue = "使用"
                        End If
                    End If

                    subItem.SubItems.Add(CurrencyValue)

                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("UsedTime")) = False Then
                        CurrencyTradeTime = mds.Tables(0).Rows(RecordIndex).Item("UsedTime")
                        ' A UsedTime before 2001 is shown blank, like a null.
                        If CurrencyTradeTime.Year < 2001 Then
                            subItem.SubItems.Add(" ")
                        Else
                            subItem.SubItems.Add(CurrencyTradeTime.ToString("yyyy-MM-dd HH:mm"))
                        End If
                    Else
                        subItem.SubItems.Add(" ")
                    End If

                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("UsedMan")) = False Then
                        CurrencyValue = Trim$(mds.Tables(0).Rows(RecordIndex).Item("UsedMan"))
                        subItem.SubItems.Add(CurrencyValue)
                    Else
                        subItem.SubItems.Add(" ")
                    End If

                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("ListNo")) = False Then
                        subItem.SubItems.Add(Trim$(mds.Tables(0).Rows(RecordIndex).Item("ListNo").ToString))
                    Else
                        subItem.SubItems.Add(" ")
                    End If

                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("RoomManName")) = False Then
                        CurrencyValue = Trim$(mds.Tables(0).Rows(RecordIndex).Item("RoomManName"))
                        subItem.SubItems.Add(CurrencyValue)
                    Else
                        subItem.SubItems.Add(" ")
                    End If

                    'Tag
                    If IsDBNull(mds.Tables(0).Rows(RecordIndex).Item("BListNo")) = False Then
                        CurrencyValue = Trim$(mds.Tables(0).Rows(RecordIndex).Item("BListNo").ToString)
                        subItem.Tag = CurrencyValue
                    Else
                        subItem.Tag = "0"
                    End If


                    ListView1.Items.Add(subItem)
                Next

                ' The count is RowsCount + 1, the real row count; for example, 3 rows give
                ' RowsCount 2 and the label "3 条". The three blanks place the price total under
                ' the price column.
                subItem = New ListViewItem
                subItem.Text = "合计:  " & Trim$((RowsCount + 1).ToString) & " 条"
                subItem.SubItems.Add(" ")
                subItem.SubItems.Add(" ")
                subItem.SubItems.Add(" ")

                subItem.SubItems.Add(Trim$(CurrencySale_Total.ToString))

                subItem.SubItems.Add(" ")
                subItem.SubItems.Add(" ")
                subItem.SubItems.Add(" ")
                subItem.SubItems.Add(" ")
                subItem.SubItems.Add(" ")
                subItem.SubItems.Add(" ")
                subItem.SubItems.Add(" ")

                ' Makes the MistyRose background cover the whole totals row, not just its first
                ' cell.
                subItem.UseItemStyleForSubItems = True
                subItem.BackColor = Color.MistyRose

                ListView1.Items.Add(subItem)

            End If
100:
            ' Reached by both the filled and the empty paths. The rows now live in the list, so
            ' the dataset is emptied but kept.
            mds.Clear()
        End If

        ' Reselects the old position, not the old record. If the list is now shorter, nothing is
        ' selected, and the old index may now land on the totals row.
        If ListView1.Items.Count > selectedIndex Then
            ListView1.Items(selectedIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub

ErrorHandler:
        ' A failure partway through leaves whatever rows were already added in the list.
        UcWaiterFor1.CloseWaitFor()
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Hands the list and a subtitle built from the current dates and filters to the print setup
    ''' dialog. If the dialog saved a config, the config is read again so the header clickability
    ''' matches it.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrorHandler
        Dim objListViewPrintSet As New frmListViewPrintSet()
        objListViewPrintSet.m_objListView = ListView1
        objListViewPrintSet.m_strReportTitle = Me.Text
        objListViewPrintSet.m_strReportSubTitle = "日期:" & _
        DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
        ", 状态:" & Trim$(ComboBox1.Text) & ", 打印:" & Trim$(ComboBox2.Text)

        Call objListViewPrintSet.ShowDialog()

        If objListViewPrintSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        objListViewPrintSet.Dispose()
        objListViewPrintSet = Nothing

        Exit Sub
ErrorHandler:
        Call Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click

        Me.Close()

    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Enter in the search box refreshes immediately, just like the refresh button.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If

    End Sub

    ''' <summary>
    ''' Changing a filter only moves focus to the search box; the list is not reloaded until Enter
    ''' or the refresh button.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ErrorHandler
        TextBox1.Focus()

        Exit Sub
ErrorHandler:
        Call Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo ErrorHandler
        TextBox1.Focus()

        Exit Sub
ErrorHandler:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' When long-range lookup is off, a start date before m_datReportServerDay is moved to that
    ''' day, keeping the picked time. Setting Value here raises ValueChanged again, but the new
    ''' value is no longer earlier, so it stops after one pass.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHandler

        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If

        Exit Sub
ErrorHandler:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Needs a selected row with a non-blank ListNo in subitem 11. The totals row holds a single
    ''' space there, so it and rows with a null ListNo open nothing. The list is reloaded only if
    ''' the edit dialog reports an update.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo ErrorHandler

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If Trim$(ListView1.SelectedItems(0).SubItems(11).Text).Length > 0 Then
                    Dim objParkingEdit As New frmParkingEdit
                    objParkingEdit.m_blnNewFlag = False
                    objParkingEdit.m_strBListNo = Trim$(ListView1.SelectedItems(0).Tag)
                    objParkingEdit.m_strCListNo = Trim$(ListView1.SelectedItems(0).SubItems(11).Text)
                    Call objParkingEdit.ShowDialog()
                    If objParkingEdit.m_blnUpdateFlag Then
                        Call RefreshReport()
                    End If
                    objParkingEdit.Dispose()
                    objParkingEdit = Nothing
                End If
            End If
        End If

        Exit Sub
ErrorHandler:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-click follows the button's enabled state, so disabling ButtonX4 also blocks editing
    ''' by double-click.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo ErrorHandler
        If ButtonX4.Enabled Then
            Call ButtonX4_Click(sender, e)
        End If
        Exit Sub
ErrorHandler:
        Call Err.Clear()
    End Sub
End Class
