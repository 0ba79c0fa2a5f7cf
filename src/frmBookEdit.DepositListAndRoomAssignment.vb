' Loads the current order's consumption list, lets the user assign physical rooms to a booked room
' type, opens edit dialogs for assigned rooms, and removes checked room assignments. Every read
' goes through GetDateSet into the shared mds dataset, which each step clears once it has read the
' rows. Writes go through RunCommSql and are logged with WriteUsedInform. Room assignment reads
' the selected row of ListView1, gets a comma-terminated room list from frmBookSelRoomList,
' rejects rooms already on the order, and then calls TR_AddNewRoomOrderBook once per room. Removal
' walks the checked rows of the visible room tab, then recounts rooms to decide whether the order
' becomes checked in.
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports System.Drawing.Drawing2D
Imports DevComponents.Editors
Imports DevComponents.Editors.IntegerInput
Imports DevComponents.Schedule.Model
Imports System.Drawing
Imports System.Drawing.Printing.PrintDocument
Imports System.Math
Imports DotNetBarcode

Partial Public Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    '刷新消费列表
    Private Sub RefreshConsumeList()
        ' Any runtime error jumps to errProcess, which only clears it, so the list can be left
        ' half filled and m_blnIsRefreshConsume is not set.
        On Error GoTo errProcess
        Dim litem As ListViewItem
        Dim datTradeTime As DateTime
        Dim dblSumScore As Double
        Dim dblSumPayMent As Double
        Dim dblValue As Double
        dblSumScore = 0
        dblSumPayMent = 0
        Dim ix As Integer
        ' Keeps the selected row index so the selection can be restored after the reload; it
        ' defaults to 0, so the first row is selected when nothing was selected before.
        Dim intOld As Integer = 0
        If ListViewA3.SelectedItems.Count > 0 Then
            intOld = ListViewA3.SelectedItems(0).Index
        End If
        ListViewA3.Items.Clear()

        sqlstr = "SELECT ListNo,TradeTime,TradeUser,Item_Name,Item_Value,PayFor_Value,PayFor_Type,Item_State,Room_No,Remarks"
        ' Single quotes in the order number are doubled for the SQL literal, and ordering by
        ' ListNo keeps entries in list-number order.
        sqlstr = sqlstr + " FROM TR_Consume_List WHERE Order_No='" & Replace(m_strOrderNo, "'", "''") & "' ORDER BY ListNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Integer
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    ' Converts the row count into the last index, so ix runs from 0 to Count-1.
                    intCount = intCount - 1
                    For ix = 0 To intCount
                        litem = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(ix).Item("TradeTime")) = False Then
                            datTradeTime = mds.Tables(0).Rows(ix).Item("TradeTime")
                            ' Mid from position 3 drops the first two year digits, so a yyyy-MM-dd
                            ' HH:mm:ss string is shown as yy-MM-dd HH:mm:ss.
                            litem.Text = Mid(datTradeTime.ToString("yyyy-MM-dd HH:mm:ss"), 3)
                        Else
                            ' A single space is added instead of skipping the cell, so every row
                            ' keeps its values under the right columns.
                            litem.Text = " " '时间
                        End If

                        ' Columns follow this order: time, item name, item value, payment value,
                        ' payment type, state, room number, user, remarks.
                        If IsDBNull(mds.Tables(0).Rows(ix).Item("Item_Name")) = False Then
                            litem.SubItems.Add(Trim(mds.Tables(0).Rows(ix).Item("Item_Name")))
                        Else
                            litem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ix).Item("Item_Value")) = False Then
                            ' Item_Value is added to dblSumScore for the totals row; a null value
                            ' adds nothing and shows as a blank cell.
                            dblValue = mds.Tables(0).Rows(ix).Item("Item_Value")
                            dblSumScore = dblSumScore + dblValue
                            litem.SubItems.Add(Trim(dblValue.ToString))
                        Else
                            litem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ix).Item("PayFor_Value")) = False Then
                            ' PayFor_Value is added to dblSumPayMent in the same way as the item
                            ' value.
                            dblValue = mds.Tables(0).Rows(ix).Item("PayFor_Value")
                            dblSumPayMent = dblSumPayMent + dblValue
                            litem.SubItems.Add(Trim(dblValue.ToString))
                        Else
                            litem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ix).Item("PayFor_Type")) = False Then
                            litem.SubItems.Add(Trim(mds.Tables(0).Rows(ix).Item("PayFor_Type")))
                        Else
                            litem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ix).Item("Item_State")) = False Then
                            litem.SubItems.Add(Trim(mds.Tables(0).Rows(ix).Item("Item_State")))
                        Else
                            litem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ix).Item("Room_No")) = False Then
                            litem.SubItems.Add(Trim(mds.Tables(0).Rows(ix).Item("Room_No")))
                        Else
                            litem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ix).Item("TradeUser")) = False Then
                            litem.SubItems.Add(Trim(mds.Tables(0).Rows(ix).Item("TradeUser")))
                        Else
                            litem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ix).Item("Remarks")) = False Then
                            litem.SubItems.Add(Trim(mds.Tables(0).Rows(ix).Item("Remarks")))
                        Else
                            litem.SubItems.Add(" ")
                        End If

                        '隐藏原始单号
                        If IsDBNull(mds.Tables(0).Rows(ix).Item("ListNo")) = False Then
                            ' The row's ListNo is kept in Tag rather than in a visible column; a
                            ' null ListNo is stored as "0".
                            litem.Tag = Trim(mds.Tables(0).Rows(ix).Item("ListNo").ToString)
                        Else
                            litem.Tag = "0"
                        End If

                        ListViewA3.Items.Add(litem)
                    Next
                End If

                ' The totals row is appended whenever the query returned a table, even with no
                ' rows, so an empty order still shows a totals row with 0 and 0.
                litem = New ListViewItem
                litem.Text = "合计:"
                ' Eight subitems, matching the eight subitems of each data row, with the sums
                ' placed under the item-value and payment columns.
                litem.SubItems.Add(" ")
                litem.SubItems.Add(Trim(dblSumScore.ToString))
                litem.SubItems.Add(Trim(dblSumPayMent.ToString))
                litem.SubItems.Add(" ")
                litem.SubItems.Add(" ")
                litem.SubItems.Add(" ")
                litem.SubItems.Add(" ")
                litem.SubItems.Add(" ")

                litem.BackColor = Color.WhiteSmoke
                ' Makes the WhiteSmoke background cover the whole totals row instead of only its
                ' first cell.
                litem.UseItemStyleForSubItems = True
                ListViewA3.Items.Add(litem)

            End If
            ' mds is a shared field reused by the other routines here, so it is cleared as soon as
            ' its rows have been read.
            mds.Clear()
        End If
        '定位原来的位置
        If ListViewA3.Items.Count > intOld Then
            ListViewA3.Items(intOld).Selected = True
        End If
        ' Set only when the method runs to the end, which marks the consumption list as loaded.
        m_blnIsRefreshConsume = True
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    '预订排房
    Private Function BookSelectRoomToOrder(ByVal p_blnIsBookOk As Boolean) As Boolean
        ' Returns True when it reaches the end, including when the dialog is cancelled. A missing
        ' room type, a zero booked count, duplicate rooms or a runtime error return False.
        On Error GoTo errProcess
        BookSelectRoomToOrder = False
        Dim strRoomType As String = "" '房型
        Dim intTempCount As Integer '预订数量
        Dim dblSinglePrice As Double '单价
        dblSinglePrice = 0
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                strRoomType = Trim(ListView1.SelectedItems(0).Text)
                ' Reads the booked count from column 4 and the unit price from column 2 of the
                ' selected room-type row.
                intTempCount = main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(4).Text)
                dblSinglePrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(2).Text)
            End If
        End If
        ' The totals row of ListView1 carries the label "合計:" and is treated as if no room type
        ' were selected.
        If strRoomType = "合计:" Then strRoomType = ""
        If strRoomType.Length = 0 Then
            ShowTostMessage(Me, "请选择要排房的预订房型！", 1500, True)
            Exit Function
        End If
        ' A room type whose booked-count column is 0 cannot be assigned rooms.
        If intTempCount = 0 Then
            ShowTostMessage(Me, "请先设置房型预订数量！", 1500, True)
            Exit Function
        End If

        '读取已经排过的房间
        Dim intExistCount As Integer = 0
        ' Counts rooms of this type already on the order with Room_BillState 0 to 3; the dialog
        ' receives this count as m_intHaveSelCount.
        sqlstr = "SELECT COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        sqlstr = sqlstr + " AND a.Room_Type='" & Replace(Trim(strRoomType), "'", "''") & "' AND (a.Room_BillState=0 OR a.Room_BillState=1 OR a.Room_BillState=2 OR a.Room_BillState=3)"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("RoomCount")) = False Then
                        intExistCount = mds.Tables(0).Rows(0).Item("RoomCount")
                    End If

                End If
            End If
            mds.Clear()
        End If


        '选择房间
        Dim mFrm As New frmBookSelRoomList
        Dim strSelRooms As String = ""
        mFrm.m_strRoomType = Trim(strRoomType)
        ' The dialog gets the stay dates, the booked count, the existing count, the
        ' formal-assignment flag and the day count taken from TextBoxMB6.
        mFrm.m_datStartDay = DateTimeMB1.Value.Date
        mFrm.m_datEndDay = DateTimeMB2.Value.Date
        mFrm.m_intBookCount = intTempCount '预订的房间数量
        mFrm.m_intHaveSelCount = intExistCount
        mFrm.m_blnIsBookOK = p_blnIsBookOk
        mFrm.m_intBookDays = main_ParamList.StringToLong(TextBoxMB6.Text)
        mFrm.ShowDialog(Me)
        ' Selected rooms are taken only when the dialog reports an update; otherwise strSelRooms
        ' stays empty and nothing more happens.
        If mFrm.m_blnUpdateFlag Then
            strSelRooms = Trim(mFrm.m_strSelRoomNos)
        End If
        mFrm.Dispose()
        mFrm = Nothing

        If strSelRooms.Length > 0 Then

            '检测房间信息
            Dim strTempRoomNos As String
            Dim ix, iy As Integer
            ' The list ends with a comma. For example, "101,102," becomes "101,102" and then "101'
            ' OR Room_No='102", so the filter reads (Room_No='101' OR Room_No='102').
            strTempRoomNos = Mid(strSelRooms, 1, strSelRooms.Length - 1)
            strTempRoomNos = Replace(Replace(strTempRoomNos, "'", "''"), ",", "' OR Room_No='")

            ' The duplicate check uses Room_BillState 0 to 2 only, which is one state fewer than
            ' the count query above.
            sqlstr = "SELECT Room_No FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND (Room_BillState=0 OR Room_BillState=1 OR Room_BillState=2)"
            sqlstr = sqlstr + " AND (Room_No='" & strTempRoomNos & "')"
            strTempRoomNos = ""
            If mds IsNot Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        iy = mds.Tables(0).Rows.Count - 1
                        For ix = 0 To iy
                            If IsDBNull(mds.Tables(0).Rows(ix).Item("Room_No")) = False Then
                                strTempRoomNos = strTempRoomNos & Trim(mds.Tables(0).Rows(ix).Item("Room_No")) & ","
                            End If
                        Next
                    End If
                End If
                mds.Clear()
            End If

            ' If any selected room is already on the order, the user sees the list of those rooms
            ' and the method stops before any room is added.
            If strTempRoomNos.Length > 0 Then
                MsgBox("该单据中已经存在以下房间信息,此次排房不能继续！" & vbCrLf & vbCrLf & strTempRoomNos, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                Exit Function
            End If

            Dim datStartTime, datEndTime As DateTime
            ' The start time combines the date from DateTimeMB1 with the hour and minute from
            ' DateTimeMB3; the end time is DateTimeMB2's full value.
            datStartTime = CDate(DateTimeMB1.Value.ToString("yyyy-MM-dd") & " " & DateTimeMB3.Value.ToString("HH:mm"))
            datEndTime = DateTimeMB2.Value
            Dim intin, intRE As Integer
            intin = 0
            intRE = InStr(strSelRooms, ",")
            ' Each pass takes the text before the first comma. "101,102," yields "101" and then
            ' "102", and intin ends at 2; text after the last comma is never processed.
            Do While intRE > 0
                strTempRoomNos = Mid(strSelRooms, 1, intRE - 1)
                '预订排房
                If p_blnIsBookOk Then
                    ' The final argument is 1 for formal assignment and 0 otherwise. The unit
                    ' price comes from the selected row. A failed call is not logged, and the loop
                    ' moves on to the next room.
                    sqlstr = "EXECUTE TR_AddNewRoomOrderBook '" & Replace(Trim(m_strOrderNo), "'", "''") & "','" & Replace(Trim(strTempRoomNos), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'," & Trim(dblSinglePrice.ToString) & ",'" & datStartTime.ToString("yyyy-MM-dd HH:mm:ss") & "','" & datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "',1"
                    If RunCommSql(sqlstr, True, False, False) Then
                        WriteUsedInform("预订正式排房:" & m_strOrderNo & "," & strTempRoomNos)
                    End If
                Else
                    sqlstr = "EXECUTE TR_AddNewRoomOrderBook '" & Replace(Trim(m_strOrderNo), "'", "''") & "','" & Replace(Trim(strTempRoomNos), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'," & Trim(dblSinglePrice.ToString) & ",'" & datStartTime.ToString("yyyy-MM-dd HH:mm:ss") & "','" & datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "',0"
                    If RunCommSql(sqlstr, True, False, False) Then
                        WriteUsedInform("预订排房:" & m_strOrderNo & "," & strTempRoomNos)
                    End If
                End If
                strSelRooms = Mid(strSelRooms, intRE + 1)
                intRE = InStr(strSelRooms, ",")
                intin = intin + 1
            Loop

            ' The room list is reloaded only when tab 0 or 1 is showing; otherwise
            ' m_blnIsRefreshRoomList is cleared to mark it stale. More than three added rooms
            ' first shows a short wait toast.
            If SuperTabControl1.SelectedTabIndex = 0 Or SuperTabControl1.SelectedTabIndex = 1 Then
                If intin > 3 Then
                    ShowTostMessage(Me, "请稍后，正在刷新数据。。。", 500, True)
                End If
                RefreshCheckInRoomList()
            Else
                m_blnIsRefreshRoomList = False
            End If
            ' Then switches to the tab for the kind of assignment just made: tab 1 for formal
            ' assignment, tab 0 otherwise.
            If p_blnIsBookOk Then
                SuperTabControl1.SelectedTabIndex = 1
            Else
                SuperTabControl1.SelectedTabIndex = 0
            End If
        End If

        Return True
errProcess:
        Err.Clear()
    End Function

    '预订排房
    Private Sub ButtonR0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR0.Click
        On Error GoTo errProcess
        ' Formal assignment path; the result is ignored because BookSelectRoomToOrder shows its
        ' own messages.
        BookSelectRoomToOrder(True)
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    '预订排房
    Private Sub ButtonR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR1.Click
        On Error GoTo errProcess
        ' Non-formal assignment path, passing 0 as the final procedure argument for each room.
        BookSelectRoomToOrder(False)
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    Private Function ShowCheckInEditSub(ByVal p_intIndex As Integer) As Boolean
        ' Returns True only when the index is inside ListViewA2, the state column (subitem 5)
        ' reads 入住 or 预订, and ShowCheckInEdit reports a change. An out-of-range index returns
        ' False.
        On Error GoTo errProcess
        ShowCheckInEditSub = False
        If ListViewA2.Items.Count > 0 Then
            If p_intIndex >= 0 And p_intIndex < ListViewA2.Items.Count Then
                Dim strRoomNo As String
                Dim strListNo As String
                Dim strState As String
                strRoomNo = Trim(ListViewA2.Items(p_intIndex).Text)
                strListNo = Trim(ListViewA2.Items(p_intIndex).Tag)
                strState = Trim(ListViewA2.Items(p_intIndex).SubItems(5).Text)
                If strState = "入住" Or strState = "预订" Then
                    '客房排房编辑
                    If ShowCheckInEdit(Trim(m_strOrderNo), strListNo, strRoomNo, False, "", False, False, Me, True) Then
                        Return True
                    End If
                End If
            End If
        End If
        Exit Function
errProcess:
        Err.Clear()
    End Function

    '房间编辑
    Private Sub ButtonR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR2.Click
        On Error GoTo errProcess
        ' On tab 1 the selected ListViewA2 row is edited through ShowCheckInEdit, which sets
        ' m_blnUpdateFlag without reloading the list. On tab 0 the booking row is edited in
        ' frmBookRoomEdit. Other tabs do nothing.
        If SuperTabControl1.SelectedTabIndex = 1 Then
            If ListViewA2.Items.Count > 0 Then
                If ListViewA2.SelectedItems.Count > 0 Then
                    Dim strRoomNo As String
                    Dim strListNo As String
                    Dim strState As String
                    strRoomNo = Trim(ListViewA2.SelectedItems(0).Text)
                    strListNo = Trim(ListViewA2.SelectedItems(0).Tag)
                    strState = Trim(ListViewA2.SelectedItems(0).SubItems(5).Text)
                    If strState = "入住" Or strState = "预订" Then
                        '客房排房编辑
                        If ShowCheckInEdit(Trim(m_strOrderNo), strListNo, strRoomNo, False, "", False, False, Me, True) Then
                            m_blnUpdateFlag = True
                        End If
                    End If
                End If
                ' Leaves after the tab-1 path whether or not a row was selected, so the tab-0
                ' branch is never reached from here.
                Exit Sub
            End If
        ElseIf SuperTabControl1.SelectedTabIndex = 0 Then
            If ListViewA1.Items.Count > 0 Then
                If ListViewA1.SelectedItems.Count > 0 Then
                    Dim strBListNo As String
                    Dim mFrm As frmBookRoomEdit
                    strBListNo = Trim(ListViewA1.SelectedItems(0).Tag)
                    mFrm = New frmBookRoomEdit
                    ' The Tag of the ListViewA1 row is passed as the booking list number; the room
                    ' list is reloaded only if the dialog reports an update.
                    mFrm.m_strBListNo = strBListNo
                    mFrm.ShowDialog()
                    If mFrm.m_blnUpdateFlag Then
                        m_blnUpdateFlag = True
                        RefreshCheckInRoomList()
                    End If
                    mFrm.Dispose()
                End If
            End If
        End If
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    '取消排房
    Private Sub ButtonR3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR3.Click
        On Error GoTo errProcess
        ' Disabling the button blocks a second run while this one is in progress; every exit path,
        ' including Case Else and errProcess, enables it again.
        If ButtonR3.Enabled = False Then Exit Sub
        ButtonR3.Enabled = False
        Dim mListView As ListView
        ' Works on ListViewA1 for tab 0 and ListViewA2 for tab 1; any other tab leaves at once.
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                mListView = ListViewA1
            Case 1
                mListView = ListViewA2
            Case Else
                ButtonR3.Enabled = True
                Exit Sub
        End Select

        If mListView.Items.Count > 0 Then
            Dim blnIsOK As Boolean
            Dim blnIsUp As Boolean
            Dim blnIsTemp As Boolean
            Dim intCount As Integer
            intCount = mListView.Items.Count
            blnIsUp = False
            blnIsTemp = False
            Dim ix As Integer
            Dim strRoomNo, strListNo, strState As String
            Dim dblSumScore As Double
            Dim dblSumPayMent As Double
            For ix = 0 To intCount - 1
                ' Only checked rows are processed. blnIsTemp records that at least one row was
                ' checked, and blnIsOK is reset for each row.
                If mListView.Items(ix).Checked = True Then
                    blnIsTemp = True
                    blnIsOK = True
                    strRoomNo = Trim(mListView.Items(ix).Text)
                    strListNo = Trim(mListView.Items(ix).Tag)
                    strState = Trim(mListView.Items(ix).SubItems(5).Text)
                    ' Rooms in state 入住 or 退房 need an extra confirmation; 入住 rooms also need the
                    ' men_bar343 permission. Every row then needs the final confirmation.
                    If strState = "入住" Or strState = "退房" Then
                        If MsgBox("该房间已接待,确实要删除吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "删除排房——提示") <> MsgBoxResult.Yes Then
                            blnIsOK = False
                        End If
                        If blnIsOK = True Then
                            If strState = "入住" Then
                                If GetUserLimits("men_bar343") = False Then
                                    MsgBox("您无权限删除入住排房信息！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                                    blnIsOK = False
                                End If
                            End If

                        End If
                    End If
                    If blnIsOK Then
                        If MsgBox("确实要删除 " & strRoomNo & " 客房的排房信息吗？" & vbCrLf & vbCrLf & "房号:" & strRoomNo & vbCrLf & "到店时间:" & Trim(mListView.Items(ix).SubItems(2).Text), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                            dblSumScore = 0
                            dblSumPayMent = 0
                            ' Sums the consumption entries linked to this assignment through
                            ' BListNo, using the row's Tag as a number. A nonzero sum of either
                            ' amount blocks the deletion.
                            sqlstr = "SELECT SUM(Item_Value)AS SumScore,SUM(PayFor_Value)AS SumPayFor FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND BListNo=" & strListNo
                            If mds IsNot Nothing Then
                                mds.Clear()
                            End If
                            mds = GetDateSet(sqlstr, True, False)
                            If mds IsNot Nothing Then
                                If mds.Tables.Count > 0 Then
                                    If mds.Tables(0).Rows.Count > 0 Then
                                        If IsDBNull(mds.Tables(0).Rows(0).Item("SumScore")) = False Then
                                            dblSumScore = mds.Tables(0).Rows(0).Item("SumScore")
                                        End If
                                        If IsDBNull(mds.Tables(0).Rows(0).Item("SumPayFor")) = False Then
                                            dblSumPayMent = mds.Tables(0).Rows(0).Item("SumPayFor")
                                        End If
                                    End If
                                End If
                                mds.Clear()
                            End If
                            If dblSumScore <> 0 Or dblSumPayMent <> 0 Then
                                MsgBox("该房间已有账目产生,不能删除排房信息！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                                blnIsOK = False
                            End If
                            If blnIsOK Then
                                ' The stored procedure receives the list number and the current
                                ' user; only a successful call is logged and sets blnIsUp.
                                sqlstr = "EXECUTE TR_DeleteRoomNoFromOrder " & strListNo & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                                If RunCommSql(sqlstr, True, False, False) Then
                                    WriteUsedInform("删除排房:" & m_strOrderNo & "," & strRoomNo & "," & strListNo & ",状态:" & strState)
                                    blnIsUp = True
                                End If
                            End If
                        End If
                    End If
                End If
            Next

            ' The reload and recount run only after at least one successful deletion.
            If blnIsUp Then
                If SuperTabControl1.SelectedTabIndex = 0 Or SuperTabControl1.SelectedTabIndex = 1 Then
                    RefreshCheckInRoomList()
                Else
                    m_blnIsRefreshRoomList = False
                End If
                m_blnUpdateFlag = True
                Dim intRoomCount As Integer = 0
                Dim intYDRoomCount As Integer = 0
                Dim intRZRoomCount As Integer = 0
                ' Three selects each fill one column: BookCount from the order header, reserved
                ' rows (states 0 and 1) and checked-in rows (state 2). The outer SUM merges them,
                ' so BookCount 3 with one reserved and two checked-in rooms gives 3, 1, 2.
                sqlstr = "SELECT SUM(t.BookCount)AS AllCount,SUM(t.YDCount)AS YDCount,SUM(t.RZCount)AS RZCount FROM (SELECT BookCount,0 AS YDCount,0 AS RZCount FROM TR_Order_Inform"
                sqlstr = sqlstr & " WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' UNION SELECT 0 AS BookCount,COUNT(ListNo)AS YDCount,0 AS RZCount FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND (Room_BillState=0 OR Room_BillState=1)"
                sqlstr = sqlstr & " UNION SELECT 0 AS BookCount,0 AS YDCount,COUNT(ListNo)AS RZCount FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND Room_BillState=2) t"
                If mds IsNot Nothing Then
                    mds.Clear()
                End If
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0).Item("AllCount")) = False Then
                                intRoomCount = mds.Tables(0).Rows(0).Item("AllCount")
                            Else
                                intRoomCount = 0
                            End If
                            If IsDBNull(mds.Tables(0).Rows(0).Item("YDCount")) = False Then
                                intYDRoomCount = mds.Tables(0).Rows(0).Item("YDCount")
                            Else
                                intYDRoomCount = 0
                            End If
                            If IsDBNull(mds.Tables(0).Rows(0).Item("RZCount")) = False Then
                                intRZRoomCount = mds.Tables(0).Rows(0).Item("RZCount")
                            Else
                                intRZRoomCount = 0
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                ' When the booked count equals the checked-in count, for example 2 and 2, the
                ' order is set to state 1 with OTANoShow 2. The label then reads 入住, and the
                ' button states are refreshed.
                If intRoomCount = intRZRoomCount Then
                    sqlstr = "UPDATE TR_Order_Inform SET Order_State=1,OTANoShow=2 WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
                    If RunCommSql(sqlstr, True, True, False) Then
                        LabelT2.Text = "入住"
                        WriteUsedInform("删除排房,预订接待:" & Trim(m_strOrderNo))
                        m_blnUpdateFlag = True
                        RefreshButtonEnabled()
                    End If
                End If
            Else
                ' The toast appears only when no row was checked; checked rows that were declined
                ' or blocked end silently.
                If blnIsTemp = False Then
                    ShowTostMessage(Me, "请勾选要删除的房间！", 600, True)
                End If
            End If
        End If
        ButtonR3.Enabled = True
        ' Focus goes back to the list that was processed.
        mListView.Focus()
        Exit Sub
errProcess:
        ' The error path also re-enables the button, so a failure cannot leave it disabled.
        ButtonR3.Enabled = True
        Err.Clear()
    End Sub

End Class
