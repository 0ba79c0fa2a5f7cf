''' <summary>
''' Lists shift hand-over records for the current chain within a chosen time range and audit state,
''' and lets the user print, edit, open or delete the selected record. Load sets the default range
''' to today and the filter to unaudited, then RefreshReport queries TR_PayOther_List and builds one
''' ListView row per record, followed by a totals row. Each record row holds a received block and a
''' handed-over block, each with nine payment amounts and a row total. The edit, open and delete
''' handlers read the selected row's sub-item texts and tags back by fixed index, so they depend on
''' the exact column layout that RefreshReport produces. Most methods clear any runtime error and
''' return quietly, so a failure shows up only as a step that did not happen.
''' </summary>
Public Class frmReportPayOtherList

    ''' <summary>
    ''' Stays True while Load runs, so ComboBox1_SelectedIndexChanged does nothing while Load sets
    ''' the default filter text; Load sets it to False as its last step.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    Private Sub frmReportPayOtherList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The handler only installs an error trap and does no work, so closing is never cancelled
        ' here.
        On Error GoTo PROC_ERR

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub frmReportPayOtherList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo PROC_ERR
        ' Escape closes the form through the same handler as ButtonX3, but only while that button
        ' is enabled, so disabling the button also disables Escape.
        If e.KeyCode = Keys.Escape AndAlso ButtonX3.Enabled = True Then
            Call ButtonX3_Click(sender, e)
        End If
PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub frmReportPayOtherList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        Call SetFormIcon(Me)
        ' The default range is the whole of today: Today gives midnight, and adding 23.999999
        ' hours reaches about 23:59:59.996, which the query formats as 23:59:59.
        DateTime1.Value = Today
        DateTime2.Value = DateTime1.Value.AddHours(23.999999)

        ' RefreshReport matches these entries by text: '未审核' adds CheckFlag=0, '已审核' adds
        ' CheckFlag=1, and '<所有>' or any other text adds no audit condition.
        ComboBox1.Items.Add("<所有>")
        ComboBox1.Items.Add("未审核")
        ComboBox1.Items.Add("已审核")

        ' Setting the text can raise SelectedIndexChanged; m_blnIsFristRefresh is still True at
        ' this point, so that handler returns at once.
        ComboBox1.Text = "未审核"

        Call RefreshReport()

        ' Column headers accept clicks, and so allow ListView1_ColumnClick sorting, only when
        ' ReadReportConfigSub returns True; the same check is repeated after the print settings
        ' dialog saves its configuration.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Cleared last so that filter changes made after loading move focus to the list.
        m_blnIsFristRefresh = False
PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        '当用户单击列标题时将调用此方法
        'sender 导致事件发生的对象
        'e 包含事件数据的 ColumnClickEventArgs
        '更多信息: http://msdn.microsoft.com/zh-cn/library/system.windows.forms.listview.columnclick.aspx
        Dim blnIsAscInFlag As Boolean

        On Error GoTo PROC_ERR

        ' 使用 ListViewItemSorter 属性按用户单击的列排序项
        Dim CS As New clsListViewSort(e.Column)

        ' Reads the direction left by the previous click. RefreshReport resets Sorting to None, so
        ' the first click after a refresh takes the Else branch: bAscending becomes False and
        ' Sorting becomes Ascending. The next click, on any column, then takes the first branch,
        ' so the branches alternate from click to click.
        blnIsAscInFlag = (ListView1.Sorting = SortOrder.Ascending)
        ' Reverse the current sort direction for this column.
        If blnIsAscInFlag = True Then
            CS.bAscending = True
            ListView1.Sorting = SortOrder.Descending
        Else
            CS.bAscending = False
            ListView1.Sorting = SortOrder.Ascending
        End If

        ' 将对象实例分配到 ListView。

        ListView1.ListViewItemSorter = CS
        ' Assigning the sorter orders the items by the clicked column, and it is detached straight
        ' afterwards. The totals row is an ordinary item and is sorted together with the record
        ' rows.
        ListView1.ListViewItemSorter = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo PROC_ERR
        ' GroupBox1 keeps its left edge and stretches to the right edge of the client area, while
        ' GroupBox2 takes the same width and runs to the bottom. With a client area of 800 by 600,
        ' GroupBox1.Left 10 and GroupBox2.Top 80, both boxes become 790 wide, GroupBox2 becomes
        ' 520 high, and ListView1 becomes 786 by 510.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ' The list is 4 pixels narrower and 10 pixels shorter than its group box; its own Left and
        ' Top are not moved.
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub frmReportPayOtherList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Re-lays out the controls on every size change of the form.
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from TR_PayOther_List for the chosen range, chain and audit state. Each
    ''' record becomes one row of 26 sub-items in a fixed order: TradeTime, TradeMan, audit state,
    ''' StartTime, EndTime, nine received amounts (5-13), received total (14), nine handed-over
    ''' amounts (15-23), handed-over total (24) and Remarks (25). ButtonX4, ButtonX5 and ButtonX6
    ''' read these positions back, so inserting or moving a column must be matched there.
    ''' </summary>
    Private Sub RefreshReport()
        '1----现金,2----信用卡,3----会员折,4----签单,5----抵用券,6----微信,7----支付宝,8----扫码支付
        Dim i As Integer, j As Integer, lngRows As Integer
        Dim str1 As String
        Dim datTmp As Date
        Dim dblVal As Double, dblValTrSub As Double, dblValTrTotal As Double
        Dim dblCashVal As Double, dblAllCashVal As Double
        ' Slots 0 to 8 accumulate the nine payment columns in the order they are read (Cash,
        ' Credit, VIP, Hang, Ticket, WX, ALI, SM, Other), and slot 9 accumulates the row totals.
        ' dblPayLastVal holds the received block and dblPayUpVal holds the handed-over block.
        Dim dblPayUpVal(9) As Double
        Dim dblPayLastVal(9) As Double

        On Error GoTo PROC_ERR
        ' The wait indicator opened here is closed on both the normal path and the error path.
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The permission that enables ButtonX6 is re-read on every refresh, not only at load.
        If GetUserLimits("men_bar379") = True Then
            ButtonX6.Enabled = True
        Else
            ButtonX6.Enabled = False
        End If

        For i = 0 To 9
            dblPayUpVal(i) = 0
            dblPayLastVal(i) = 0
        Next
        dblAllCashVal = 0

        Dim li As ListViewItem
        Dim j1 As Integer
        j1 = 0
        ' Remembers the selected row's position before the list is cleared, so the same position
        ' can be selected again after the rebuild if it still exists. For example, with row 5
        ' selected and a new result of 3 records plus the totals row (4 items), nothing is
        ' selected.
        If ListView1.SelectedItems.Count > 0 Then
            j1 = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()
        ' Turns off ListView sorting so rows keep the ListNo order returned by the query instead
        ' of being re-sorted as they are added.
        ListView1.Sorting = SortOrder.None

        ' The range is inclusive at both ends and is compared as text formatted to whole seconds.
        ' The chain number has its single quotes doubled so it stays inside the string literal.
        sqlstr = "SELECT * FROM TR_PayOther_List WHERE TradeTime>='" & _
            DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " AND TradeTime<='" & _
            DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
            "' AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        ' Only these two texts add a CheckFlag condition; '<所有>', or typed text matching neither,
        ' leaves every audit state in the result.
        Select Case Trim(ComboBox1.Text)
            Case "未审核"
                sqlstr = sqlstr & " AND CheckFlag=0"
            Case "已审核"
                sqlstr = sqlstr & " AND CheckFlag=1"

        End Select

        sqlstr = sqlstr & " ORDER BY ListNo ASC"
        mds = GetDateSet(sqlstr, True, False)

        ' When no data set or no table comes back, the list stays empty and no totals row is
        ' added.
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRows = mds.Tables(0).Rows.Count
                If lngRows > 0 Then
                    ' lngRows becomes the last row index, so the loop runs once per record.
                    lngRows = lngRows - 1

                    For i = 0 To lngRows
                        li = New ListViewItem
                        ' Null cells show a single space so every row still gets a sub-item at
                        ' every position. TradeTime is shown to the minute, while StartTime and
                        ' EndTime keep their seconds.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                            datTmp = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                            li.Text = datTmp.ToString("yyyy-MM-dd HH:mm")
                        Else
                            li.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) = False Then
                            li.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("TradeMan"))))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        ' Audit state defaults to unaudited: a null CheckFlag stays unaudited, and
                        ' any value above zero counts as audited.
                        str1 = "未审核"
                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckFlag")) = False Then
                            If mds.Tables(0).Rows(i).Item("CheckFlag") > 0 Then
                                str1 = "已审核"
                            End If
                        End If

                        li.SubItems.Add(str1)

                        If IsDBNull(mds.Tables(0).Rows(i).Item("StartTime")) = False Then
                            datTmp = CDate(mds.Tables(0).Rows(i).Item("StartTime"))
                            li.SubItems.Add(datTmp.ToString("yyyy-MM-dd HH:mm:ss"))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("EndTime")) = False Then
                            datTmp = CDate(mds.Tables(0).Rows(i).Item("EndTime"))
                            li.SubItems.Add(datTmp.ToString("yyyy-MM-dd HH:mm:ss"))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        ' Each present amount is shown unrounded and is added both to this row's
                        ' received total and to its column's running total; a null amount shows a
                        ' space and adds nothing. For example, Cash 100, Credit null and WX 30.5
                        ' give a received total of 130.5.
                        dblCashVal = 0
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayLast_Cash")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayLast_Cash"))
                            ' The received row total restarts from zero. The cash value and each
                            ' following non-null payment type add to it.
                            dblCashVal = dblCashVal + dblVal

                            dblPayLastVal(0) = dblPayLastVal(0) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayLast_Credit")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayLast_Credit"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayLastVal(1) = dblPayLastVal(1) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayLast_VIP")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayLast_VIP"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayLastVal(2) = dblPayLastVal(2) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayLast_Hang")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayLast_Hang"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayLastVal(3) = dblPayLastVal(3) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayLast_Ticket")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayLast_Ticket"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayLastVal(4) = dblPayLastVal(4) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayLast_WX")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayLast_WX"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayLastVal(5) = dblPayLastVal(5) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayLast_ALI")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayLast_ALI"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayLastVal(6) = dblPayLastVal(6) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayLast_SM")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayLast_SM"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayLastVal(7) = dblPayLastVal(7) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayLast_Other")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayLast_Other"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayLastVal(8) = dblPayLastVal(8) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        ' Slot 9 collects the received row totals, so the totals row's received
                        ' total matches the sum of its nine column totals.
                        dblPayLastVal(9) = dblPayLastVal(9) + dblCashVal
                        ' The received row total is written at sub-item 14, between the received
                        ' and handed-over blocks.
                        li.SubItems.Add(Trim(dblCashVal.ToString))

                        dblCashVal = 0
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_Cash")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayUp_Cash"))
                            ' The handed-over row total restarts from zero, then adds the handed-over cash.
                            dblCashVal = dblCashVal + dblVal
                            dblPayUpVal(0) = dblPayUpVal(0) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_Credit")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayUp_Credit"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayUpVal(1) = dblPayUpVal(1) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_VIP")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayUp_VIP"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayUpVal(2) = dblPayUpVal(2) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_Hang")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayUp_Hang"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayUpVal(3) = dblPayUpVal(3) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_Ticket")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayUp_Ticket"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayUpVal(4) = dblPayUpVal(4) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_WX")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayUp_WX"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayUpVal(5) = dblPayUpVal(5) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_ALI")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayUp_ALI"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayUpVal(6) = dblPayUpVal(6) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_SM")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayUp_SM"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayUpVal(7) = dblPayUpVal(7) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayUp_Other")) = False Then
                            dblVal = CDbl(mds.Tables(0).Rows(i).Item("PayUp_Other"))
                            dblCashVal = dblCashVal + dblVal
                            dblPayUpVal(8) = dblPayUpVal(8) + dblVal
                            li.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        ' The handed-over row total goes to sub-item 24, and its running sum goes
                        ' to slot 9 of dblPayUpVal.
                        dblPayUpVal(9) = dblPayUpVal(9) + dblCashVal
                        li.SubItems.Add(Trim(dblCashVal.ToString))

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            li.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Remarks"))))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                            ' The item's Tag carries ListNo, the key that the edit, open and
                            ' delete handlers pass on; a null ListNo becomes '0'.
                            li.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            li.Tag = "0"
                        End If

                        ' Hidden values on the TradeMan and audit-state sub-items feed the edit
                        ' dialog. Sub-item 1's Tag holds CheckTime as text, or '1900-01-01' when
                        ' it is null so that CDate in ButtonX4_Click can still parse it. Sub-item
                        ' 2's Tag holds CheckMan.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckTime")) = False Then
                            datTmp = CDate(mds.Tables(0).Rows(i).Item("CheckTime"))
                            li.SubItems(1).Tag = datTmp.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            li.SubItems(1).Tag = "1900-01-01"
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckMan")) = False Then
                            li.SubItems(2).Tag = Trim(CStr(mds.Tables(0).Rows(i).Item("CheckMan")))
                        Else
                            li.SubItems(2).Tag = ""
                        End If

                        ' Per-sub-item colours take effect only with this set to False; otherwise
                        ' the item's own style covers every cell.
                        li.UseItemStyleForSubItems = False

                        ' Shades sub-items 12 to 21, which run from the received SM column to the
                        ' handed-over ALI column. Each index must stay below the 26 sub-items
                        ' added above.
                        li.SubItems(12).BackColor = Color.WhiteSmoke
                        li.SubItems(13).BackColor = Color.WhiteSmoke
                        li.SubItems(14).BackColor = Color.WhiteSmoke
                        li.SubItems(15).BackColor = Color.WhiteSmoke
                        li.SubItems(16).BackColor = Color.WhiteSmoke
                        li.SubItems(17).BackColor = Color.WhiteSmoke
                        li.SubItems(18).BackColor = Color.WhiteSmoke
                        li.SubItems(19).BackColor = Color.WhiteSmoke
                        li.SubItems(20).BackColor = Color.WhiteSmoke
                        li.SubItems(21).BackColor = Color.WhiteSmoke

                        ListView1.Items.Add(li)
                    Next

                    ' Appended only when at least one record came back. The edit, open and delete
                    ' handlers check for its text '合计:' and refuse to act on this row. Its 26
                    ' sub-items keep the same positions as the record rows.
                    li = New ListViewItem
                    li.Text = "合计:"
                    li.SubItems.Add(" ")
                    li.SubItems.Add(" ")
                    li.SubItems.Add(" ")
                    li.SubItems.Add(" ")

                    ' Totals are rounded to two decimals for display only; the record rows show
                    ' unrounded values. For example, received cash of 12.5 and 7.25 over two rows
                    ' gives 19.75 here.
                    li.SubItems.Add(Trim(Math.Round(dblPayLastVal(0), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayLastVal(1), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayLastVal(2), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayLastVal(3), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayLastVal(4), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayLastVal(5), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayLastVal(6), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayLastVal(7), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayLastVal(8), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayLastVal(9), 2).ToString))

                    li.SubItems.Add(Trim(Math.Round(dblPayUpVal(0), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayUpVal(1), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayUpVal(2), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayUpVal(3), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayUpVal(4), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayUpVal(5), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayUpVal(6), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayUpVal(7), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayUpVal(8), 2).ToString))
                    li.SubItems.Add(Trim(Math.Round(dblPayUpVal(9), 2).ToString))

                    li.SubItems.Add(" ")
                    ' Unlike the record rows, this row uses one style for all its cells, so the
                    ' MistyRose background covers the whole line.
                    li.UseItemStyleForSubItems = True
                    li.BackColor = Color.MistyRose

                    ListView1.Items.Add(li)
                End If
            End If

            ' The data set is emptied once its rows have been copied into the list.
            mds.Clear()
        End If

        If ListView1.Items.Count > j1 Then
            ListView1.Items.Item(j1).Selected = True
        End If

        Call UcWaiterFor1.CloseWaitFor()
PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' The error path also closes the wait indicator, so it does not stay on screen after a
        ' failed query.
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim frmSetPrint As frmListViewPrintSet
        Dim datTmp As Date

        On Error GoTo PROC_ERR

        ' Hands the live ListView1 and the form's title to the print settings dialog. The subtitle
        ' records the date range to the minute, the audit filter text, the current user and the
        ' time of printing.
        frmSetPrint = New frmListViewPrintSet
        frmSetPrint.m_objListView = ListView1
        frmSetPrint.m_strReportTitle = Me.Text
        datTmp = Now
        frmSetPrint.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 状态:" & _
            Trim(ComboBox1.Text) & ", 打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & _
            datTmp.ToString("yyyy-MM-dd HH:mm")
        frmSetPrint.ShowDialog()

        ' When the dialog reports a saved configuration, the header setting is re-read through
        ' ReadReportConfigSub exactly as in Load.
        If frmSetPrint.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' explicitly.
        frmSetPrint.Dispose()
        frmSetPrint = Nothing

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Re-runs the query with the current range and filter. Besides Load, this is the only
        ' refresh that does not follow an edit or a delete.
        Call RefreshReport()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo PROC_ERR
        ' Returns while Load is running. Afterwards a filter change only moves focus to the list,
        ' and the new filter takes effect at the next RefreshReport.
        If m_blnIsFristRefresh = True Then Exit Sub
        ListView1.Focus()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT

    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim m_frmReportPayOtherEdit As frmReportPayOtherEdit
        Dim datStartTime As Date, datEndTime As Date, datCheckTime As Date

        On Error GoTo PROC_ERR
        ' Acts only on the first selected row, and never on the totals row.
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            If Trim(ListView1.SelectedItems.Item(0).Text) = "合计:" Then Exit Sub

            ' Start and end times are parsed back from their displayed text. A blank cell (a
            ' single space) makes CDate fail, and the error handler then leaves without opening
            ' the dialog.
            datStartTime = CDate(ListView1.SelectedItems.Item(0).SubItems(3).Text)
            datEndTime = CDate(ListView1.SelectedItems.Item(0).SubItems(4).Text)

            ' CheckTime comes from the hidden Tag set in RefreshReport, which is '1900-01-01' for
            ' records that were never audited.
            datCheckTime = CDate(ListView1.SelectedItems.Item(0).SubItems(1).Tag)

            m_frmReportPayOtherEdit = New frmReportPayOtherEdit
            m_frmReportPayOtherEdit.m_blnIsNewFlag = False
            m_frmReportPayOtherEdit.m_datStartTime = datStartTime
            m_frmReportPayOtherEdit.m_datEndTime = datEndTime

            ' Received amounts come from sub-items 5 to 13 and handed-over amounts from 15 to 23,
            ' reparsed from their displayed text through main_ParamList.StringToDouble. The two
            ' row totals at 14 and 24 are not passed.
            m_frmReportPayOtherEdit.m_fltLtCashVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(5).Text)
            m_frmReportPayOtherEdit.m_fltLtCreditVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(6).Text)
            m_frmReportPayOtherEdit.m_fltLtVIPVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(7).Text)
            m_frmReportPayOtherEdit.m_fltLtHangVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(8).Text)
            m_frmReportPayOtherEdit.m_fltLtTicketVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(9).Text)
            m_frmReportPayOtherEdit.m_fltLtWXVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(10).Text)
            m_frmReportPayOtherEdit.m_fltLtALIVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(11).Text)
            m_frmReportPayOtherEdit.m_fltLtSMVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(12).Text)
            m_frmReportPayOtherEdit.m_fltLtOtherVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(13).Text)

            m_frmReportPayOtherEdit.m_fltCashVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(15).Text)
            m_frmReportPayOtherEdit.m_fltCreditVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(16).Text)
            m_frmReportPayOtherEdit.m_fltVIPVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(17).Text)
            m_frmReportPayOtherEdit.m_fltHangVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(18).Text)
            m_frmReportPayOtherEdit.m_fltTicketVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(19).Text)
            m_frmReportPayOtherEdit.m_fltWXVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(20).Text)
            m_frmReportPayOtherEdit.m_fltALIVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(21).Text)
            m_frmReportPayOtherEdit.m_fltSMVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(22).Text)
            m_frmReportPayOtherEdit.m_fltOtherVal = main_ParamList.StringToDouble(ListView1.SelectedItems.Item(0).SubItems(23).Text)

            m_frmReportPayOtherEdit.m_strRunName = ""
            ' ListNo comes from the item's Tag, and the user name comes from the TradeMan column.
            m_frmReportPayOtherEdit.m_strListNo = Trim(CStr(ListView1.SelectedItems.Item(0).Tag))
            m_frmReportPayOtherEdit.m_strUserName = Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text)

            m_frmReportPayOtherEdit.m_datCheckTime = datCheckTime
            ' The audit flag is recovered from the displayed state text, so this comparison must
            ' match the text that RefreshReport writes.
            If Trim(ListView1.SelectedItems.Item(0).SubItems(2).Text) = "已审核" Then
                m_frmReportPayOtherEdit.m_blnCheckFlag = True
            Else
                m_frmReportPayOtherEdit.m_blnCheckFlag = False
            End If

            m_frmReportPayOtherEdit.m_strCheckMan = Trim(CStr(ListView1.SelectedItems.Item(0).SubItems(2).Tag))
            ' Remarks are the last sub-item, at index 25.
            m_frmReportPayOtherEdit.m_strRemarks = Trim(ListView1.SelectedItems.Item(0).SubItems(25).Text)

            m_frmReportPayOtherEdit.ShowDialog()

            ' The list is rebuilt only when the dialog reports a change, and the rebuild reselects
            ' the same row position.
            If m_frmReportPayOtherEdit.m_blnUpdateFlag = True Then
                '有更新
                Call RefreshReport()
            End If

            m_frmReportPayOtherEdit.Dispose()
            m_frmReportPayOtherEdit = Nothing
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Dim datStartTime As Date, datEndTime As Date
        Dim m_frmReportPayOther As frmReportPayOther

        On Error GoTo PROC_ERR
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            If Trim(ListView1.SelectedItems.Item(0).Text) = "合计:" Then Exit Sub

            ' Uses the same guards and time parsing as ButtonX4_Click, so a blank start or end
            ' time stops the handler before the form opens.
            datStartTime = CDate(ListView1.SelectedItems.Item(0).SubItems(3).Text)
            datEndTime = CDate(ListView1.SelectedItems.Item(0).SubItems(4).Text)

            ' The form receives the record's time range, ListNo and TradeMan as defaults. Unlike
            ' the edit path, no refresh follows when it closes.
            m_frmReportPayOther = New frmReportPayOther
            m_frmReportPayOther.m_blnIsNewFlag = False

            m_frmReportPayOther.m_datDefStartTime = datStartTime
            m_frmReportPayOther.m_datDefEndTime = datEndTime
            m_frmReportPayOther.m_strDefListNo = Trim(CStr(ListView1.SelectedItems.Item(0).Tag))
            m_frmReportPayOther.m_strDefUserName = Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text)

            m_frmReportPayOther.ShowDialog()
            m_frmReportPayOther.Dispose()
            m_frmReportPayOther = Nothing

        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo PROC_ERR
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            If Trim(ListView1.SelectedItems.Item(0).Text) = "合计:" Then Exit Sub
            ' ButtonX6 is enabled or disabled by the permission check in RefreshReport, and here a
            ' Yes answer is still required before anything is deleted.
            If MsgBox("确实要删除选择的交班记录吗？", vbQuestion Or vbYesNo, "提示") = vbYes Then
                ' The record is deleted by passing its ListNo, taken from the item Tag with single
                ' quotes doubled, to the TR_DeletePayOtherList procedure.
                sqlstr = "EXECUTE TR_DeletePayOtherList '" & Replace(Trim(CStr(ListView1.SelectedItems.Item(0).Tag)), "'", "''") & "'"
                If RunCommSql(sqlstr, True, False, False) = True Then
                    ' The log entry is built from the selected row before RefreshReport runs,
                    ' because the refresh clears the list and the row's texts would be gone. It
                    ' records StartTime, EndTime and the handed-over columns 15 to 24.
                    Call WriteUsedInform("删除交班记录:营业日:" & Trim(ListView1.SelectedItems.Item(0).SubItems(3).Text) _
                                       & "至" & Trim(ListView1.SelectedItems.Item(0).SubItems(4).Text) _
                                       & ",现金" & Trim(ListView1.SelectedItems.Item(0).SubItems(15).Text) _
                                       & ",信用卡" & Trim(ListView1.SelectedItems.Item(0).SubItems(16).Text) _
                                       & ",会员卡" & Trim(ListView1.SelectedItems.Item(0).SubItems(17).Text) _
                                       & ",挂账" & Trim(ListView1.SelectedItems.Item(0).SubItems(18).Text) _
                                       & ",抵用券" & Trim(ListView1.SelectedItems.Item(0).SubItems(19).Text) _
                                       & ",微信" & Trim(ListView1.SelectedItems.Item(0).SubItems(20).Text) _
                                       & ",支付宝" & Trim(ListView1.SelectedItems.Item(0).SubItems(21).Text) _
                                       & ",扫码支付" & Trim(ListView1.SelectedItems.Item(0).SubItems(22).Text) _
                                       & ",其他" & Trim(ListView1.SelectedItems.Item(0).SubItems(23).Text) _
                                       & ",合计" & Trim(ListView1.SelectedItems.Item(0).SubItems(24).Text))
                    Call RefreshReport()
                End If
            End If
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row opens the same form as ButtonX5, with the same guards against an
        ' empty selection and the totals row.
        Call ButtonX5_Click(sender, e)
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo PROC_ERR

        ' Only the start of the range is limited. When it falls before
        ' main_ParamList.m_datReportServerDay, its date is replaced by that day while its time of
        ' day is kept. For example, a start three days before that day at 08:30 becomes that day
        ' at 08:30.
        If main_ParamList.m_blnReportFindLongDay = False Then   '如果不允许查询很久以前的
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then  '如果查询的时间小于报表开始时间
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub
End Class
