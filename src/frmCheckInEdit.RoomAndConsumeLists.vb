' Fills the check-in edit form's room list (ListView1) from TR_Order_Room_List and its
' charge/payment list (ListView2) from TR_Consume_List, for the order in m_strOrderNo, and writes
' counts and totals to the summary labels. Each full refresh clears its list, rebuilds it row by
' row, reselects the row position that was selected before, and sets a refreshed flag.
' RefreshRoomCount and RefreshSumPayForSum only query totals and write the same labels, without
' rebuilding the lists. Picking a room, by button or double click, stores its ListNo in
' m_strBListNo, highlights the row and reloads the edit fields through a fixed sequence of calls.
' All queries share the form-level sqlstr and mds.
Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "刷新房间相关"

    ' 刷新框内的房间清单
    Private Sub RefreshCheckInRoomList()
        ' Any runtime error jumps to the label at the end, which clears it and leaves. The list
        ' and labels can then be left half built, and m_blnIsRefreshRoomList is not set.
        On Error GoTo RefreshCheckInRoomList_Error

        Dim sListItem As ListViewItem
        Dim sItemString As String
        Dim iItemInt As Integer
        Dim sTradeTime As Date
        Dim sRoomPrice As Double
        Dim sSumPrice As Double
        Dim sSelectIndex As Integer
        Dim iSitedCount As Integer    ' 在住数量
        Dim iOutCount As Integer      ' 已退房数量
        Dim iAllCount As Integer      ' 订单内全部房数量
        Dim iSumManCount As Integer   ' 总计人数

        sSumPrice = 0
        iSumManCount = 0
        LabelRoomA1.Text = ""
        LabelRoomA2.Text = ""
        LabelT0.Text = ""

        iSitedCount = 0
        iOutCount = 0
        iAllCount = 0


        iItemInt = 0
        LabelA1.Text = ""
        sSelectIndex = 0
        ' Only the row's position is remembered, not its ListNo. If rows are added or removed
        ' before it, the same index may land on a different room after the rebuild.
        If ListView1.SelectedItems.Count > 0 Then sSelectIndex = ListView1.SelectedItems(0).Index

        ListView1.Items.Clear()

        sqlstr = "SELECT ListNo,Room_No,Room_Type,RoomPrice,Room_BillState,SelectRoomTime,Cancel_Date,Sited_Days,Sited_LongFlag,"
        ' Single quotes in the order number are doubled so the SQL literal stays closed. Sorting
        ' by Room_No keeps row positions stable between refreshes when the set of rooms is
        ' unchanged.
        sqlstr = sqlstr & "Sited_TimeFlag,Sited_FreeFlag,Man_Name,IsMainRoom,Man_Count FROM TR_Order_Room_List WHERE Order_No='" + Replace(Trim(m_strOrderNo), "'", "''") + "'"
        sqlstr = sqlstr & " ORDER BY Room_No ASC"

        ' The result goes into the shared field mds, which every refresh method in this form
        ' overwrites.
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                iItemInt = mds.Tables(0).Rows.Count
                If iItemInt > 0 Then
                    ' iAllCount counts every row of the order, whatever its state, including
                    ' pre-arranged and cancelled rooms. iItemInt then becomes the last row index
                    ' for the loop.
                    iAllCount = iItemInt
                    iItemInt = iItemInt - 1
                    For iCount = 0 To iItemInt
                        sListItem = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Room_No")) = False Then
                            sListItem.Text = Trim(mds.Tables(0).Rows(iCount).Item("Room_No"))
                        Else
                            sListItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Man_Name")) = False Then
                            sItemString = Trim(mds.Tables(0).Rows(iCount).Item("Man_Name"))

                            ' The displayed name is whatever main_ParamList.CreateGuestInformPSW
                            ' returns for mode 0 and the stored name, not the raw column value.
                            sItemString = main_ParamList.CreateGuestInformPSW(0, sItemString)
                            sListItem.SubItems.Add(sItemString)
                        Else
                            sListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("SelectRoomTime")) = False Then
                            sTradeTime = mds.Tables(0).Rows(iCount).Item("SelectRoomTime")
                            ' Mid from position 6 drops the four-digit year and its separator, so
                            ' the column shows only month, day, hour and minute.
                            sListItem.SubItems.Add(Mid(sTradeTime.ToString("yyyy/MM/dd HH:mm"), 6))
                        Else
                            sListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Cancel_Date")) = False Then
                            sTradeTime = mds.Tables(0).Rows(iCount).Item("Cancel_Date")
                            sListItem.SubItems.Add(Mid(sTradeTime.ToString("yyyy/MM/dd HH:mm"), 6))
                        Else
                            sListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Sited_Days")) = False Then
                            sListItem.SubItems.Add(Trim((mds.Tables(0).Rows(iCount).Item("Sited_Days")).ToString))
                        Else
                            sListItem.SubItems.Add(" ")
                        End If

                        sItemString = " "
                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Room_BillState")) = False Then

                            ' Only states 2 and 3 are counted. States 0, 1 and 4 count only toward
                            ' the total. Any other value leaves the state column as a single
                            ' space.
                            Select Case mds.Tables(0).Rows(iCount).Item("Room_BillState")

                                Case 0
                                    sItemString = "预排"
                                Case 1
                                    sItemString = "预订"
                                Case 2
                                    sItemString = "入住"
                                    iSitedCount = iSitedCount + 1   ' 已入住客房数量
                                Case 3
                                    sItemString = "退房"
                                    iOutCount = iOutCount + 1   ' 已退房客房数量
                                    ' Checked-out rooms are drawn in blue. UseItemStyleForSubItems
                                    ' makes the colour apply to every column of the row.
                                    sListItem.ForeColor = Color.Blue
                                    sListItem.UseItemStyleForSubItems = True
                                Case 4
                                    sItemString = "取消"

                            End Select

                        End If

                        sListItem.SubItems.Add(sItemString)

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("RoomPrice")) = False Then

                            sRoomPrice = mds.Tables(0).Rows(iCount).Item("RoomPrice")
                            ' The total price adds RoomPrice for all rows regardless of state, so
                            ' cancelled and checked-out rooms are included.
                            sSumPrice = sSumPrice + sRoomPrice
                            sListItem.SubItems.Add(Trim(sRoomPrice.ToString))

                        Else
                            sListItem.SubItems.Add(" ")
                        End If

                        ' Later checks overwrite earlier ones, so the priority is free, then
                        ' hourly, then long-stay, then the daily default. For example, LongFlag=1
                        ' and TimeFlag=1 with FreeFlag=0 shows 钟点.
                        sItemString = "日租"

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Sited_LongFlag")) = False Then
                            If mds.Tables(0).Rows(iCount).Item("Sited_LongFlag") > 0 Then
                                sItemString = "长包"
                            End If
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Sited_TimeFlag")) = False Then
                            If mds.Tables(0).Rows(iCount).Item("Sited_TimeFlag") > 0 Then
                                sItemString = "钟点"
                            End If
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Sited_FreeFlag")) = False Then
                            If mds.Tables(0).Rows(iCount).Item("Sited_FreeFlag") > 0 Then
                                sItemString = "免费"
                            End If
                        End If

                        sListItem.SubItems.Add(sItemString)

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Man_Count")) = False Then

                            sListItem.SubItems.Add(Trim((mds.Tables(0).Rows(iCount).Item("Man_Count")).ToString))
                            ' The guest total adds Man_Count across all rows, including
                            ' checked-out and cancelled rooms. Rows with a null count add nothing.
                            iSumManCount = iSumManCount + mds.Tables(0).Rows(iCount).Item("Man_Count")

                        Else
                            sListItem.SubItems.Add(" ")
                        End If


                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Room_Type")) = False Then
                            sListItem.SubItems.Add(Trim(mds.Tables(0).Rows(iCount).Item("Room_Type")))
                        Else
                            sListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("IsMainRoom")) = False Then
                            If mds.Tables(0).Rows(iCount).Item("IsMainRoom") > 0 Then
                                ' The main room gets image 0 from the list view's image list.
                                ' Other rows keep the default image index.
                                sListItem.ImageIndex = 0
                            End If
                        End If


                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("ListNo")) = False Then
                            ' The Tag carries ListNo as a trimmed string, or "0" when it is null.
                            ' ButtonR2_Click reads it back and compares it with m_strBListNo.
                            sListItem.Tag = Trim((mds.Tables(0).Rows(iCount).Item("ListNo")).ToString)
                        Else
                            sListItem.Tag = "0"
                        End If

                        ' The room currently loaded for editing is marked PeachPuff after each
                        ' rebuild. RefreshEditRowBack later turns every row white again.
                        If sListItem.Tag = m_strBListNo Then sListItem.BackColor = Color.PeachPuff

                        ListView1.Items.Add(sListItem)

                    Next

                End If
            End If
            mds.Clear()


        End If

        ' The same index is reselected only if it still exists, so an empty or shorter list ends
        ' with no selection. Selecting a row raises ItemSelectionChanged, which sets ButtonR3.
        If ListView1.Items.Count > sSelectIndex Then ListView1.Items(sSelectIndex).Selected = True

        ' Both labels show the same three counts in two layouts. Here 退房 counts only rows in state
        ' 3.
        LabelRoomA1.Text = "房数: " + Trim(iAllCount.ToString) + "   退房: " + Trim(iOutCount.ToString) + "   在住: " + Trim(iSitedCount.ToString)

        LabelT0.Text = "房数：" + Trim(iAllCount.ToString) + "    在住：" + Trim(iSitedCount.ToString) + "    已退：" + Trim(iOutCount.ToString)

        LabelA1.Text = "总房价：" + Trim(sSumPrice.ToString)
        LabelRoomA2.Text = "总计人数：" + Trim(iSumManCount.ToString) + " 人"

        m_blnIsRefreshRoomList = True

        Exit Sub
RefreshCheckInRoomList_Error:
        Err.Clear()

    End Sub

    ' 获取订单内房数量
    Private Sub RefreshRoomCount()
        ' Updates only the count labels, with one aggregate query and without touching ListView1.
        On Error GoTo RefreshRoomCount_Error

        Dim iOutCount As Integer      ' 已退房数量
        Dim iSitedCount As Integer    ' 在住数量

        Dim iAllCount As Integer      ' 订单内全部房数量


        LabelRoomA1.Text = ""

        LabelT0.Text = ""

        iSitedCount = 0
        iOutCount = 0
        iAllCount = 0

        ' Each branch of the union returns one row: (total, 0) and (0, in-house count). Summing
        ' them gives both numbers in one row. UNION drops duplicates, but the two rows can only be
        ' equal when both are (0,0), and the sums are then still 0.
        sqlstr = "SELECT SUM(AllCount)AS AllCount,SUM(SitedCount)AS SitedCount FROM("
        sqlstr = sqlstr & " SELECT COUNT(ListNo)AS AllCount,0 AS SitedCount FROM TR_Order_Room_List WHERE order_no='" + Replace(Trim(m_strOrderNo), "'", "''") + "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS AllCount,COUNT(ListNo)AS SitedCount FROM TR_Order_Room_List WHERE order_no='" + Replace(Trim(m_strOrderNo), "'", "''") + "' And Room_BillState=2 ) t"

        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("AllCount")) = False Then
                        iAllCount = mds.Tables(0).Rows(0).Item("AllCount")
                    Else
                        iAllCount = 0
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("SitedCount")) = False Then
                        iSitedCount = mds.Tables(0).Rows(0).Item("SitedCount")
                    Else
                        iSitedCount = 0
                    End If

                    ' The checked-out figure here is all rooms minus in-house rooms, so it also
                    ' counts pre-arranged, booked and cancelled rows. With 5 rooms, 2 in state 2,
                    ' 1 in state 3 and 2 in state 1, this shows 退房 3, while RefreshCheckInRoomList
                    ' shows 1.
                    iOutCount = iAllCount - iSitedCount

                End If
            End If
            mds.Clear()

        End If

        LabelRoomA1.Text = "房数: " + Trim(iAllCount.ToString) + "   退房: " + Trim(iOutCount.ToString) + "   在住: " + Trim(iSitedCount.ToString)

        LabelT0.Text = "房数：" + Trim(iAllCount.ToString) + "    在住：" + Trim(iSitedCount.ToString) + "    已退：" + Trim(iOutCount.ToString)

        Exit Sub
RefreshRoomCount_Error:
        Err.Clear()


    End Sub

#End Region

    ' 刷新费用清单
    Private Sub RefreshConsumeList()
        ' Errors jump to the clearing label. In that case the totals row, the reselection,
        ' m_blnIsRefreshConsume and LabelT5 may all be skipped.
        On Error GoTo RefreshConsumeList_Error
        Dim iItemInt As Integer
        Dim sListItem As ListViewItem
        Dim sItemString As String
        Dim sTradeTime As Date
        Dim sPayValue As Double
        Dim sSumValue As Double ' 总加消费
        Dim sallPayForValue As Double '总已支付
        Dim sSelectIndex As Integer

        sSumValue = 0
        sallPayForValue = 0

        LabelT5.Text = ""

        iItemInt = 0
        sSelectIndex = 0
        If ListView2.SelectedItems.Count > 0 Then sSelectIndex = ListView2.SelectedItems(0).Index

        ListView2.Items.Clear()

        sqlstr = "SELECT ListNo,TradeTime,TradeUser,Item_Name,Item_Value,PayFor_Value,PayFor_Type,Item_State,Room_No,Remarks"
        ' Unlike the room queries, the order number is not trimmed here. Rows are listed by
        ' ascending ListNo.
        sqlstr = sqlstr & " FROM TR_Consume_List WHERE Order_No='" & Replace(m_strOrderNo, "'", "''") & "' ORDER BY ListNo ASC"
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                iItemInt = mds.Tables(0).Rows.Count
                If iItemInt > 0 Then
                    iItemInt = iItemInt - 1
                    For iCount = 0 To iItemInt
                        sListItem = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("TradeTime")) = False Then
                            sTradeTime = mds.Tables(0).Rows(iCount).Item("TradeTime")
                            ' Mid from position 3 drops the first two year digits, giving
                            ' "yy-MM-dd HH:mm:ss".
                            sListItem.Text = Mid(sTradeTime.ToString("yyyy-MM-dd HH:mm:ss"), 3)
                        Else
                            sListItem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Item_Name")) = False Then
                            sListItem.SubItems.Add(Trim(mds.Tables(0).Rows(iCount).Item("Item_Name")))
                        Else
                            sListItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Item_Value")) = False Then
                            sPayValue = mds.Tables(0).Rows(iCount).Item("Item_Value")
                            ' Item_Value is summed for every row, whatever its Item_State.
                            sSumValue = sSumValue + sPayValue
                            sListItem.SubItems.Add(Trim(sPayValue.ToString))
                        Else
                            sListItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("PayFor_Value")) = False Then
                            sPayValue = mds.Tables(0).Rows(iCount).Item("PayFor_Value")
                            ' sPayValue is reused here for the paid amount. Paid totals are kept
                            ' separately from charges.
                            sallPayForValue = sallPayForValue + sPayValue
                            sListItem.SubItems.Add(Trim(sPayValue.ToString))
                        Else
                            sListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("PayFor_Type")) = False Then
                            sListItem.SubItems.Add(Trim(mds.Tables(0).Rows(iCount).Item("PayFor_Type")))
                        Else
                            sListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Item_State")) = False Then
                            sListItem.SubItems.Add(Trim(mds.Tables(0).Rows(iCount).Item("Item_State")))
                        Else
                            sListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Room_No")) = False Then
                            sListItem.SubItems.Add(Trim(mds.Tables(0).Rows(iCount).Item("Room_No")))
                        Else
                            sListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("TradeUser")) = False Then
                            sListItem.SubItems.Add(Trim(mds.Tables(0).Rows(iCount).Item("TradeUser")))
                        Else
                            sListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("Remarks")) = False Then
                            sListItem.SubItems.Add(Trim(mds.Tables(0).Rows(iCount).Item("Remarks")))
                        Else
                            sListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iCount).Item("ListNo")) = False Then
                            ' ListNo goes into the Tag, or "0" when null, so each row can be
                            ' matched back to its record.
                            sListItem.Tag = Trim((mds.Tables(0).Rows(iCount).Item("ListNo")).ToString)
                        Else
                            sListItem.Tag = "0"
                        End If

                        ListView2.Items.Add(sListItem)

                    Next

                    ' The totals row is added only when at least one record exists, and it has no
                    ' Tag. Its text plus eight subitems match the nine columns of the data rows,
                    ' with the sums in the charge and paid columns.
                    sListItem = New ListViewItem()
                    sListItem.Text = "合计:"
                    sListItem.SubItems.Add(" ")
                    sListItem.SubItems.Add(Trim(sSumValue.ToString))
                    sListItem.SubItems.Add(Trim(sallPayForValue.ToString))
                    sListItem.SubItems.Add(" ")
                    sListItem.SubItems.Add(" ")
                    sListItem.SubItems.Add(" ")
                    sListItem.SubItems.Add(" ")
                    sListItem.SubItems.Add(" ")
                    sListItem.BackColor = Color.WhiteSmoke
                    sListItem.UseItemStyleForSubItems = True

                    ListView2.Items.Add(sListItem)

                End If
            End If
            mds.Clear()

        End If
        ' The remembered index counts the totals row too, so if the list shrinks, the selection
        ' can land on the totals row.
        If ListView2.Items.Count > sSelectIndex Then ListView2.Items(sSelectIndex).Selected = True

        m_blnIsRefreshConsume = True

        ' The paid label stays empty when the paid total is exactly zero. Negative totals are
        ' still shown.
        If sallPayForValue <> 0 Then LabelT5.Text = "已付款金额：" + Trim(sallPayForValue.ToString)

        Exit Sub
RefreshConsumeList_Error:
        Err.Clear()

    End Sub

    ' 刷已支付大类总额
    Private Sub RefreshSumPayForSum()
        ' Updates only LabelT5, from a SUM query, without rebuilding ListView2.
        On Error GoTo RefreshSumPayForSum_Error

        Dim sItemString As String
        Dim sPayValue As Double
        Dim sSumPayVal As Double = 0

        LabelT5.Text = ""

        ' Excluding zero payments does not change the sum. When no row matches, SUM returns a null
        ' row and sSumPayVal stays 0.
        sqlstr = "SELECT SUM(PayFor_Value) AS SumPayVal FROM TR_Consume_List WHERE Order_No='" & Replace(m_strOrderNo, "'", "''") & "' And PayFor_Value<>0"
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumPayVal")) = False Then
                        sSumPayVal = mds.Tables(0).Rows(0).Item("SumPayVal")
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' The Double is converted to Boolean, and any nonzero value is True. That matches the <>0
        ' test in RefreshConsumeList.
        If sSumPayVal Then LabelT5.Text = "已付款金额：" + Trim(sSumPayVal.ToString)

        Exit Sub
RefreshSumPayForSum_Error:
        Err.Clear()

    End Sub

    '  刷新预定房间清单行颜色
    Private Sub RefreshEditRowBack()
        ' Resets every room row to a white background, clearing the PeachPuff and AntiqueWhite
        ' marks. ForeColor is not touched, so checked-out rows stay blue.
        On Error GoTo RefreshEditRowBack_Error
        Dim iRoomCount As Integer
        Dim iCount As Integer

        iRoomCount = ListView1.Items.Count
        If iRoomCount > 0 Then
            iCount = 0
            While iCount < iRoomCount
                ListView1.Items(iCount).BackColor = Color.White
                iCount = iCount + 1
            End While
        End If

        Exit Sub
RefreshEditRowBack_Error:
        Err.Clear()

    End Sub

    '点击 加载【修改房间】
    Private Sub ButtonR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR2.Click
        On Error GoTo ButtonR2_Click_Error
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then

                ' The Tag holds the ListNo string set in RefreshCheckInRoomList.
                Dim strType As String = Trim(CStr(ListView1.SelectedItems(0).Tag))

                ' Choosing the room already being edited returns at once, so its edit fields are
                ' not reloaded.
                If strType = m_strBListNo Then Exit Sub

                m_strBListNo = strType
                ' m_blnIsFristRef stays True while the edit fields are reloaded. It is set back to
                ' False only at the end of the normal path.
                m_blnIsFristRef = True
                RefreshEditRowBack()
                ' The new selection is marked AntiqueWhite. The next full list rebuild marks the
                ' same row PeachPuff instead.
                ListView1.SelectedItems(0).BackColor = Color.AntiqueWhite

                InitOrderBillRoomInform()

                ' This is read after InitOrderBillRoomInform has run and before GetRoomInform. It
                ' therefore holds the checkbox state at that point in the sequence.
                m_blnIsTimeFlag = (CheckBox2.Checked)

                GetRoomInform(False)
                RefreshButtonEnabled()
                InitBillDateTime()

                ' Switches to the first tab so the loaded room details are visible.
                SuperTabControl1.SelectedTabIndex = 0

                If TextBoxM1.Enabled = True Then TextBoxM1.Focus()
                m_blnIsFristRef = False


            End If
        End If
        Exit Sub
ButtonR2_Click_Error:
        Err.Clear()

    End Sub


    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double click follows the same path as the button, but only while ButtonR2 is enabled,
        ' so the button's state gates both.
        If ButtonR2.Enabled = True Then ButtonR2_Click(sender, e)
    End Sub


    Private Sub ListView1_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        ' Subitem 5 is the state column (room, name, select time, cancel date, days, then state).
        ' The event also fires for a row being deselected, so ButtonR3 follows whichever row last
        ' changed selection.
        If Trim(e.Item.SubItems(5).Text) = "退房" Then
            ButtonR3.Enabled = False

        Else
            ButtonR3.Enabled = True
        End If
    End Sub


End Class
