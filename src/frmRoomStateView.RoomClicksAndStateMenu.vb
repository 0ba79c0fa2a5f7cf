' Handles mouse and menu events on the room grid RoomView1 and runs some of the actions on its
' right-click menu. Each handler first calls RoomView1.GetSelectRoomNo, which returns the selected
' room number and fills the state string and two other strings by reference. Most handlers do
' nothing when the number or the state comes back empty. Mouse-down rebuilds the context menu from
' the room state and the form's m_blnCan... permission flags, and double click picks one of the
' menu handlers by state. The menu handlers open a modal editor and call
' RefreshRoomViewData(False) when the editor sets its m_blnUpdateFlag. Every handler but 刷新房态
' traps errors with On Error GoTo, and ErrorHandle only clears the error, so a failure ends the
' handler with no message.
Partial Public Class frmRoomStateView
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Checks the selected room's state and then opens frmRoomSetLock modally. When the lock form
    ''' reports m_blnSitedFlag instead of an update, the handler goes on into check-in through
    ''' ShowCheckInEdit, using the name the lock form returns.
    ''' </summary>
    Private Sub 临时锁房MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 临时锁房MenuItem.Click
        ' A runtime error anywhere below jumps to ErrorHandle, which clears Err, so the click ends
        ' with no message and no refresh.
        On Error GoTo ErrorHandle
        Dim strSelRoomNo As String
        Dim strRoomState As String = ""
        Dim blnDubtFlag As Boolean
        Dim strCustomItem As String = ""
        Dim strCustomName As String = ""
        ' Only the room number and state are used here; the custom item and name filled by
        ' reference are ignored.
        strSelRoomNo = RoomView1.GetSelectRoomNo(strRoomState, strCustomItem, strCustomName)
        ' The flag starts True, so "空房", "锁房" and any state with no case go straight on to the
        ' lock dialog.
        blnDubtFlag = True
        ' Both the number and the state must be non-empty; with no selection the handler falls to
        ' the Return below and does nothing.
        If strSelRoomNo.Length > 0 And strRoomState.Length > 0 Then
            Select Case strRoomState
                Case "空房"

                ' These states refuse with an exclamation box and clear the flag. "在住房" and "钟点房"
                ' show the same message text.
                Case "预订房"
                    MsgBox("客房 " & strSelRoomNo & " 已有客人预订,不能进行临时锁房！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                    blnDubtFlag = False
                Case "在住房"
                    MsgBox("客房 " & strSelRoomNo & " 已有客人入住,不能重复入住登记！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                    blnDubtFlag = False
                Case "钟点房"
                    MsgBox("客房 " & strSelRoomNo & " 已有客人入住,不能重复入住登记！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                    blnDubtFlag = False
                Case "退客房"
                    ' "退客房" and "维修房" ask first, and any answer other than Yes clears the flag and
                    ' stops the lock.
                    If MsgBox("客房 " & strSelRoomNo & " 是脏房状态,是否继续临时锁房？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                        blnDubtFlag = False
                    End If
                Case "维修房"
                    If MsgBox("客房 " & strSelRoomNo & " 是维修状态,是否继续临时锁房？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                        blnDubtFlag = False
                    End If
                ' An already locked room is allowed through, which lets a double click on a "锁房"
                ' room reopen the lock form with its current state.
                Case "锁房"

                Case "自用房"
                    MsgBox("客房 " & strSelRoomNo & " 是自用房,不能进行临时锁房！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                    blnDubtFlag = False
            End Select
            ' From here on the same flag has a second meaning: it is reset to False and set again
            ' only when the lock form asks for a check-in.
            If Not blnDubtFlag Then Return
            blnDubtFlag = False
            Dim strLockCustomName As String = ""
            ' The room number and state are assigned before ShowDialog, so the values are in place
            ' while the modal form runs.
            Dim frmLockEdit As New frmRoomSetLock()
            frmLockEdit.m_strRoomNo = strSelRoomNo
            frmLockEdit.m_strRoomState = strRoomState
            frmLockEdit.ShowDialog()
            ' m_blnUpdateFlag is tested first. If the form set both flags, only the refresh
            ' happens and no check-in follows.
            If frmLockEdit.m_blnUpdateFlag Then
                Call RefreshRoomViewData(False)
            ElseIf frmLockEdit.m_blnSitedFlag Then
                strLockCustomName = frmLockEdit.m_strCustomName
                blnDubtFlag = True
            End If
            ' The result fields are read before Dispose. Any new read of the form's results must
            ' also come before this line.
            frmLockEdit.Dispose()
            frmLockEdit = Nothing
            If blnDubtFlag Then
                ' Check-in opens for the same room with the lock form's customer name. The grid
                ' reloads only when ShowCheckInEdit returns True.
                If ShowCheckInEdit("", "", strSelRoomNo, True, strLockCustomName, False, False, Nothing, False) Then
                    Call RefreshRoomViewData(False)
                End If
            End If
        End If
        ' Return keeps the normal path from running into the ErrorHandle label.
        Return
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmRoomFaultEdit for the selected room and reloads the grid if the editor reports a
    ''' change.
    ''' </summary>
    Private Sub 设置维修房MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 设置维修房MenuItem.Click
        On Error GoTo ErrorHandle
        Dim strSelRoomNo As String, strRoomState As String = ""
        Dim strCustomItem As String = ""
        Dim strCustomName As String = ""
        strSelRoomNo = RoomView1.GetSelectRoomNo(strRoomState, strCustomItem, strCustomName)
        ' Unlike the lock handler, there is no state check here. Only the context-menu rules and
        ' the double-click rule limit which rooms reach this editor.
        If strSelRoomNo.Length > 0 And strRoomState.Length > 0 Then
            Dim frmEditer As New frmRoomFaultEdit()
            frmEditer.m_strRoomNo = strSelRoomNo
            frmEditer.m_strListNo = ""
            frmEditer.ShowDialog()
            ' With no update the grid is left as it is; the editor is disposed in both cases.
            If frmEditer.m_blnUpdateFlag Then Call RefreshRoomViewData(False)
            frmEditer.Dispose()
            frmEditer = Nothing
        End If
        Return
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs on every mouse press over the grid and reshapes the context menu for the room under the
    ''' selection before the menu opens. SelfRoomViewSendCommd is then called with the selected
    ''' number.
    ''' </summary>
    Private Sub RoomView1_MyMouseDown(sender As RoomSuit, p_X As Integer, p_Y As Integer) Handles RoomView1.MyMouseDown
        ' Every item and separator is first made visible so that hiding done for the previous room
        ' does not carry over. Enabled is not reset, so an item whose Enabled is set only in some
        ' states keeps its value from an earlier click.
        On Error GoTo ErrorHandle
        预订登记MenuItem.Visible = True
        LineMenuItem0.Visible = True
        入住登记MenuItem.Visible = True
        会员入住MenuItem.Visible = True
        临时锁房MenuItem.Visible = True
        LineMenuItem1.Visible = True
        单据资料MenuItem.Visible = True
        账务处理MenuItem.Visible = True
        LineMenuItem2.Visible = True
        宾客续住MenuItem.Visible = True
        制宾客卡MenuItem.Visible = True
        LineMenuItem3.Visible = True
        宾客换房MenuItem.Visible = True
        宾客联房MenuItem.Visible = True
        客房留言MenuItem.Visible = True
        LineMenuItem4.Visible = True
        清扫完成MenuItem.Visible = True
        批量清扫MenuItem.Visible = True
        房吧入账MenuItem.Visible = True
        物品出租MenuItem.Visible = True
        设置维修房MenuItem.Visible = True
        LineMenuItemD.Visible = True
        设置为脏房MenuItem.Visible = True
        LineMenuItem5.Visible = True
        客史记录查询MenuItem.Visible = True
        操作日志查询MenuItem.Visible = True
        LineMenuItem7.Visible = True
        发送退房请求MenuItem.Visible = True
        LineMenuItem6.Visible = True
        刷新房态MenuItem.Visible = True
        登记会员卡ToolStripMenuItem.Visible = True
        ' The selection is read after the reset. With no room selected, the whole menu stays
        ' visible and only SelfRoomViewSendCommd runs.
        Dim strSelRoomNo As String, strRoomState As String = ""
        Dim blnSetFlag As Boolean
        Dim strOtherField As String = ""
        Dim strCustomName As String = ""
        strSelRoomNo = RoomView1.GetSelectRoomNo(strRoomState, strOtherField, strCustomName)
        If strSelRoomNo.Length > 0 And strRoomState.Length > 0 Then
            ' The dirty flag of the selected room decides whether 清扫完成 stays visible in several
            ' states below.
            blnSetFlag = RoomView1.GetRoomIsDirty
            Select Case strRoomState
                Case "空房"
                    单据资料MenuItem.Visible = False
                    账务处理MenuItem.Visible = False
                    LineMenuItem2.Visible = False
                    宾客续住MenuItem.Visible = False
                    ' In the states with no guest, 制宾客卡 and its separator are shown only under
                    ' m_blnCanInputRoomNoLock. In "在住房" and "钟点房" the item stays visible and
                    ' m_blnCanMadeLockFlag sets Enabled instead.
                    If m_blnCanInputRoomNoLock Then
                        制宾客卡MenuItem.Visible = True
                        LineMenuItem3.Visible = True
                    Else
                        制宾客卡MenuItem.Visible = False
                        LineMenuItem3.Visible = False
                    End If
                    宾客换房MenuItem.Visible = False
                    宾客联房MenuItem.Visible = False
                    客房留言MenuItem.Visible = False
                    LineMenuItem4.Visible = False
                    ' Example: a clean "空房" hides 清扫完成. A dirty one keeps it visible, with Enabled
                    ' then taken from m_blnCanSetRoomOk a few lines down.
                    If Not blnSetFlag Then 清扫完成MenuItem.Visible = False
                    房吧入账MenuItem.Visible = False
                    物品出租MenuItem.Visible = False
                    LineMenuItem7.Visible = False
                    发送退房请求MenuItem.Visible = False
                    ' In "空房" each remaining action gets Enabled from its own permission flag.
                    ' 入住登记 and 会员入住 share m_blnCanCheckInFlag.
                    If m_blnCanBookNewFlag Then
                        预订登记MenuItem.Enabled = True
                    Else
                        预订登记MenuItem.Enabled = False
                    End If
                    If m_blnCanCheckInFlag Then
                        入住登记MenuItem.Enabled = True
                        会员入住MenuItem.Enabled = True
                    Else
                        入住登记MenuItem.Enabled = False
                        会员入住MenuItem.Enabled = False
                    End If
                    If m_blnCanSetLockRoom Then
                        临时锁房MenuItem.Enabled = True
                    Else
                        临时锁房MenuItem.Enabled = False
                    End If
                    If m_blnCanSetRoomOk Then
                        清扫完成MenuItem.Enabled = True
                    Else
                        清扫完成MenuItem.Enabled = False
                    End If
                    If m_blnCanSetRoomOkGroup Then
                        批量清扫MenuItem.Enabled = True
                    Else
                        批量清扫MenuItem.Enabled = False
                    End If
                    If m_blnCanWeiXiuFlag Then
                        设置维修房MenuItem.Enabled = True
                    Else
                        设置维修房MenuItem.Enabled = False
                    End If
                    If m_blnCanSetDirtyRoom Then
                        设置为脏房MenuItem.Enabled = True
                    Else
                        设置为脏房MenuItem.Enabled = False
                    End If

                ' A reserved room hides the booking, check-in and lock group and the guest-change
                ' actions. 设置维修房 stays visible but is always disabled here.
                Case "预订房"
                    预订登记MenuItem.Visible = False
                    LineMenuItem0.Visible = False
                    入住登记MenuItem.Visible = False
                    会员入住MenuItem.Visible = False
                    临时锁房MenuItem.Visible = False
                    LineMenuItem1.Visible = False
                    宾客续住MenuItem.Visible = False
                    If m_blnCanInputRoomNoLock Then
                        制宾客卡MenuItem.Visible = True
                        LineMenuItem3.Visible = True
                    Else
                        制宾客卡MenuItem.Visible = False
                        LineMenuItem3.Visible = False
                    End If
                    宾客换房MenuItem.Visible = False
                    宾客联房MenuItem.Visible = False
                    客房留言MenuItem.Visible = False
                    LineMenuItem4.Visible = False
                    If Not blnSetFlag Then 清扫完成MenuItem.Visible = False
                    房吧入账MenuItem.Visible = False
                    物品出租MenuItem.Visible = False
                    LineMenuItem7.Visible = False
                    发送退房请求MenuItem.Visible = False
                    ' The document item needs either the check-in or the modify permission; 账务处理
                    ' needs m_blnCanConsumeFlag alone.
                    If m_blnCanCheckInFlag Or m_blnCanModifySited Then
                        单据资料MenuItem.Enabled = True
                    Else
                        单据资料MenuItem.Enabled = False
                    End If
                    If m_blnCanConsumeFlag Then
                        账务处理MenuItem.Enabled = True
                    Else
                        账务处理MenuItem.Enabled = False
                    End If
                    If m_blnCanSetRoomOk Then
                        清扫完成MenuItem.Enabled = True
                    Else
                        清扫完成MenuItem.Enabled = False
                    End If
                    If m_blnCanSetRoomOkGroup Then
                        批量清扫MenuItem.Enabled = True
                    Else
                        批量清扫MenuItem.Enabled = False
                    End If
                    设置维修房MenuItem.Enabled = False
                    If m_blnCanSetDirtyRoom Then
                        设置为脏房MenuItem.Enabled = True
                    Else
                        设置为脏房MenuItem.Enabled = False
                    End If

                ' An occupied room keeps the guest items (documents, accounts, extend, move, link,
                ' card, minibar, rentals) and hides the front-desk entry items.
                Case "在住房"
                    预订登记MenuItem.Visible = False
                    LineMenuItem0.Visible = False
                    入住登记MenuItem.Visible = False
                    会员入住MenuItem.Visible = False
                    临时锁房MenuItem.Visible = False
                    LineMenuItem1.Visible = False
                    ' 清扫完成 stays visible on an occupied room only when the grid reports it dirty.
                    If Not blnSetFlag Then 清扫完成MenuItem.Visible = False
                    设置维修房MenuItem.Visible = False
                    ' Marking an occupied room dirty has two gates: m_blnCanSetSitedDirty decides
                    ' visibility, and m_blnCanSetDirtyRoom below decides Enabled.
                    If Not m_blnCanSetSitedDirty Then
                        LineMenuItemD.Visible = False
                        设置为脏房MenuItem.Visible = False
                    End If
                    If m_blnCanCheckInFlag Or m_blnCanModifySited Then
                        单据资料MenuItem.Enabled = True
                    Else
                        单据资料MenuItem.Enabled = False
                    End If
                    If m_blnCanConsumeFlag Then
                        账务处理MenuItem.Enabled = True
                    Else
                        账务处理MenuItem.Enabled = False
                    End If
                    ' One permission enables or disables 宾客续住, 宾客换房 and 宾客联房 together.
                    If m_blnCanModifySited Then
                        宾客续住MenuItem.Enabled = True
                        宾客换房MenuItem.Enabled = True
                        宾客联房MenuItem.Enabled = True
                    Else
                        宾客续住MenuItem.Enabled = False
                        宾客换房MenuItem.Enabled = False
                        宾客联房MenuItem.Enabled = False
                    End If
                    If m_blnCanMadeLockFlag Then
                        制宾客卡MenuItem.Enabled = True
                    Else
                        制宾客卡MenuItem.Enabled = False
                    End If
                    If m_blnCanSetRoomOk Then
                        清扫完成MenuItem.Enabled = True
                    Else
                        清扫完成MenuItem.Enabled = False
                    End If
                    If m_blnCanSetRoomOkGroup Then
                        批量清扫MenuItem.Enabled = True
                    Else
                        批量清扫MenuItem.Enabled = False
                    End If
                    If m_blnCanAddRoomBarFlag Then
                        房吧入账MenuItem.Enabled = True
                    Else
                        房吧入账MenuItem.Enabled = False
                    End If
                    ' Without m_blnCanLendOutFlag the rental item is hidden, not greyed out.
                    If m_blnCanLendOutFlag Then
                        物品出租MenuItem.Enabled = True
                    Else
                        物品出租MenuItem.Visible = False
                    End If
                    If m_blnCanWeiXiuFlag Then
                        设置维修房MenuItem.Enabled = True
                    Else
                        设置维修房MenuItem.Enabled = False
                    End If
                    If m_blnCanSetDirtyRoom Then
                        设置为脏房MenuItem.Enabled = True
                    Else
                        设置为脏房MenuItem.Enabled = False
                    End If

                ' An hourly room follows the "在住房" rules, except that 宾客续住 is hidden here. Its
                ' Enabled value set below then has no visible effect.
                Case "钟点房"
                    预订登记MenuItem.Visible = False
                    LineMenuItem0.Visible = False
                    入住登记MenuItem.Visible = False
                    会员入住MenuItem.Visible = False
                    临时锁房MenuItem.Visible = False
                    LineMenuItem1.Visible = False
                    宾客续住MenuItem.Visible = False
                    If Not blnSetFlag Then 清扫完成MenuItem.Visible = False
                    设置维修房MenuItem.Visible = False
                    If Not m_blnCanSetSitedDirty Then
                        LineMenuItemD.Visible = False
                        设置为脏房MenuItem.Visible = False
                    End If
                    If m_blnCanCheckInFlag Or m_blnCanModifySited Then
                        单据资料MenuItem.Enabled = True
                    Else
                        单据资料MenuItem.Enabled = False
                    End If
                    If m_blnCanConsumeFlag Then
                        账务处理MenuItem.Enabled = True
                    Else
                        账务处理MenuItem.Enabled = False
                    End If
                    If m_blnCanModifySited Then
                        宾客续住MenuItem.Enabled = True
                        宾客换房MenuItem.Enabled = True
                        宾客联房MenuItem.Enabled = True
                    Else
                        宾客续住MenuItem.Enabled = False
                        宾客换房MenuItem.Enabled = False
                        宾客联房MenuItem.Enabled = False
                    End If
                    If m_blnCanMadeLockFlag Then
                        制宾客卡MenuItem.Enabled = True
                    Else
                        制宾客卡MenuItem.Enabled = False
                    End If
                    If m_blnCanSetRoomOk Then
                        清扫完成MenuItem.Enabled = True
                    Else
                        清扫完成MenuItem.Enabled = False
                    End If
                    If m_blnCanSetRoomOkGroup Then
                        批量清扫MenuItem.Enabled = True
                    Else
                        批量清扫MenuItem.Enabled = False
                    End If
                    If m_blnCanAddRoomBarFlag Then
                        房吧入账MenuItem.Enabled = True
                    Else
                        房吧入账MenuItem.Enabled = False
                    End If
                    If m_blnCanLendOutFlag Then
                        物品出租MenuItem.Enabled = True
                    Else
                        物品出租MenuItem.Visible = False
                    End If
                    If m_blnCanWeiXiuFlag Then
                        设置维修房MenuItem.Enabled = True
                    Else
                        设置维修房MenuItem.Enabled = False
                    End If
                    If m_blnCanSetDirtyRoom Then
                        设置为脏房MenuItem.Enabled = True
                    Else
                        设置为脏房MenuItem.Enabled = False
                    End If
                ' For "退客房" the booking, check-in and lock group stays visible only when
                ' main_ParamList.m_blnSelRoomDirtyFlag is True. Its Enabled values below are set
                ' either way.
                Case "退客房"
                    ' Example: with the parameter False, a checked-out room shows no booking or
                    ' check-in entries even if m_blnCanCheckInFlag is True.
                    If Not main_ParamList.m_blnSelRoomDirtyFlag Then
                        预订登记MenuItem.Visible = False
                        LineMenuItem0.Visible = False
                        入住登记MenuItem.Visible = False
                        会员入住MenuItem.Visible = False
                        临时锁房MenuItem.Visible = False
                        LineMenuItem1.Visible = False
                    End If
                    单据资料MenuItem.Visible = False
                    账务处理MenuItem.Visible = False
                    LineMenuItem2.Visible = False
                    宾客续住MenuItem.Visible = False
                    If m_blnCanInputRoomNoLock Then
                        制宾客卡MenuItem.Visible = True
                        LineMenuItem3.Visible = True
                    Else
                        制宾客卡MenuItem.Visible = False
                        LineMenuItem3.Visible = False
                    End If
                    宾客换房MenuItem.Visible = False
                    宾客联房MenuItem.Visible = False
                    客房留言MenuItem.Visible = False
                    LineMenuItem4.Visible = False
                    房吧入账MenuItem.Visible = False
                    物品出租MenuItem.Visible = False
                    ' A checked-out room never shows the dirty-marking item or its separator.
                    LineMenuItemD.Visible = False
                    设置为脏房MenuItem.Visible = False
                    LineMenuItem7.Visible = False
                    发送退房请求MenuItem.Visible = False
                    If m_blnCanBookNewFlag Then
                        预订登记MenuItem.Enabled = True
                    Else
                        预订登记MenuItem.Enabled = False
                    End If
                    If m_blnCanCheckInFlag Then
                        入住登记MenuItem.Enabled = True
                        会员入住MenuItem.Enabled = True
                    Else
                        入住登记MenuItem.Enabled = False
                        会员入住MenuItem.Enabled = False
                    End If
                    If m_blnCanSetLockRoom Then
                        临时锁房MenuItem.Enabled = True
                    Else
                        临时锁房MenuItem.Enabled = False
                    End If

                    If m_blnCanSetRoomOk Then
                        清扫完成MenuItem.Enabled = True
                    Else
                        清扫完成MenuItem.Enabled = False
                    End If
                    If m_blnCanSetRoomOkGroup Then
                        批量清扫MenuItem.Enabled = True
                    Else
                        批量清扫MenuItem.Enabled = False
                    End If
                    If m_blnCanWeiXiuFlag Then
                        设置维修房MenuItem.Enabled = True
                    Else
                        设置维修房MenuItem.Enabled = False
                    End If
                    If m_blnCanSetDirtyRoom Then
                        设置为脏房MenuItem.Enabled = True
                    Else
                        设置为脏房MenuItem.Enabled = False
                    End If

                ' Under "维修房" the visible actions are 批量清扫, 设置维修房, the two record queries, 刷新房态,
                ' 登记会员卡 and, under its flag, 制宾客卡. 清扫完成 is hidden whether or not the room is
                ' dirty.
                Case "维修房"
                    预订登记MenuItem.Visible = False
                    LineMenuItem0.Visible = False
                    入住登记MenuItem.Visible = False
                    会员入住MenuItem.Visible = False
                    临时锁房MenuItem.Visible = False
                    LineMenuItem1.Visible = False
                    单据资料MenuItem.Visible = False
                    账务处理MenuItem.Visible = False
                    LineMenuItem2.Visible = False
                    宾客续住MenuItem.Visible = False
                    If m_blnCanInputRoomNoLock Then
                        制宾客卡MenuItem.Visible = True
                        LineMenuItem3.Visible = True
                    Else
                        制宾客卡MenuItem.Visible = False
                        LineMenuItem3.Visible = False
                    End If
                    宾客换房MenuItem.Visible = False
                    宾客联房MenuItem.Visible = False
                    客房留言MenuItem.Visible = False
                    LineMenuItem4.Visible = False
                    清扫完成MenuItem.Visible = False
                    房吧入账MenuItem.Visible = False
                    物品出租MenuItem.Visible = False
                    LineMenuItemD.Visible = False
                    设置为脏房MenuItem.Visible = False
                    LineMenuItem7.Visible = False
                    发送退房请求MenuItem.Visible = False
                    ' 清扫完成 and 设置为脏房 are hidden in this case, so only the 批量清扫 and 设置维修房 settings
                    ' are visible to the user.
                    If m_blnCanSetRoomOk Then
                        清扫完成MenuItem.Enabled = True
                    Else
                        清扫完成MenuItem.Enabled = False
                    End If
                    If m_blnCanSetRoomOkGroup Then
                        批量清扫MenuItem.Enabled = True
                    Else
                        批量清扫MenuItem.Enabled = False
                    End If
                    If m_blnCanWeiXiuFlag Then
                        设置维修房MenuItem.Enabled = True
                    Else
                        设置维修房MenuItem.Enabled = False
                    End If
                    If m_blnCanSetDirtyRoom Then
                        设置为脏房MenuItem.Enabled = True
                    Else
                        设置为脏房MenuItem.Enabled = False
                    End If

                ' A locked room is set up like "维修房", but it keeps 临时锁房 and LineMenuItem1 visible,
                ' enabled by m_blnCanSetLockRoom, so the lock can be edited again.
                Case "锁房"
                    预订登记MenuItem.Visible = False
                    LineMenuItem0.Visible = False
                    入住登记MenuItem.Visible = False
                    会员入住MenuItem.Visible = False
                    单据资料MenuItem.Visible = False
                    账务处理MenuItem.Visible = False
                    LineMenuItem2.Visible = False
                    宾客续住MenuItem.Visible = False
                    If m_blnCanInputRoomNoLock Then
                        制宾客卡MenuItem.Visible = True
                        LineMenuItem3.Visible = True
                    Else
                        制宾客卡MenuItem.Visible = False
                        LineMenuItem3.Visible = False
                    End If
                    宾客换房MenuItem.Visible = False
                    宾客联房MenuItem.Visible = False
                    客房留言MenuItem.Visible = False
                    LineMenuItem4.Visible = False
                    清扫完成MenuItem.Visible = False
                    房吧入账MenuItem.Visible = False
                    物品出租MenuItem.Visible = False
                    LineMenuItemD.Visible = False
                    设置为脏房MenuItem.Visible = False
                    LineMenuItem7.Visible = False
                    发送退房请求MenuItem.Visible = False
                    If m_blnCanSetLockRoom Then
                        临时锁房MenuItem.Enabled = True
                    Else
                        临时锁房MenuItem.Enabled = False
                    End If
                    If m_blnCanSetRoomOk Then
                        清扫完成MenuItem.Enabled = True
                    Else
                        清扫完成MenuItem.Enabled = False
                    End If
                    If m_blnCanSetRoomOkGroup Then
                        批量清扫MenuItem.Enabled = True
                    Else
                        批量清扫MenuItem.Enabled = False
                    End If
                    If m_blnCanWeiXiuFlag Then
                        设置维修房MenuItem.Enabled = True
                    Else
                        设置维修房MenuItem.Enabled = False
                    End If
                    If m_blnCanSetDirtyRoom Then
                        设置为脏房MenuItem.Enabled = True
                    Else
                        设置为脏房MenuItem.Enabled = False
                    End If

                ' A state string not listed has no case, so every item stays visible as set at the
                ' top and Enabled keeps its last value.
                Case "自用房"
                    预订登记MenuItem.Visible = False
                    LineMenuItem0.Visible = False
                    入住登记MenuItem.Visible = False
                    会员入住MenuItem.Visible = False
                    临时锁房MenuItem.Visible = False
                    LineMenuItem1.Visible = False
                    单据资料MenuItem.Visible = False
                    账务处理MenuItem.Visible = False
                    LineMenuItem2.Visible = False
                    宾客续住MenuItem.Visible = False
                    If m_blnCanInputRoomNoLock Then
                        制宾客卡MenuItem.Visible = True
                        LineMenuItem3.Visible = True
                    Else
                        制宾客卡MenuItem.Visible = False
                        LineMenuItem3.Visible = False
                    End If
                    宾客换房MenuItem.Visible = False
                    宾客联房MenuItem.Visible = False
                    客房留言MenuItem.Visible = False
                    LineMenuItem4.Visible = False
                    ' In "自用房" 清扫完成 follows the dirty rule, and the three Enabled values are
                    ' assigned straight from their flags.
                    If Not blnSetFlag Then 清扫完成MenuItem.Visible = False
                    房吧入账MenuItem.Visible = False
                    物品出租MenuItem.Visible = False
                    LineMenuItemD.Visible = False
                    设置为脏房MenuItem.Visible = False
                    LineMenuItem7.Visible = False
                    发送退房请求MenuItem.Visible = False
                    清扫完成MenuItem.Enabled = m_blnCanSetRoomOk
                    批量清扫MenuItem.Enabled = m_blnCanSetRoomOkGroup
                    设置维修房MenuItem.Enabled = m_blnCanWeiXiuFlag

            End Select
            ' This runs for every state once a room is selected, including states with no case.
            If m_blnCanUserRecordList Then
                操作日志查询MenuItem.Enabled = True
            Else
                操作日志查询MenuItem.Enabled = False
            End If
        End If
        ' Runs even when nothing is selected, and then receives whatever number GetSelectRoomNo
        ' returned.
        Call SelfRoomViewSendCommd(strSelRoomNo)
        Return
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Maps a double click to the action that fits the room state, calling the menu handler
    ''' directly. Each handler reads the selection again for itself.
    ''' </summary>
    Private Sub RoomView1_MyDoubleClick(sender As RoomSuit, e As EventArgs) Handles RoomView1.MyDoubleClick
        On Error GoTo ErrorHandle
        Dim strSelRoomNo As String, strRoomState As String = ""
        Dim strOtherField As String = ""
        Dim strCustomName As String = ""
        strSelRoomNo = RoomView1.GetSelectRoomNo(strRoomState, strOtherField, strCustomName)
        ' A state string with no case here, like "自用房", does nothing.
        If strSelRoomNo.Length > 0 And strRoomState.Length > 0 Then
            Select Case strRoomState
                Case "空房"
                    ' A vacant room goes to check-in only with m_blnCanCheckInFlag; without it the
                    ' double click does nothing.
                    If m_blnCanCheckInFlag Then 入住登记MenuItem_Click(sender, e)
                Case "预订房"
                    ' Reserved rooms use m_blnCanBookNewFlag Or m_blnCanModifySited, which is a
                    ' different pair from the one that enables 单据资料 on the menu.
                    If m_blnCanBookNewFlag Or m_blnCanModifySited Then 单据资料MenuItem_Click(sender, e)
                Case "在住房"
                    ' The main_ParamList setting picks accounts or documents. Example: with it
                    ' True and m_blnCanConsumeFlag False, nothing opens, and there is no fallback
                    ' to 单据资料.
                    If main_ParamList.m_blnRoomViewDBClickShowDubt Then
                        If m_blnCanConsumeFlag Then 账务处理MenuItem_Click(sender, e)
                    Else
                        If m_blnCanModifySited Then 单据资料MenuItem_Click(sender, e)
                    End If
                Case "钟点房"
                    If main_ParamList.m_blnRoomViewDBClickShowDubt Then
                        If m_blnCanConsumeFlag Then 账务处理MenuItem_Click(sender, e)
                    Else
                        If m_blnCanModifySited Then 单据资料MenuItem_Click(sender, e)
                    End If
                Case "退客房"
                    ' A checked-out room has no double-click action.
                    Return
                Case "维修房"
                    ' A maintenance room reopens the fault editor, which has no state check of its
                    ' own.
                    If m_blnCanWeiXiuFlag Then 设置维修房MenuItem_Click(sender, e)
                Case "锁房"
                    ' This goes through the lock handler, where "锁房" passes the state screen and
                    ' reopens frmRoomSetLock.
                    If m_blnCanSetLockRoom Then 临时锁房MenuItem_Click(sender, e)
                Case "自用房"
            End Select
        End If
        Return
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads the grid; unlike the other handlers, this one has no error trap.
    ''' </summary>
    Private Sub 刷新房态MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新房态MenuItem.Click
        Call RefreshRoomViewData(False)
    End Sub

    ''' <summary>
    ''' Keeps a single frmUsedList among the MDI children of frmMain. An open one is brought forward
    ''' and maximized, and only a new one receives the selected room number.
    ''' </summary>
    Private Sub 操作日志查询MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 操作日志查询MenuItem.Click
        On Error GoTo ErrorHandle
        Dim strSelRoomNo As String, strRoomState As String = ""
        Dim strCustomItem As String = ""
        Dim strCustomName As String = ""
        ' There is no check for an empty selection here, so a new log form can be opened with an
        ' empty room number.
        strSelRoomNo = RoomView1.GetSelectRoomNo(strRoomState, strCustomItem, strCustomName)
        Dim c As Form
        ' Any existing log window wins, and the selected room number is not passed to it.
        For Each c In frmMain.MdiChildren
            If TypeOf c Is frmUsedList Then
                c.Activate()
                c.WindowState = FormWindowState.Maximized
                Return
            End If
        Next
        ' frmMain becomes the MDI parent before Show, so the form opens inside the main window,
        ' and it is maximized after it appears.
        Dim Frm As New frmUsedList(strSelRoomNo)
        Frm.MdiParent = frmMain
        Frm.Show()
        Frm.WindowState = FormWindowState.Maximized
        Return
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmRoomSetOk only for a selected room that RoomView1 reports as dirty, and refreshes
    ''' the grid when that form sets its update flag.
    ''' </summary>
    Private Sub 清扫完成MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清扫完成MenuItem.Click
        On Error GoTo ErrorHandle
        Dim strSelRoomNo As String, strRoomState As String = ""
        Dim blnDubtFlag As Boolean
        Dim strCustomItem As String = ""
        Dim strCustomName As String = ""
        strSelRoomNo = RoomView1.GetSelectRoomNo(strRoomState, strCustomItem, strCustomName)
        blnDubtFlag = True
        ' Only the number is checked, not the state. A clean room makes the click do nothing.
        If strSelRoomNo.Length > 0 Then
            If RoomView1.GetRoomIsDirty() Then
                Dim frmOk As New frmRoomSetOk()
                frmOk.m_strRoomNo = strSelRoomNo
                frmOk.ShowDialog()
                If frmOk.m_blnUpdateFlag Then
                    Call RefreshRoomViewData(False)
                End If
                ' The form is disposed whether or not it reported a change.
                frmOk.Dispose()
                frmOk = Nothing
            End If
        End If
        Return
ErrorHandle:
        Err.Clear()
    End Sub

End Class
