' Runs checkout for all or the checked rooms of the current order, and opens the check-in editor
' for a selected room. ButtonR2 gathers the checked rooms not yet checked out and asks for
' confirmation. It then either moves the order to a left-but-unsettled state, or blocks on
' unreturned lent items and cancels each eligible room through a stored procedure. The shared
' fields sqlstr and mds carry every query and its result, so each call here overwrites what they
' held before. Errors jump to a handler that clears the error silently.
Imports DevComponents.DotNetBar
Partial Public Class frmOrderConsume
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "属性区"
#End Region

    Private Sub ButtonR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR2.Click
        '全退房
        On Error GoTo aErrHand
        ' Nothing is done once the status label shows cancelled or completed.
        If Trim(LabelA2.Text) = "取消" Or Trim(LabelA2.Text) = "完成" Then Exit Sub
        ' Disabling the button blocks re-entry while the checkout runs; every exit after this
        ' point, including the error handler, turns it back on.
        If Not ButtonR2.Enabled Then Exit Sub
        ButtonR2.Enabled = False
        ' This stays True unless some checked row is still occupied and is not the main order row,
        ' so checking only rooms already checked out still counts as a checkout of all rooms.
        Dim blnIsCancelAll As Boolean = True        '标识是否全部退房
        Dim dtmCancel As Date
        Dim i, j As Integer
        Dim strInfo, strTemp As String
        Dim strSQL As String = ""
        i = ListView1.Items.Count
        If i > 0 Then
            For j = 0 To i - 1
                If ListView1.Items(j).Checked Then
                    If Trim(ListView1.Items(j).SubItems(5).Text) <> "退房" AndAlso Trim(ListView1.Items(j).Text) <> "主单" Then
                        ' Builds a comma-prefixed room list, for example ",101,102".
                        strSQL = strSQL & "," & Trim(ListView1.Items(j).Text).Replace("'", "''")
                        blnIsCancelAll = False
                    End If
                End If
            Next
        End If
        ' With this flag set, the order is only marked as left and unsettled, and no room is
        ' cancelled.
        If m_blnIsTemparyFlag Then            '表示退房后变为离未结帐
            strInfo = "确实要将给帐更改成离未结帐状态吗？"
        Else
            If blnIsCancelAll = True Then
                strInfo = "确实要将所有客房退房吗？"
            Else
                strInfo = "确实要将所有勾选的客房退房吗？"
            End If
        End If
        ShowTastInform(-1, blnIsCancelAll)
        If MsgBox(strInfo, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "全退房——提示") = vbYes Then
            dtmCancel = GetServerDate()
            If m_blnIsTemparyFlag Then
                ' SelRoomState becomes 2 and the checkout time comes from the database clock; the
                ' label changes only if the command succeeds.
                sqlstr = "UPDATE TR_Order_Inform SET SelRoomState=2,CheckOutTime=GETDATE() WHERE Order_No='" & Trim(m_strOrderNo).Replace("'", "''") & "'"
                If RunCommSql(sqlstr, True, False, False) Then
                    LabelA7.Text = "已离店"
                End If
            Else
                Dim blnIsTure As Boolean = True
                Dim blnRefesh As Boolean = False
                If blnIsCancelAll = True Then
                    '查询是否有借物没还
                    sqlstr = "SELECT * FROM TR_LendOut_List WHERE Order_No='" & Trim(m_strOrderNo).Replace("'", "''") & "' AND LendOutState=0"
                Else
                    ' The list starts with a comma, so it must be longer than one character to
                    ' count here.
                    If strSQL.Length > 1 Then
                        ' Trace: ",101,102" loses its leading comma to give "101,102", which
                        ' becomes "101' Or Room_No='102", so the filter reads (Room_No='101' Or
                        ' Room_No='102').
                        strSQL = Mid(strSQL, 2)
                        strSQL = strSQL.Replace(",", "' Or Room_No='")
                        sqlstr = "SELECT * FROM TR_LendOut_List WHERE Order_No='" & Trim(m_strOrderNo).Replace("'", "''") & "' AND LendOutState=0 And (Room_No='" & strSQL & "')"
                    Else
                        sqlstr = "SELECT * FROM TR_LendOut_List WHERE Order_No='" & Trim(m_strOrderNo).Replace("'", "''") & "' AND LendOutState=0"
                    End If
                End If
                If mds IsNot Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        ' Any open lent item stops the whole checkout after the list dialog
                        ' closes, whatever the user did there; the consume view is reloaded only
                        ' if the dialog reports a change.
                        If mds.Tables(0).Rows.Count > 0 Then
                            '提示
                            Dim frm As New frmLendOutNoReturnList
                            frm.m_strOrderNo = Trim(m_strOrderNo)
                            frm.m_pds = mds
                            frm.ShowDialog()
                            If frm.m_blnUpdateFlag = True Then blnRefesh = True
                            frm.Dispose()
                            frm = Nothing
                            blnIsTure = False
                        End If
                    End If
                    mds.Clear()
                End If
                If blnIsTure = False Then          '表示有借物
                    If blnRefesh Then
                        RefershConsumeMain()
                    End If

                    ButtonR2.Enabled = True
                    ButtonR2.Focus()
                    Exit Sub
                End If
                ' For a full checkout the room list is reloaded first so the loop below reads
                ' current rows; the first-refresh flag is set only for that reload.
                If blnIsCancelAll = True Then
                    m_blnIsFristRefresh = True
                    RefreshCheckInRoomList()
                    m_blnIsFristRefresh = False
                End If
                i = ListView1.Items.Count
                If i > 0 Then
                    Dim sw As Boolean = False
                    For j = 0 To i - 1
                        ' And binds tighter than Or, so this is "all rooms, or (not all and this
                        ' row checked)".
                        If blnIsCancelAll = True Or Not blnIsCancelAll And ListView1.Items(j).Checked Then
                            If Trim(ListView1.Items(j).SubItems(5).Text) <> "退房" Then
                                blnIsTure = True
                                strTemp = Trim(ListView1.Items(j).Text)
                                ' The row Tag holds the list number. An empty row text counts as
                                ' the main order and an empty Tag as "0", and the next test skips
                                ' both kinds of row.
                                strSQL = Trim(CStr(ListView1.Items(j).Tag))
                                If strTemp = "" Then strTemp = "主单"
                                If strSQL = "" Then strSQL = "0"
                                If Not strSQL = "0" And Not strTemp = "主单" Then
                                    ' A room whose key card cannot be cleared is reported and
                                    ' skipped, but the loop goes on with the remaining rooms.
                                    If Not LockClearRoomKey(m_strOrderNo, strTemp, strSQL) Then
                                        MsgBox("房间 " & strTemp & " 没有注销卡,不能继续退房！", MsgBoxStyle.Exclamation, "提示")
                                        blnIsTure = False

                                    End If
                                    If blnIsTure = True Then
                                        AddRoomHafRoomScore(strSQL)
                                        ' Passes the order number, list number, current user and
                                        ' chain number to the procedure; its result is not
                                        ' checked, so sw is set even if the command fails.
                                        sqlstr = "EXECUTE TR_CancelOrderRoom '" & Trim(m_strOrderNo).Replace("'", "''") & "','" & Trim(strSQL).Replace("'", "''") & _
                                        "','" & Trim(main_ParamList.m_strUserName).Replace("'", "''") & "','" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
                                        RunCommSql(sqlstr, True, False, False)
                                        sw = True
                                        WriteUsedInform("全退房:单号:" & Trim(m_strOrderNo) & ",房号:" & Trim(strTemp) & "退房.")
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' The list is reloaded and the form flagged as changed only when at least one
                    ' room went through cancellation.
                    If sw = True Then
                        RefreshCheckInRoomList()
                        m_blnUpdateFlag = True
                        If Button2.Enabled = True Then
                            Button2.Focus()
                        End If
                    End If
                End If

            End If
        End If
        ButtonR2.Enabled = True
        Exit Sub
aErrHand:
        ButtonR2.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Acts only on the first selected row, and only when its Tag holds a non-zero list number; the
    ''' list is reloaded when the edit dialog returns True.
    ''' </summary>
    Private Sub ButtonR3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR3.Click
        '调整换房
        On Error GoTo aErrHand
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            Dim listNo As String = Trim(CStr(ListView1.SelectedItems(0).Tag))
            If listNo = "" Then listNo = "0"
            If listNo = "0" Then Exit Sub
            If ShowCheckInEdit(m_strOrderNo, listNo, _
                            Trim(ListView1.SelectedItems(0).Text), False, "", False, False, Nothing, False) Then
                RefreshCheckInRoomList()
            End If
        End If
        Exit Sub
aErrHand:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Returns True unless the list number matches a room whose bill state is 1 or 2 on an order in
    ''' state 0 or 1. Because True is set first, an error or an empty result also returns True.
    ''' </summary>
    Private Function GetHaveCancelRoom(ByVal p_strBListNo As String) As Boolean
        On Error GoTo aErrHand
        GetHaveCancelRoom = True
        sqlstr = "SELECT ListNo FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND (a.Order_State=0 OR a.Order_State=1)"
        sqlstr = sqlstr & " AND (b.Room_BillState=1 OR b.Room_BillState=2) AND b.ListNo='" & Trim(p_strBListNo).Replace("'", "''") & "'"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                        GetHaveCancelRoom = False
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
aErrHand:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Returns True only for an order state of 2 or 3. A blank order number, no matching row, a
    ''' null state or an error all return False.
    ''' </summary>
    Public Function GetOrderBillStateHadReck(ByVal p_strOrderNo As String) As Boolean
        '查询单号是否已取消或已离店
        On Error GoTo aErrHand
        GetOrderBillStateHadReck = False
        If Trim(p_strOrderNo) = "" Then Exit Function
        sqlstr = "SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & Trim(p_strOrderNo).Replace("'", "''") & "'"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_State")) Then
                        If mds.Tables(0).Rows(0).Item("Order_State") = 2 Or mds.Tables(0).Rows(0).Item("Order_State") = 3 Then
                            '已取消或已离店
                            GetOrderBillStateHadReck = True
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
aErrHand:
        Err.Clear()
    End Function
End Class
