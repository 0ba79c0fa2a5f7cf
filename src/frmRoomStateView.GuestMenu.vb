' Implements the guest-related right-click actions on the room state view: marking rooms dirty,
' batch cleaning, room messages, billing, check-in, booking, room change, linking, extension, key
' cards, bar charges and guest history. Each handler first asks RoomView1.GetSelectRoomNo for the
' selected room and the values it reports back (state name, list number, order number), then
' checks the state or permission before acting. Most actions open a modal child form and call
' RefreshRoomViewData only when that form's m_blnUpdateFlag is True. The dirty-room and billing
' actions write to the database directly through the shared sqlstr and mds fields with GetDateSet
' and RunCommSql. Every handler uses On Error GoTo, so a runtime error ends the click without
' propagating.
Partial Public Class frmRoomStateView
    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' Marks the selected room dirty by one of two routes: occupied rooms (在住房 or 钟点房) go through a
    ''' direct UPDATE plus a log row, and only when m_blnCanSetSitedDirty is set; a room in state 空房
    ''' goes through the TR_SetRoomState procedure. Any other state is refused.
    ''' </summary>
    Private Sub 设置为脏房MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 设置为脏房MenuItem.Click
        On Error GoTo err_
        Dim l_strRoomNo As String
        Dim l_strStateName As String = ""
        Dim l_SuiteNo As String = ""
        Dim l_strRoomType As String
        ' The state name and suite number come back through the variables passed in. An empty room
        ' number or state name means nothing usable is selected, and the handler does nothing.
        l_strRoomNo = RoomView1.GetSelectRoomNo(l_strStateName, l_SuiteNo)
        If l_strRoomNo.Length > 0 And l_strStateName.Length > 0 Then
            ' The empty Then branch acts as a negation. A non-空房 room passes only when the flag
            ' allows occupied-dirty and the state is 在住房 or 钟点房. For example, a 维修房 room always
            ' gets the warning and exits.
            If l_strStateName <> "空房" Then
                If m_blnCanSetSitedDirty And (l_strStateName = "在住房" Or l_strStateName = "钟点房") Then
                Else
                    MsgBox("客房 " + l_strRoomNo + " 是" + l_strStateName + " 状态,不能设置为脏房！", MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If
            End If
            ' Stops a second dirty marking of a room that is already dirty, so no duplicate log
            ' row is written.
            If RoomView1.GetRoomIsDirty Then
                MsgBox("客房 " + l_strRoomNo + " 已经是脏房状态！无需再次设置脏房！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            ' This test repeats the one above. Once here, a room that is not 空房 must be occupied
            ' with the flag set, so the Else branch handles only 空房 rooms.
            If m_blnCanSetSitedDirty And (l_strStateName = "在住房" Or l_strStateName = "钟点房") Then
                If MsgBox("确实要设置客房 " + l_strRoomNo + " 为住客脏房状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                Else
                    Exit Sub
                End If
                ' The room type is needed only for the log row. If the lookup finds nothing, it
                ' stays empty and the log row is still written.
                l_strRoomType = ""
                ' Every user value is trimmed and has each single quote doubled before it goes
                ' into the SQL literal. The join to TR_Room_Type limits the match to the current
                ' chain's room of that number.
                sqlstr = "SELECT b.Room_Type FROM TR_Room_Inform a,TR_Room_Type b " &
                         "WHERE b.Chain_No ='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.TypeListNo=b.ListNo AND a.Room_No='" & Replace(Trim(l_strRoomNo), "'", "''") & "'"
                ' mds is shared with the other handlers. It is cleared before reuse and again
                ' after the value is read.
                If Not mds Is Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0)("Room_Type")) = False Then
                                l_strRoomType = Trim(mds.Tables(0).Rows(0)("Room_Type"))
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                ' Sets Dirty_Flag on the room row and stamps the time with the server clock. The
                ' WHERE clause uses the same chain and room join as the lookup above.
                sqlstr = "UPDATE TR_Room_Inform SET Dirty_Flag=1,SetDirtyTime=GetDate(),SetDirtyID=1 FROM TR_Room_Inform a,TR_Room_Type b"  '-通过房号设置'
                sqlstr = sqlstr & " WHERE b.Chain_No ='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.TypeListNo=b.ListNo AND a.Room_No='" & Replace(Trim(l_strRoomNo), "'", "''") & "'"
                ' The history row is inserted only if the UPDATE succeeded. The insert's own
                ' result is not checked, and the refresh and usage log run either way.
                If RunCommSql(sqlstr) Then
                    sqlstr = "Insert Into TR_Room_State_List(Chain_No,TradeTime,TradeMan,User_Name,Room_No,Room_Type,DoType,StateOld,StateNew,ClearValue,Remarks)"
                    sqlstr = sqlstr & " Values('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "',GetDate(),'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','','" & Replace(l_strRoomNo, "'", "''")
                    ' The old and new state codes written are equal, because the occupancy does
                    ' not change. An hourly room (钟点房) logs 3/3 and any other occupied room logs
                    ' 2/2.
                    If l_strStateName = "钟点房" Then
                        sqlstr = sqlstr & "','" & Replace(l_strRoomType, "'", "''") & "',0,3,3,0,'设置住客脏房')"
                    Else
                        sqlstr = sqlstr & "','" & Replace(l_strRoomType, "'", "''") & "',0,2,2,0,'设置住客脏房')"
                    End If
                    RunCommSql(sqlstr)
                    WriteUsedInform("手动更改" & l_strRoomNo & "为住客脏房状态.")
                    RefreshRoomViewData()
                End If
            Else
                ' Only a 空房 room reaches this branch. The state change and its logging are left to
                ' the stored procedure, and the view is refreshed only when the call succeeds.
                If MsgBox("确实要设置客房 " + l_strRoomNo + " 为脏房状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    sqlstr = "EXECUTE TR_SetRoomState '" & Replace(Trim(l_strRoomNo), "'", "''") & "',5,2,'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','手动更改为脏房',1,1"
                    If RunCommSql(sqlstr) Then
                        WriteUsedInform("手动更改" & l_strRoomNo & "为脏房状态.")
                        RefreshRoomViewData()
                    End If
                End If
            End If
        End If
        Exit Sub
err_:
        ' Unlike the other handlers, this one reports the error to the user. The message is built
        ' from the runtime error number.
        ShowErrorMessage("状态图设置脏房：" + ErrorDescription(Err.Number))
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the batch-cleaning dialog for all rooms rather than the selection. The view is
    ''' reloaded only if the dialog reports a change.
    ''' </summary>
    Private Sub 批量清扫MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 批量清扫MenuItem.Click
        On Error GoTo err_
        Dim pfrmChild As New frmRoomSetOkGroup
        pfrmChild.ShowDialog()
        If pfrmChild.m_blnUpdateFlag = True Then
            Me.RefreshRoomViewData()
        End If
        pfrmChild.Dispose()
        pfrmChild = Nothing
        Exit Sub

err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the message editor for an occupied room (在住房 or 钟点房). Selections in any other state
    ''' are ignored without a message.
    ''' </summary>
    Private Sub 客房留言MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 客房留言MenuItem.Click
        On Error GoTo err_
        Dim l_strRoomNo, l_strListNo As String
        Dim pfrmChild As frmMessageEdit
        Dim l_strRoomStateName As String = ""
        Dim l_SuiteNo As String = ""
        ' The second argument is skipped, so the suite number comes back in the third position.
        l_strRoomNo = RoomView1.GetSelectRoomNo(l_strRoomStateName, , l_SuiteNo)
        If l_strRoomNo.Length > 0 And l_strRoomStateName.Length > 0 Then
            If l_strRoomStateName = "在住房" Or l_strRoomStateName = "钟点房" Then
                l_strListNo = ""
                sqlstr = "SELECT a.Msg_ListNo FROM TR_Room_Inform a,TR_Room_Type b " &
                         "WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Replace(main_ParamList.m_strCurrentChainNo, "'", "''") & "' AND a.Room_No='" & Replace(l_strRoomNo, "'", "''") & "'"
                If Not mds Is Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0)("Msg_ListNo")) = False Then
                                l_strListNo = Trim(mds.Tables(0).Rows(0)("Msg_ListNo").ToString)
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                pfrmChild = New frmMessageEdit
                ' A Msg_ListNo that is empty, NULL or "0" means the room has no message yet, so
                ' the editor opens in new mode. Any other value opens that existing message for
                ' editing.
                If l_strListNo.Length > 0 And l_strListNo <> "0" Then
                    pfrmChild.m_blnNewFlag = False
                    pfrmChild.m_strListNo = l_strListNo
                Else
                    pfrmChild.m_blnNewFlag = True
                    pfrmChild.m_strListNo = ""
                End If
                pfrmChild.m_strRoomNo = l_strRoomNo
                pfrmChild.ShowDialog()
                If pfrmChild.m_blnUpdateFlag = True Then
                    Me.RefreshRoomViewData()
                End If
                pfrmChild.Dispose()
                pfrmChild = Nothing
            End If
        End If
        Exit Sub

err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens billing for the selected order when the room has both an order number and a list
    ''' number. Otherwise it runs a cleanup procedure for rooms whose state and booking data don't
    ''' match.
    ''' </summary>
    Private Sub 账务处理MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 账务处理MenuItem.Click
        On Error GoTo err_
        Dim l_blnBegin As Boolean
        Dim l_strRoomNo, l_strOrderNo, l_strListNo As String
        Dim l_strRoomStateName As String = ""
        l_strOrderNo = ""
        l_strListNo = ""
        l_strRoomNo = RoomView1.GetSelectRoomNo(l_strRoomStateName, l_strListNo, l_strOrderNo)

        l_blnBegin = True
        ' Uses And, not AndAlso, so every length is evaluated even when an earlier test already
        ' failed.
        If l_strRoomNo.Length > 0 And l_strRoomStateName.Length > 0 And l_strOrderNo.Length > 0 And l_strListNo.Length > 0 Then
            If ShowOrderConsume(l_strOrderNo, l_strListNo, False, , Me) Then
                Me.RefreshRoomViewData()
            End If
        ElseIf l_strRoomNo.Length > 0 And (l_strRoomStateName = "预订房" Or l_strRoomStateName = "在住房" Or l_strRoomStateName = "钟点房") And l_strOrderNo.Length < 5 And l_strListNo = "0" Then
            sqlstr = "EXECUTE TR_ClearRoomViewError '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            If RunCommSql(sqlstr) Then
                Me.RefreshRoomViewData()
            End If
        End If
        Exit Sub

err_:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Opens the lock reader with no order, room or list preset. The update flag is read but does
    ''' not trigger a refresh.
    ''' </summary>
    Private Sub ButtonT3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT3.Click
        On Error GoTo err_
        Dim pfrmChild As New frmLockReader
        pfrmChild.m_strOrderNo = ""
        pfrmChild.m_strRoomNo = ""
        pfrmChild.m_strBListNo = ""
        pfrmChild.ShowDialog()
        Dim l_blnUpdateFlag As Boolean
        l_blnUpdateFlag = pfrmChild.m_blnUpdateFlag
        pfrmChild.Dispose()
        pfrmChild = Nothing
        Exit Sub

err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Starts a check-in for the selected room after the permission check on men_bar337. Occupied
    ''' (在住房, 钟点房) and 自用房 rooms are refused. Dirty, repair and locked rooms need confirmation.
    ''' </summary>
    Private Sub 会员入住MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 会员入住MenuItem.Click
        On Error GoTo err_
        If GetUserLimits("men_bar337") = False Then
            ShowTostMessage(Me, "对不起，您没有入住登记的权限！", 3000, True)
            Exit Sub
        End If
        Dim l_blnBegin As Boolean
        Dim l_strState As String
        Dim l_strRoomNo As String
        Dim l_strRoomStateName As String = ""
        l_strRoomNo = RoomView1.GetSelectRoomNo(l_strRoomStateName)
        l_blnBegin = True
        If l_strRoomNo.Length > 0 And l_strRoomStateName.Length > 0 Then
            l_strState = l_strRoomStateName
            ' A 空房 room needs no prompt. Any state not listed in this chain also falls through
            ' with l_blnBegin still True.
            If l_strState = "空房" Then

            ElseIf l_strState = "预订房" Then
                If MsgBox("客房 " + l_strRoomNo + " 已被预订排房,是否继续创建新入住登记？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                    l_blnBegin = False
                End If
            ElseIf l_strState = "在住房" Then
                MsgBox("客房 " + l_strRoomNo + " 已有客人入住,不能重复入住登记！", MsgBoxStyle.Exclamation, "提示")
                l_blnBegin = False
            ElseIf l_strState = "钟点房" Then
                MsgBox("客房 " + l_strRoomNo + " 已有客人入住,不能重复入住登记！", MsgBoxStyle.Exclamation, "提示")
                l_blnBegin = False
            ElseIf l_strState = "退客房" Then
                If MsgBox("客房 " + l_strRoomNo + " 是脏房状态,是否继续入住登记？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                    l_blnBegin = False
                End If
            ElseIf l_strState = "维修房" Then
                If MsgBox("客房 " + l_strRoomNo + " 是维修状态,是否继续入住登记？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                    l_blnBegin = False
                End If
            ElseIf l_strState = "锁房" Then
                If MsgBox("客房 " + l_strRoomNo + " 已被临时锁房,是否继续入住登记？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                    l_blnBegin = False
                End If
            ElseIf l_strState = "自用房" Then
                MsgBox("客房 " + l_strRoomNo + " 是自用房,不能重复入住登记！", MsgBoxStyle.Exclamation, "提示")
                l_blnBegin = False
            End If
            If l_blnBegin = False Then
                Exit Sub
            End If

            ' Opens the check-in editor preset to this room. The view reloads only when the editor
            ' returns True.
            If ShowCheckInEdit("", "", l_strRoomNo, True, "", True, False, Nothing, False) = True Then
                Me.RefreshRoomViewData()
            End If

        End If
        Exit Sub

err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Room change needs an existing order and list number. A selection without both does nothing.
    ''' </summary>
    Private Sub 宾客换房MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 宾客换房MenuItem.Click
        On Error GoTo err_
        Dim l_blnBegin As Boolean
        Dim l_strRoomNo, l_strOrderNo, l_strListNo As String
        Dim l_strRoomStateName As String = ""
        l_strOrderNo = ""
        l_strListNo = ""
        l_strRoomNo = RoomView1.GetSelectRoomNo(l_strRoomStateName, l_strListNo, l_strOrderNo)

        l_blnBegin = True
        If l_strRoomNo.Length > 0 And l_strRoomStateName.Length > 0 And l_strOrderNo.Length > 0 And l_strListNo.Length > 0 Then
            Dim pfrmChild As New frmRoomChange
            pfrmChild.m_strOrderNo = Trim(l_strOrderNo)
            pfrmChild.m_strBListNo = Trim(l_strListNo)
            pfrmChild.ShowDialog()
            Dim l_blnUpdateFlag As Boolean
            ' The flag is copied before the child form is disposed and released, so the refresh
            ' decision never touches the disposed form.
            l_blnUpdateFlag = pfrmChild.m_blnUpdateFlag
            pfrmChild.Dispose()
            pfrmChild = Nothing
            If l_blnUpdateFlag = True Then
                Me.RefreshRoomViewData()
            End If
        End If
        Exit Sub

err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Uses the same selection rule and flag-copy order as the room-change handler, but opens the
    ''' room-linking form.
    ''' </summary>
    Private Sub 宾客联房MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 宾客联房MenuItem.Click
        On Error GoTo err_
        Dim l_blnBegin As Boolean
        Dim l_strRoomNo, l_strOrderNo, l_strListNo As String
        Dim l_strRoomStateName As String = ""
        l_strOrderNo = ""
        l_strListNo = ""
        l_strRoomNo = RoomView1.GetSelectRoomNo(l_strRoomStateName, l_strListNo, l_strOrderNo)

        l_blnBegin = True
        If l_strRoomNo.Length > 0 And l_strRoomStateName.Length > 0 And l_strOrderNo.Length > 0 And l_strListNo.Length > 0 Then
            Dim pfrmChild As New frmRomLinkToMe
            pfrmChild.m_strOrderNo = Trim(l_strOrderNo)
            pfrmChild.m_strBListNo = Trim(l_strListNo)
            pfrmChild.ShowDialog()
            Dim l_blnUpdateFlag As Boolean
            l_blnUpdateFlag = pfrmChild.m_blnUpdateFlag
            pfrmChild.Dispose()
            pfrmChild = Nothing
            If l_blnUpdateFlag = True Then
                Me.RefreshRoomViewData()
            End If
        End If
        Exit Sub

err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Uses the same selection rule and flag-copy order as the room-change handler, but opens the
    ''' stay-extension form.
    ''' </summary>
    Private Sub 宾客续住MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 宾客续住MenuItem.Click
        On Error GoTo err_
        Dim l_blnBegin As Boolean
        Dim l_strRoomNo, l_strOrderNo, l_strListNo As String
        Dim l_strRoomStateName As String = ""
        l_strOrderNo = ""
        l_strListNo = ""
        l_strRoomNo = RoomView1.GetSelectRoomNo(l_strRoomStateName, l_strListNo, l_strOrderNo)

        l_blnBegin = True
        If l_strRoomNo.Length > 0 And l_strRoomStateName.Length > 0 And l_strOrderNo.Length > 0 And l_strListNo.Length > 0 Then
            Dim pfrmChild As New frmOrderRoomNext
            pfrmChild.m_strOrderNo = Trim(l_strOrderNo)
            pfrmChild.m_strBListNo = Trim(l_strListNo)
            pfrmChild.ShowDialog()
            Dim l_blnUpdateFlag As Boolean
            l_blnUpdateFlag = pfrmChild.m_blnUpdateFlag
            pfrmChild.Dispose()
            pfrmChild = Nothing
            If l_blnUpdateFlag = True Then
                Me.RefreshRoomViewData()
            End If
        End If
        Exit Sub

err_:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Always opens the lock reader. It gets the full order context when the room has an order, and
    ''' otherwise only the room number with list "0".
    ''' </summary>
    Private Sub 制宾客卡MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 制宾客卡MenuItem.Click
        On Error GoTo err_
        Dim l_blnBegin As Boolean
        Dim l_strRoomNo, l_strOrderNo, l_strListNo As String
        Dim l_strRoomStateName As String = ""

        l_strOrderNo = ""
        l_strListNo = ""
        l_strRoomNo = RoomView1.GetSelectRoomNo(l_strRoomStateName, l_strListNo, l_strOrderNo)
        l_blnBegin = True

        If l_strRoomNo.Length > 0 And l_strRoomStateName.Length > 0 And l_strOrderNo.Length > 0 And l_strListNo.Length > 0 Then
            Dim pfrmChild As New frmLockReader
            pfrmChild.m_strOrderNo = Trim(l_strOrderNo)
            pfrmChild.m_strRoomNo = Trim(l_strRoomNo)
            pfrmChild.m_strBListNo = Trim(l_strListNo)
            pfrmChild.ShowDialog()
            pfrmChild.Dispose()
            pfrmChild = Nothing
        Else
            ' With no selection this passes an empty room number, so the reader opens with nothing
            ' preset.
            Dim pfrmChild As New frmLockReader
            pfrmChild.m_strOrderNo = ""
            pfrmChild.m_strRoomNo = Trim(l_strRoomNo)
            pfrmChild.m_strBListNo = "0"
            pfrmChild.ShowDialog()
            pfrmChild.Dispose()
            pfrmChild = Nothing
        End If
        Exit Sub

err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Creates a booking preset to the selected room after the permission check on men_bar332. The
    ''' state checks mirror the check-in handler.
    ''' </summary>
    Private Sub 预订登记MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 预订登记MenuItem.Click
        On Error GoTo err_
        If GetUserLimits("men_bar332") = False Then
            ShowTostMessage(Me, "对不起，您没有预订登记的权限！", 3000, True)
            Exit Sub
        End If
        Dim l_blnBegin As Boolean
        Dim l_strState As String
        Dim l_strRoomNo As String
        Dim l_strRoomStateName As String = ""
        l_strRoomNo = RoomView1.GetSelectRoomNo(l_strRoomStateName)
        l_blnBegin = True
        If l_strRoomNo.Length > 0 And l_strRoomStateName.Length > 0 Then
            l_strState = l_strRoomStateName
            If l_strState = "空房" Then

            ElseIf l_strState = "预订房" Then
                ' Although the text says booking is not allowed here, the dialog is Yes/No, and
                ' answering Yes lets the booking continue.
                If MsgBox("客房 " + l_strRoomNo + " 已被预订排房,不能在状态图办理预订登记？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                    l_blnBegin = False
                End If
            ElseIf l_strState = "在住房" Then
                MsgBox("客房 " + l_strRoomNo + " 已有客人入住,不能在状态图办理预订登记！", MsgBoxStyle.Exclamation, "提示")
                l_blnBegin = False
            ElseIf l_strState = "钟点房" Then
                MsgBox("客房 " + l_strRoomNo + " 已有客人入住,不能在状态图办理预订登记！", MsgBoxStyle.Exclamation, "提示")
                l_blnBegin = False
            ElseIf l_strState = "退客房" Then
                If MsgBox("客房 " + l_strRoomNo + " 是脏房状态,是否继续预订登记？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                    l_blnBegin = False
                End If
            ElseIf l_strState = "维修房" Then
                If MsgBox("客房 " + l_strRoomNo + " 是维修状态,是否继续预订登记？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                    l_blnBegin = False
                End If
            ElseIf l_strState = "锁房" Then
                If MsgBox("客房 " + l_strRoomNo + " 已被临时锁房,是否继续预订登记？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                    l_blnBegin = False
                End If
            ElseIf l_strState = "自用房" Then
                MsgBox("客房 " + l_strRoomNo + " 是自用房,不能在状态图办理预订登记！", MsgBoxStyle.Exclamation, "提示")
                l_blnBegin = False
            End If
            If l_blnBegin = False Then
                Exit Sub
            End If

            ' l_blnBegin is reused here to carry the booking form's update flag, so the refresh
            ' can happen after the form is disposed.
            l_blnBegin = False
            Dim pfrmBookEdit As New frmBookEdit()
            pfrmBookEdit.m_blnNewFlag = True
            pfrmBookEdit.m_strOrderNo = ""
            pfrmBookEdit.m_strDefRoomNo = l_strRoomNo
            pfrmBookEdit.ShowDialog()
            If pfrmBookEdit.m_blnUpdateFlag = True Then
                l_blnBegin = True
            End If
            pfrmBookEdit.Dispose()
            pfrmBookEdit = Nothing
            If l_blnBegin = True Then
                Me.RefreshRoomViewData()
            End If

        End If
        Exit Sub

err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reuses an open guest-history MDI child if one exists. It brings that child to the front and
    ''' reloads it for the selected room; otherwise it opens a new maximized one.
    ''' </summary>
    Private Sub 客史记录查询MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 客史记录查询MenuItem.Click
        On Error GoTo err_
        Dim frmChild As Form
        Dim l_strRoomNo As String
        Dim l_strRoomStateName As String = ""
        ' The state name is not checked, so an empty selection passes an empty room number to the
        ' history form.
        l_strRoomNo = RoomView1.GetSelectRoomNo(l_strRoomStateName)
        For Each frmChild In frmMain.MdiChildren
            If TypeOf frmChild Is frmCustomHisList Then
                frmChild.Activate()
                frmChild.WindowState = FormWindowState.Maximized
                CType(frmChild, frmCustomHisList).RefreshNewItemNo(l_strRoomNo)
                Exit Sub
            End If
        Next
        frmChild = New frmCustomHisList(l_strRoomNo)
        frmChild.MdiParent = frmMain
        frmChild.Show()
        frmChild.WindowState = FormWindowState.Maximized
        Exit Sub

err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the consumption editor limited to bar items through m_blnIsOnlyBarFlag. It follows the
    ''' same order and list requirement and the same refresh-on-flag pattern as the other
    ''' order-based actions.
    ''' </summary>
    Private Sub 房吧入账MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 房吧入账MenuItem.Click
        On Error GoTo err_
        Dim l_blnBegin As Boolean
        Dim l_strRoomNo, l_strOrderNo, l_strListNo As String
        Dim l_strRoomStateName As String = ""
        l_strOrderNo = ""
        l_strListNo = ""
        l_strRoomNo = RoomView1.GetSelectRoomNo(l_strRoomStateName, l_strListNo, l_strOrderNo)
        l_blnBegin = True
        If l_strRoomNo.Length > 0 And l_strRoomStateName.Length > 0 And l_strOrderNo.Length > 0 And l_strListNo.Length > 0 Then
            Dim pfrmChild As New frmConsumeEditGroup
            pfrmChild.m_blnIsOnlyBarFlag = True
            pfrmChild.m_strOrderNo = Trim(l_strOrderNo)
            pfrmChild.m_strRoomNo = Trim(l_strRoomNo)
            pfrmChild.m_strBListNo = Trim(l_strListNo)
            pfrmChild.ShowDialog()
            Dim l_blnUpdateFlag As Boolean
            l_blnUpdateFlag = pfrmChild.m_blnUpdateFlag
            pfrmChild.Dispose()
            pfrmChild = Nothing
            If l_blnUpdateFlag = True Then
                Me.RefreshRoomViewData()
            End If
        End If
        Exit Sub

err_:
        Err.Clear()
    End Sub


    Private Sub ShowErrorMessage(ByVal strMessage As String)
        MsgBox(strMessage, MsgBoxStyle.Exclamation, "错误")
    End Sub

    ''' <summary>
    ''' Turns a runtime error number into its standard message text through ErrorToString. Values
    ''' outside the Integer range would make CInt fail.
    ''' </summary>
    Private Function ErrorDescription(ByVal lngErrNumber As Long) As String
        ErrorDescription = ErrorToString(CInt(lngErrNumber))
    End Function

End Class
