' Handles five actions on the order form: moving checked charge lines to another bill, listing
' lines already moved out of this order, editing one charge line, restoring a checked-out room to
' occupancy, and checking a room out. The handlers read either the active tab's ListView or the
' room list ListView1, where a row's Text is the room number, its Tag is the room line number
' (BListNo) and SubItems(1) is the guest name. They share the form fields sqlstr and mds for
' queries, and m_strOrderNo for the current bill. After a dialog or stored procedure reports a
' change, they set m_blnUpdateFlag or call RefershConsumeMain / RefreshCheckInRoomList to reload
' the form. Errors jump to err_, which clears Err and drops the failure silently.
Imports DevComponents.DotNetBar

Partial Public Class frmOrderConsume
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Opens frmConsumeSend to move the checked lines of one room's list to another bill. It
    ''' refreshes the form only if that dialog reports a change.
    ''' </summary>
    Private Sub ButtonB7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB7.Click
        On Error GoTo err_
        If Me.CheckBox1.Checked = False Then
            ShowTostMessage(Me, "转账只能对单个房间的账目操作,请选择 '仅显示当前选择的客房的账目列表' 勾选！", 3000, True)
            Exit Sub
        End If
        ' The button disables itself for the rest of the handler so a second click cannot open a
        ' second dialog. Each exit below re-enables it, including err_.
        If Me.ButtonB7.Enabled = False Then Exit Sub
        Me.ButtonB7.Enabled = False
        Dim intCount, i As Integer
        Dim objListView As System.Windows.Forms.ListView
        ' Only the consumption tab (0) and the phone charge tab (3) can be transferred; any other
        ' tab leaves without doing anything.
        Select Case Me.SuperTabControl1.SelectedTabIndex
            Case 0 '消费
                objListView = ListViewT1
            Case 3 '电话资费
                objListView = ListViewT3
            Case Else
                Me.ButtonB7.Enabled = True
                Me.ButtonB7.Focus()
                Exit Sub
        End Select
        If objListView.Items.Count = 0 Then
            ShowTostMessage(Me, "请选择要转账的项目,在需要转账的项目前勾选 √", 2000, True)
            Me.ButtonB7.Enabled = True
            Me.ButtonB7.Focus()
            Exit Sub
        End If
        Dim objNewpform As frmConsumeSend
        Dim strListNos, strCustomerName, strBListNo As String
        strListNos = ""
        '得到要转账的项目..
        intCount = objListView.Items.Count - 2
        Dim strCurrentRoomNo As String
        For i = 0 To intCount
            If objListView.Items(i).Checked = True Then
                ' Each checked row's Tag is appended after a comma, so tags 12 and 15 give
                ' ",12,15". That leading comma is kept when the string is passed to the dialog.
                strListNos = strListNos & "," & Trim(objListView.Items(i).Tag)
            End If
        Next i
        ' With nothing checked the string stays empty; any real entry is at least two characters
        ' (comma plus one digit).
        If strListNos.Length < 2 Then
            ShowTostMessage(Me, "请选择要转账的项目,在需要转账的项目前勾选 √", 2000, True)
            Me.ButtonB7.Enabled = True
            Me.ButtonB7.Focus()
            Exit Sub
        End If
        ' Defaults describe the master bill ("主单", line number "0", no guest). They are replaced
        ' by the selected room row only when m_blnIsTemparyFlag is False and a row is selected.
        strCustomerName = "" : strBListNo = "0"
        strCurrentRoomNo = "主单"
        If m_blnIsTemparyFlag = False Then
            If Me.ListView1.Items.Count > 0 Then
                If Me.ListView1.SelectedItems.Count > 0 Then
                    strCurrentRoomNo = Trim(Me.ListView1.SelectedItems(0).Text)
                    strBListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
                    strCustomerName = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
                End If
            End If
        End If
        ' A selected row with blank room text still falls back to the master bill name.
        If strCurrentRoomNo = "" Then strCurrentRoomNo = "主单"
        objNewpform = New frmConsumeSend
        objNewpform.m_strCBListNos = strListNos
        objNewpform.m_strOrderNo = Trim(Me.m_strOrderNo)
        objNewpform.m_strRoomNo = strCurrentRoomNo
        objNewpform.m_strBListNo = strBListNo
        objNewpform.m_strCustomName = strCustomerName
        objNewpform.ShowDialog()
        ' On a successful transfer, ButtonItemZZ is shown so the moved lines can be looked up
        ' through ButtonItemZZ_Click.
        If objNewpform.m_blnUpdateFlag = True Then '有更新..
            '刷新数据......
            RefershConsumeMain()
            Me.ButtonItemZZ.Visible = True
            GetOrderVIPAndOther(3)
        End If
        objNewpform.Dispose() : objNewpform = Nothing
        Me.ButtonB7.Enabled = True
        Me.ButtonB7.Focus()
        Exit Sub
err_:
        Me.ButtonB7.Enabled = True
        Me.ButtonB7.Focus()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Lists the charge lines moved out of this order and the orders that received them. Both come
    ''' from TR_Consume_TransList rows whose OrderNo_Old is the current order.
    ''' </summary>
    Private Sub ButtonItemZZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemZZ.Click
        On Error GoTo err_
        Dim i, intCount As Integer
        Dim objnewForm As frmConsumeBillItemList, strBListNos, strListNoTemps As String
        Dim strCustomerNo As String
        ' strCustomerNo collects the moved line numbers and strListNoTemps collects the target
        ' order numbers; both start empty so a result with no rows ends at the length check below.
        strCustomerNo = "" : strListNoTemps = ""
        sqlstr = "SELECT ListNoTemp,OrderNo_New FROM TR_Consume_TransList WHERE OrderNo_Old='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    intCount = mds.Tables(0).Rows.Count - 1
                    For i = 0 To intCount
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNoTemp")) Then
                            strBListNos = Trim(mds.Tables(0).Rows(i).Item("ListNoTemp"))
                            ' Stored ListNoTemp values may begin with a comma (ButtonB7 builds
                            ' lists that way). Removing it before appending avoids a double comma:
                            ' ",12,15" becomes "12,15", then ",12,15" inside strCustomerNo.
                            If Mid(strBListNos, 1, 1) = "," Then
                                strBListNos = Mid(strBListNos, 2)
                            End If
                            strCustomerNo = strCustomerNo & "," & strBListNos
                        End If
                        '目标单....
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("OrderNo_New")) Then
                            strBListNos = mds.Tables(0).Rows(i).Item("OrderNo_New")
                            ' A target order number is appended only if InStr does not already
                            ' find it in the collected string, so an order that received several
                            ' transfers is listed once.
                            If InStr(strListNoTemps, strBListNos) = 0 Then
                                strListNoTemps = strListNoTemps & "," & strBListNos
                            End If
                        End If
                    Next i
                End If
            End If
        End If
        ' Both collected lists begin with the separator comma from their first append; this and
        ' the next block remove it.
        If strListNoTemps.Length > 0 Then
            If Mid(strListNoTemps, 1, 1) = "," Then
                strListNoTemps = Mid(strListNoTemps, 2)
            End If
        End If
        If strCustomerNo.Length > 0 Then
            If Mid(strCustomerNo, 1, 1) = "," Then
                strCustomerNo = Mid(strCustomerNo, 2)
            End If
        End If
        ' When no moved lines were found, the handler leaves without any message.
        If strCustomerNo.Length = 0 Then
            Exit Sub
        End If
        objnewForm = New frmConsumeBillItemList
        ' Bill type 1 is passed, and m_strOrderNo here carries the comma-separated line numbers
        ' rather than an order number; the target orders go only into the remarks text.
        objnewForm.m_intBillType = 1
        objnewForm.m_strOrderNo = Trim(strCustomerNo) : objnewForm.m_strRemarks = "转账明细,目标单号:" & strListNoTemps
        objnewForm.ShowDialog() : objnewForm.Dispose() : objnewForm = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmConsumeEdit for the single selected line on tabs 0, 1, 3 or 4. Other tabs and an
    ''' empty selection do nothing.
    ''' </summary>
    Private Sub ButtonB8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB8.Click
        On Error GoTo err_
        Dim intCount As Integer, objListView As ListView
        Select Case Me.SuperTabControl1.SelectedTabIndex
            Case 0
                objListView = ListViewT1
            Case 1
                objListView = ListViewT2
            Case 3
                objListView = ListViewT3
            Case 4 '其他
                objListView = ListViewT0
            Case Else
                Exit Sub
        End Select
        If objListView.Items.Count > 0 Then
            If objListView.SelectedItems.Count > 0 Then
                ' A row whose text is "合计:" is treated as the list's total line and cannot be
                ' edited.
                If Trim(objListView.SelectedItems(0).Text) = "合计:" Then Exit Sub
                Dim obj As New frmConsumeEdit
                ' The editor opens in edit mode with the payment and score sections hidden. The
                ' room line number comes from the form field m_strBListNo, while item name, line
                ' number and room number come from the selected row (SubItems(2), Tag,
                ' SubItems(1)).
                obj.m_blnIsNewFlag = False : obj.m_blnShowPayFor = False
                obj.m_blnShowSocre = False
                obj.m_strBListNo = Trim(m_strBListNo) : obj.m_strItemName = Trim(objListView.SelectedItems(0).SubItems(2).Text)
                obj.m_strListNo = Trim(objListView.SelectedItems(0).Tag) : obj.m_strOrderNo = Trim(m_strOrderNo)
                obj.m_strRoomNo = Trim(objListView.SelectedItems(0).SubItems(1).Text)
                obj.ShowDialog()
                If obj.m_blnUpdateFlag = True Then
                    m_blnUpdateFlag = True
                    RefershConsumeMain()
                End If
                obj.Dispose() : obj = Nothing
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Restores a checked-out room of this order to occupancy through the stored procedure
    ''' TR_OrderRoomReBackSited. Before that it runs permission, time and room-conflict checks.
    ''' </summary>
    Private Sub ButtonR5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR5.Click
        On Error GoTo err_
        ' A bill labelled cancelled ("取消") or completed ("完成") cannot be changed here.
        If Trim(Me.LabelA2.Text) = "取消" Or Trim(Me.LabelA2.Text) = "完成" Then Exit Sub
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                Dim strCurrentRoomNo, strBListNo, strCustomerName As String
                strCurrentRoomNo = Trim(Me.ListView1.SelectedItems(0).Text) : strBListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
                strCustomerName = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
                If strCurrentRoomNo = "" Then strCurrentRoomNo = "主单"
                If strBListNo = "" Then strBListNo = "0"
                ' The master bill row is not a room, so it cannot be restored; a blank Tag counts
                ' as line "0" and is refused the same way.
                If strBListNo = "0" Or strCurrentRoomNo = "主单" Then ShowTostMessage(Me, "请选择要恢复入住的房间！", 1500, True) : Exit Sub
                If GetOrderBillStateHadReck(m_strOrderNo) = True Then '已结账或已取消..
                    MsgBox("对不起,改账单已结账或已取消！不能恢复入住！", MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If
                If strCurrentRoomNo = "主单" Then Exit Sub
                Dim blnHourRoom As Boolean '是否钟点房
                If Trim(Me.ListView1.SelectedItems(0).SubItems(7).Text) = "钟点" Then
                    blnHourRoom = True
                Else
                    blnHourRoom = False
                End If
                ' Only rows whose status column SubItems(5) reads "退房" are processed; for any
                ' other status the handler ends without a message.
                If Trim(Me.ListView1.SelectedItems(0).SubItems(5).Text) = "退房" Then '入住..
                    m_datServerTime = mdlPublic.GetServerDate()
                    Dim dateTemp As Date, lngMinuteS As Integer, dblDays As Long
                    ' The checkout time is read from SubItems(1).Tag and compared with the server
                    ' time, so the local clock plays no part.
                    dateTemp = Me.ListView1.SelectedItems(0).SubItems(1).Tag
                    lngMinuteS = DateDiff(DateInterval.Minute, dateTemp, m_datServerTime)
                    ' There are three cases. Within m_intTempTimeSitedMinute minutes, the user
                    ' needs right men_bar341. Beyond that but within m_lngReSitedToRoomDays days,
                    ' the user needs men_bar342. Beyond the day limit, restoring is refused for
                    ' everyone.
                    If lngMinuteS > main_ParamList.m_intTempTimeSitedMinute Then  '房间退房时间超过临时临时时间..
                        ' dblDays is a Long, so the division result is rounded, not truncated:
                        ' 2000 minutes / 1440 ≈ 1.39 gives 1 day, while 2880 minutes gives exactly
                        ' 2.
                        dblDays = lngMinuteS / (24 * 60)
                        If dblDays > main_ParamList.m_lngReSitedToRoomDays Then '如果超过可恢复入住天数..(由系统组管理控制)
                            MsgBox("对不起,该房间退房后已超过" & dblDays.ToString & "天,不能恢复入住！" & vbCrLf & "如需要开通此权限联系管理员:用户组权限！", MsgBoxStyle.Exclamation, "提示")
                            Exit Sub
                        Else
                            If GetUserLimits("men_bar342") = False Then
                                MsgBox("对不起,该房间退房后已超过" & lngMinuteS.ToString & "分钟,不能恢复入住！", MsgBoxStyle.Exclamation, "提示")
                                Exit Sub
                            End If
                        End If
                    ElseIf GetUserLimits("men_bar341") = False Then
                        MsgBox("对不起,该房间退房后已超过" & lngMinuteS.ToString & "分钟,您没有恢复入住的权限,不能恢复入住！", MsgBoxStyle.Exclamation, "提示")
                        Exit Sub
                    End If
                    If MsgBox("确实要将已退的房间[" & strCurrentRoomNo & "]恢复入住吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "恢复入住——提示") = MsgBoxResult.Yes Then
                        '添加检测.....
                        Dim strErrMsg As String = ""
                        ' Looks for another order in the current chain that is open (state 0 or 1)
                        ' and holds the same room number with Room_BillState 2, which the message
                        ' below treats as currently occupied.
                        sqlstr = "SELECT a.Order_No,b.Room_No,b.Man_Name FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
                        sqlstr = sqlstr & " AND a.Order_No=b.Order_No AND (a.Order_State=0 OR a.Order_State=1) AND b.Room_BillState=2 AND b.Room_No='" & Replace(Trim(strCurrentRoomNo), "'", "''") & "'"
                        If Not mds Is Nothing Then mds.Clear()
                        mds = GetDateSet(sqlstr, True, False)
                        If Not mds Is Nothing Then
                            If mds.Tables.Count > 0 Then
                                If mds.Tables(0).Rows.Count > 0 Then
                                    ' Only the first matching row builds the message. A match
                                    ' whose Order_No is null and Man_Name is null leaves strErrMsg
                                    ' empty and does not block.
                                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                                        strErrMsg = "单号:" & Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                                    Else
                                        strErrMsg = ""
                                    End If
                                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) Then
                                        strErrMsg = strErrMsg & vbCrLf & "宾客:" & Trim(mds.Tables(0).Rows(0).Item("Man_Name"))
                                    End If
                                End If
                            End If
                            mds.Clear()
                        End If
                        If strErrMsg.Length > 0 Then
                            MsgBox("该单据中 客房 " & strCurrentRoomNo & " 已有在住的单据,不能继续恢复入住？" & vbCrLf & vbCrLf & strErrMsg, MsgBoxStyle.Exclamation, "恢复退房——提示")
                            Exit Sub
                        End If
                        ' A return value of 0 from DisplayRoomUseInform means the room may not be
                        ' occupied now, and the restore stops there.
                        If DisplayRoomUseInform(strCurrentRoomNo, "") = 0 Then
                            '不允许入住..
                            Exit Sub
                        End If
                        ' The line number is converted with CLng, so a Tag that is not numeric
                        ' raises an error and ends at err_. Text values have single quotes doubled
                        ' before they are placed in the SQL.
                        sqlstr = "EXECUTE TR_OrderRoomReBackSited '" & Replace(m_strOrderNo, "'", "''") & "'," & CLng(strBListNo) & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                        If RunCommSql(sqlstr, True, False, False) = True Then
                            WriteUsedInform("恢复入住,单号:" & Trim(m_strOrderNo) & ",房号:" & Trim(strCurrentRoomNo) & ",宾客:" & strCustomerName)
                            m_blnUpdateFlag = True '有更新账目..
                            RefreshCheckInRoomList()
                        End If
                    End If
                End If
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Checks out the selected room line through TR_CancelOrderRoom. First it checks that the room
    ''' was not already checked out, that no lent items are still out, and that the room key can be
    ''' cleared.
    ''' </summary>
    Private Sub ButtonR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR1.Click
        On Error GoTo err_
        '房间不能连续退.... 
        If Trim(Me.LabelA2.Text) = "取消" Or Trim(Me.LabelA2.Text) = "完成" Then Exit Sub
        If Me.ButtonR1.Enabled = False Then Exit Sub
        ' The button disables itself so the same room cannot be submitted twice during one click;
        ' every exit after this point re-enables it.
        Me.ButtonR1.Enabled = False
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                Dim strCurrentRoomNo, strBListNo As String
                strCurrentRoomNo = Trim(Me.ListView1.SelectedItems(0).Text)
                strBListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
                If strCurrentRoomNo = "" Then strCurrentRoomNo = "主单"
                If strBListNo = "" Then strBListNo = "0"
                If strBListNo = "0" Or strCurrentRoomNo = "主单" Then ShowTostMessage(Me, "请选择要退房的房间！", 1500, True) : Me.ButtonR1.Enabled = True : Me.ButtonR1.Focus() : Exit Sub
                '判断该房间，客人是否已经退房了....
                If GetHaveCancelRoom(strBListNo) = True Then '已经退房了..
                    MsgBox("客房 " & Trim(strCurrentRoomNo) & " 已经退房,不能重复退房！", MsgBoxStyle.Exclamation, "退房——提示")
                    Me.ButtonR1.Enabled = True
                    Me.ButtonR1.Focus()
                    Exit Sub
                End If
                ' ShowTastInform is called with the selected row's index before the lent-item
                ' check.
                ShowTastInform(Me.ListView1.SelectedItems(0).Index, True)
                '检测该单,是否有借出物品未归还..
                Dim blnIsOK, blnIsNoReturn As Boolean
                blnIsOK = True : blnIsNoReturn = False
                ' LendOutState 0 rows are items lent to this room line and not yet returned. Any
                ' such row opens frmLendOutNoReturnList and stops the checkout, whatever the
                ' dialog returns.
                sqlstr = "SELECT * FROM TR_LendOut_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND BListNo=" & CLng(strBListNo) & " AND LendOutState=0"
                If Not mds Is Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            Dim objNewForm As frmLendOutNoReturnList
                            objNewForm = New frmLendOutNoReturnList
                            objNewForm.m_strOrderNo = Trim(m_strOrderNo)
                            objNewForm.m_pds = mds
                            objNewForm.ShowDialog()
                            If objNewForm.m_blnUpdateFlag = True Then
                                blnIsNoReturn = True
                            End If
                            objNewForm.Dispose() : objNewForm = Nothing
                            blnIsOK = False
                        End If
                    End If
                    mds.Clear()
                End If
                If blnIsOK = False Then
                    ' The consumption view is reloaded only when the lent-items dialog reports
                    ' that it changed something.
                    If blnIsNoReturn = True Then
                        '有更新退货单数量..
                        RefershConsumeMain()
                    End If
                    Me.ButtonR1.Enabled = True : Me.ButtonR1.Focus()
                    Exit Sub
                End If
                '检测当前客房是否有客房卡.退卡.......
                If LockClearRoomKey(m_strOrderNo, strCurrentRoomNo, strBListNo) = False Then ShowTostMessage(Me, "房间 " & strCurrentRoomNo & " 没有注销卡,不能继续退房！", 2000, True) : Me.ButtonR1.Enabled = True : Me.ButtonR1.Focus() : Exit Sub
                '加减客人得分....
                If AddRoomHafRoomScore(strBListNo) = True Then
                    RefershConsumeMain()
                End If
                sqlstr = "EXECUTE TR_CancelOrderRoom '" & Replace(Trim(m_strOrderNo), "'", "''") & "'," & CLng(Trim(strBListNo)) & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
                If RunCommSql(sqlstr, True, False, False) = True Then
                    ' m_blnIsFristRefresh is True only for the duration of RefreshCheckInRoomList
                    ' and is then reset.
                    Me.m_blnIsFristRefresh = True
                    RefreshCheckInRoomList() '刷新房间，与人员选择......
                    '接着刷新...
                    Me.m_blnIsFristRefresh = False
                    '退房写入日志......
                    WriteUsedInform("退房:单号:" & Trim(m_strOrderNo) & ",房号:" & Trim(strCurrentRoomNo) & "退房.")
                    If Me.Button2.Enabled = True Then Me.Button2.Focus()
                    m_blnUpdateFlag = True
                    ' When fewer than three rows remain in ListView1 after the refresh and Button2
                    ' is enabled, Button2_Click runs automatically with the same sender and
                    ' arguments.
                    If Me.ListView1.Items.Count < 3 Then
                        If Me.Button2.Enabled = True Then
                            Button2_Click(sender, e)
                        End If
                    End If
                End If
            End If
        End If
        Me.ButtonR1.Enabled = True : Me.ButtonR1.Focus()
        Exit Sub
err_:
        Me.ButtonR1.Enabled = True : Me.ButtonR1.Focus()
        Err.Clear()
    End Sub

End Class
