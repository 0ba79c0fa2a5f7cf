' Handles the buttons of the order consumption form that post, strike, delete and split account
' entries, and the one that flips the check marks in an entry list. Each handler disables its
' button and works out its target: either the room selected in ListView1 or the entry selected in
' the list view of the active tab. It then checks permissions through GetUserLimits and opens a
' modal form, passing the order number, room and list numbers through that form's public fields.
' When the dialog sets m_blnUpdateFlag, the handler calls RefershConsumeMain to reload the
' entries, then disposes the dialog and re-enables its button. Runtime errors jump to a handler
' that re-enables the button and clears the error without showing any message.
Partial Public Class frmOrderConsume
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Flips the check mark on each item of the entry list shown on the active tab; it does not
    ''' simply check them all, so items that were already checked become unchecked.
    ''' </summary>
    Private Sub ButtonSelB_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelB.Click
        On Error GoTo PROC_ERR

        Dim LL_Temp As ListView = Nothing

        ' Maps tab index to list view: 0 to ListViewT1, 1 to ListViewT2, 2 to ListViewT5, 3 to
        ' ListViewT3, 4 to ListViewT0. Any other index leaves the handler with nothing changed.
        Select Case Me.SuperTabControl1.SelectedTabIndex
            Case 0
                LL_Temp = Me.ListViewT1
            Case 1
                LL_Temp = Me.ListViewT2
            Case 2
                LL_Temp = Me.ListViewT5
            Case 3
                LL_Temp = Me.ListViewT3
            Case 4
                LL_Temp = Me.ListViewT0
            Case Else
                Exit Sub
        End Select

        If LL_Temp.Items.Count > 0 Then

            Dim iloop As Integer
            For iloop = 0 To LL_Temp.Items.Count - 2

                If LL_Temp.Items(iloop).Checked = False Then
                    LL_Temp.Items(iloop).Checked = True
                Else
                    LL_Temp.Items(iloop).Checked = False
                End If
            Next iloop

        End If

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Opens frmConsumeEditGroup for the room chosen in ListView1, or for the main bill when the
    ''' order is temporary.
    ''' </summary>
    Private Sub ButtonB0_Click(sender As System.Object, e As System.EventArgs) Handles ButtonB0.Click
        On Error GoTo PROC_ERR
        ' Together with the disable on the next step, this blocks a second run while the modal
        ' dialog from the first is still open. Every exit path below re-enables the button.
        If Not Me.ButtonB0.Enabled Then Exit Sub

        Me.ButtonB0.Enabled = False

        Dim LS_BListNo As String
        Dim LS_RoomNo As String

        ' A temporary order has no room rows, so it posts against list number "0" with the literal
        ' room text "主单" and skips the selection checks.
        If m_blnIsTemparyFlag = True Then
            LS_BListNo = "0"
            LS_RoomNo = "主单"
        Else
            If Me.ListView1.Items.Count = 0 Then
                Me.ButtonB0.Enabled = True
                Exit Sub
            End If
            If Me.ListView1.SelectedItems.Count = 0 Then
                Me.ButtonB0.Enabled = True
                Exit Sub
            End If

            ' In ListView1 each row keeps its list number in Tag and its room number in Text.
            LS_BListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
            LS_RoomNo = Trim(Me.ListView1.SelectedItems(0).Text)

            ' A list number of "0" is refused here, so a non-temporary order can only reach the
            ' "0"/"主单" target through the temporary branch above.
            If LS_BListNo.Length = 0 Or LS_BListNo = "0" Or LS_RoomNo.Length = 0 Then
                ShowTostMessage(Me, " 请选择要费用入账的房间！   ", 3000, True)
                Me.ButtonB0.Enabled = True
                Me.ButtonB0.Focus()
                Exit Sub
            End If

        End If

        Dim frm As New frmConsumeEditGroup()
        frm.m_blnIsOnlyBarFlag = False
        frm.m_strOrderNo = Trim(m_strOrderNo)
        frm.m_strRoomNo = Trim(LS_RoomNo)
        frm.m_strBListNo = Trim(LS_BListNo)
        frm.ShowDialog()
        ' Only a dialog that reports a change marks this form as updated and triggers the reload;
        ' a cancelled dialog leaves the entries as they were.
        If frm.m_blnUpdateFlag = True Then
            Me.m_blnUpdateFlag = True
            RefershConsumeMain()
        End If
        frm.Dispose()
        frm = Nothing
        Me.ButtonB0.Enabled = True
        Me.ButtonB0.Focus()
        Exit Sub

PROC_ERR:
        Me.ButtonB0.Enabled = True
        Me.ButtonB0.Focus()
        Err.Clear()
    End Sub

  
    ''' <summary>
    ''' Opens frmConsumeEdit to add a new charge without the payment fields (m_blnShowPayFor False)
    ''' for the chosen room.
    ''' </summary>
    Private Sub ButtonB1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonB1.Click
        On Error GoTo PROC_ERR

        If Not Me.ButtonB1.Enabled Then Exit Sub

        Me.ButtonB1.Enabled = False

        Dim LS_BListNo As String
        Dim LS_RoomNo As String

        If m_blnIsTemparyFlag = True Then
            LS_BListNo = "0"
            LS_RoomNo = "主单"
        Else

            ' An order whose status label reads "预订" and has fewer than two rows in ListView1 also
            ' posts to the main bill. For example, with one row and that status, the selection is
            ' not read at all.
            If Trim(LabelA2.Text) = "预订" And Me.ListView1.Items.Count < 2 Then
                LS_BListNo = "0"
                LS_RoomNo = "主单"
            Else

                If Me.ListView1.Items.Count = 0 Then
                    Me.ButtonB1.Enabled = True
                    Exit Sub
                End If
                If Me.ListView1.SelectedItems.Count = 0 Then
                    Me.ButtonB1.Enabled = True
                    Exit Sub
                End If

                LS_BListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
                LS_RoomNo = Trim(Me.ListView1.SelectedItems(0).Text)

                If LS_BListNo.Length = 0 Or LS_BListNo = "0" Or LS_RoomNo.Length = 0 Then
                    ShowTostMessage(Me, " 请选择要费用入账的房间！   ", 3000, True)
                    Me.ButtonB1.Enabled = True
                    Me.ButtonB1.Focus()
                    Exit Sub
                End If

            End If
        End If

        Dim frm As New frmConsumeEdit()
        ' Empty m_strListNo and m_strItemName together with m_blnIsNewFlag ask the editor for a
        ' new entry rather than an edit of an existing one.
        frm.m_blnIsNewFlag = True
        frm.m_blnShowPayFor = False
        frm.m_blnShowSocre = True

        frm.m_strOrderNo = Trim(m_strOrderNo)
        frm.m_strRoomNo = Trim(LS_RoomNo)
        frm.m_strBListNo = Trim(LS_BListNo)
        frm.m_strListNo = ""
        frm.m_strItemName = ""
        frm.ShowDialog()

        If frm.m_blnUpdateFlag = True Then
            Me.m_blnUpdateFlag = True
            RefershConsumeMain()
        End If

        frm.Dispose()
        frm = Nothing

        Me.ButtonB1.Enabled = True
        Me.ButtonB1.Focus()

        Exit Sub

PROC_ERR:
        Me.ButtonB1.Enabled = True
        Me.ButtonB1.Focus()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmConsumeEditB to record an advance payment for the chosen room. The dialog is owned
    ''' by this form because it is shown with ShowDialog(Me).
    ''' </summary>
    Private Sub ButtonB2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonB2.Click
        On Error GoTo PROC_ERR

        If Not Me.ButtonB2.Enabled Then Exit Sub

        Me.ButtonB2.Enabled = False

        Dim LS_BListNo As String
        Dim LS_RoomNo As String

        If m_blnIsTemparyFlag = True Then
            LS_BListNo = "0"
            LS_RoomNo = "主单"
        Else
            If Me.ListView1.Items.Count = 0 Then
                Me.ButtonB2.Enabled = True
                Exit Sub
            End If
            If Me.ListView1.SelectedItems.Count = 0 Then
                Me.ButtonB2.Enabled = True
                Exit Sub
            End If

            LS_BListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
            LS_RoomNo = Trim(Me.ListView1.SelectedItems(0).Text)

            If LS_BListNo.Length = 0 Or LS_BListNo = "0" Or LS_RoomNo.Length = 0 Then
                ShowTostMessage(Me, " 请选择要录入预付款的房间！ ", 3000, True)
                Me.ButtonB2.Enabled = True
                Me.ButtonB2.Focus()
                Exit Sub
            End If
        End If

        Dim frm As New frmConsumeEditB()
        frm.m_strOrderNo = Trim(m_strOrderNo)
        frm.m_strRoomNo = Trim(LS_RoomNo)
        frm.m_strBListNo = Trim(LS_BListNo)
        ' List numbers of "0" and the fixed item name "预付款" preset the dialog for a new
        ' advance-payment entry.
        frm.m_strListNo = "0"
        frm.m_strListNo2 = "0"
        frm.m_strItemName = "预付款"
        frm.ShowDialog(Me)

        If frm.m_blnUpdateFlag = True Then
            Me.m_blnUpdateFlag = True
            RefershConsumeMain()
            ' After the entries reload, a dialog that also changed credit data triggers
            ' GetOrderVIPAndOther(1) so the order's member and related details are refreshed.
            If frm.m_blnIsCreditUpdate = True Then
                GetOrderVIPAndOther(1)
            End If
        End If

        frm.Dispose()
        frm = Nothing

        Me.ButtonB2.Enabled = True
        Me.ButtonB2.Focus()
        Exit Sub

PROC_ERR:
        Me.ButtonB2.Enabled = True
        Me.ButtonB2.Focus()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Posts a cash entry through ShowCashInputItem with the reckon flag set; ButtonB3 uses the
    ''' same path with the flag cleared.
    ''' </summary>
    Private Sub ButtonF4_Click(sender As System.Object, e As System.EventArgs) Handles ButtonF4.Click
        On Error GoTo PROC_ERR

        If Not Me.ButtonF4.Enabled Then Exit Sub

        Me.ButtonF4.Enabled = False

        ' ShowCashInputItem swallows its own errors, so this handler always goes on to re-enable
        ' the button.
        ShowCashInputItem(True)
        '计算现金入账

        Me.ButtonF4.Enabled = True
        Me.ButtonF4.Focus()
        Exit Sub
PROC_ERR:
        Me.ButtonF4.Enabled = True
        Me.ButtonF4.Focus()
        Err.Clear()
    End Sub


    Private Sub ButtonB3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonB3.Click
        On Error GoTo PROC_ERR
        If Not Me.ButtonB3.Enabled Then Exit Sub

        Me.ButtonB3.Enabled = False

        ShowCashInputItem(False)

        Me.ButtonB3.Enabled = True
        Me.ButtonB3.Focus()
        Exit Sub
PROC_ERR:
        Me.ButtonB3.Enabled = True
        Me.ButtonB3.Focus()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shared by ButtonF4 (True) and ButtonB3 (False). It selects the room the same way as the
    ''' other posting buttons, then opens frmConsumeEdit with the payment fields shown. It leaves
    ''' button state to its callers.
    ''' </summary>
    Private Sub ShowCashInputItem(ByVal p_blnIsReckon As Boolean)
        On Error GoTo PROC_ERR

        Dim LS_BListNo As String
        Dim LS_RoomNo As String

        If m_blnIsTemparyFlag = True Then
            LS_BListNo = "0"
            LS_RoomNo = "主单"
        Else

            ' With no rows or no selection it returns quietly, with no message, unlike the
            ' invalid-room case below.
            If Me.ListView1.Items.Count = 0 Then Exit Sub
            If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub

            LS_BListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
            LS_RoomNo = Trim(Me.ListView1.SelectedItems(0).Text)

            If LS_BListNo.Length = 0 Or LS_BListNo = "0" Or LS_RoomNo.Length = 0 Then
                ShowTostMessage(Me, " 请选择要现付入账的房间！   ", 3000, True)
                Exit Sub
            End If
        End If

        Dim frm As New frmConsumeEdit()
        frm.m_blnIsNewFlag = True
        frm.m_blnShowPayFor = True
        frm.m_blnShowSocre = True

        frm.m_strOrderNo = Trim(m_strOrderNo)
        frm.m_strRoomNo = Trim(LS_RoomNo)
        frm.m_strBListNo = Trim(LS_BListNo)
        frm.m_strListNo = ""
        frm.m_strItemName = ""

        ' The parameter is passed straight to m_blnReckonAddItem, which is the only difference
        ' between the two callers.
        If p_blnIsReckon = True Then
            frm.m_blnReckonAddItem = True
        Else
            frm.m_blnReckonAddItem = False
        End If

        frm.ShowDialog()

        If frm.m_blnUpdateFlag = True Then
            Me.m_blnUpdateFlag = True
            RefershConsumeMain()
        End If

        frm.Dispose()
        frm = Nothing

        Exit Sub

PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmItemStrike to strike the entry selected in the active tab's list. Only tabs 0, 3
    ''' and 4 are supported, and the other tabs re-enable the button and return.
    ''' </summary>
    Private Sub ButtonB5_Click(sender As System.Object, e As System.EventArgs) Handles ButtonB5.Click
        On Error GoTo PROC_ERR

        If Not Me.ButtonB5.Enabled Then Exit Sub

        Me.ButtonB5.Enabled = False

        Dim LL_ListView As ListView

        Dim LS_CBListNo As String = ""
        Select Case Me.SuperTabControl1.SelectedTabIndex
            Case 0
                LL_ListView = Me.ListViewT1
            Case 3
                LL_ListView = Me.ListViewT3
            Case 4
                LL_ListView = Me.ListViewT0
            Case Else
                Me.ButtonB5.Enabled = True
                Me.ButtonB5.Focus()
                Exit Sub
        End Select

        ' In these entry lists the item Tag holds the entry's list number, and a missing or "0"
        ' value is treated as no selection.
        If LL_ListView.Items.Count > 0 Then
            If LL_ListView.SelectedItems.Count > 0 Then
                LS_CBListNo = Trim(LL_ListView.SelectedItems(0).Tag)
            End If
        End If

        If LS_CBListNo.Length = 0 Or Trim(LS_CBListNo) = "0" Then
            ShowTostMessage(Me, "请选择要冲账的账目！", 1500, True)
            Me.ButtonB5.Enabled = True
            Me.ButtonB5.Focus()
            Exit Sub
        End If

        Dim LS_PayForList As String
        Dim LfltItemValue As Double
        Dim LfltItemPayFor As Double

        Dim Lblnpd As Boolean = True

        ' SubItems(2).Tag holds a reference to an existing strike. "0" is normalised to empty, so
        ' either value means the entry has not been struck yet.
        LS_PayForList = Trim(LL_ListView.SelectedItems(0).SubItems(2).Tag)
        If LS_PayForList = "0" Then
            LS_PayForList = ""
        End If

        If LS_PayForList.Length > 0 Then
            ShowTostMessage(Me, "该账目已经冲账,不能重复冲账！", 2000, True)
            Me.ButtonB5.Enabled = True
            Me.ButtonB5.Focus()
            Exit Sub
        End If

        ' SubItems(3) holds the charge amount and SubItems(4) the payment amount; StringToDouble
        ' turns the displayed text into numbers for the dialog.
        LfltItemValue = main_ParamList.StringToDouble(LL_ListView.SelectedItems(0).SubItems(3).Text)
        LfltItemPayFor = main_ParamList.StringToDouble(LL_ListView.SelectedItems(0).SubItems(4).Text)

        ' A bill whose status label reads "完成" is already settled and needs extra rights. Settled
        ' on the same day as the server date, either men_bar376 or men_bar377 is enough; on an
        ' earlier day men_bar374 is required.
        If Trim(LabelA2.Text) = "完成" Then

            If m_datReckonTime.Date = m_datServerTime.Date Then

                ' And rather than AndAlso, so both rights are looked up even when the first one is
                ' granted.
                If GetUserLimits("men_bar376") = False And GetUserLimits("men_bar377") = False Then
                    Lblnpd = False
                End If
            Else
                If GetUserLimits("men_bar374") = False Then
                    Lblnpd = False
                End If

            End If

            If Lblnpd = False Then
                ShowTostMessage(Me, "单据已结账,您没有结账补单的权限！", 3000, True)
                Me.ButtonB5.Enabled = True
                Me.ButtonB5.Focus()
                Exit Sub
            End If

        End If

        Dim frm As New frmItemStrike()
        frm.m_strOrderNo = Trim(m_strOrderNo)
        frm.m_strRoomNo = Trim(LL_ListView.SelectedItems(0).SubItems(1).Text)
        frm.m_strItemName = Trim(LL_ListView.SelectedItems(0).SubItems(2).Text)

        frm.m_strCBListNo = Trim(LS_CBListNo)
        frm.m_fltItemValue = LfltItemValue
        frm.m_fltItemPayFor = LfltItemPayFor

        frm.ShowDialog()

        ' Unlike the posting buttons, this handler reloads the entries but does not set this
        ' form's m_blnUpdateFlag.
        If frm.m_blnUpdateFlag = True Then
            Me.RefershConsumeMain()
        End If

        frm.Dispose()
        frm = Nothing

        Me.ButtonB5.Enabled = True
        Me.ButtonB5.Focus()

        Exit Sub

PROC_ERR:
        Me.ButtonB5.Enabled = True
        Me.ButtonB5.Focus()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Deletes the selected entry through frmItemDelete after a chain of permission checks. Each
    ''' check that fails shows its own message and returns before the dialog opens.
    ''' </summary>
    Private Sub ButtonB6_Click(sender As System.Object, e As System.EventArgs) Handles ButtonB6.Click
        On Error GoTo PROC_ERR

        If Not Me.ButtonB6.Enabled Then Exit Sub

        Me.ButtonB6.Enabled = False

        Dim LL_ListView As ListView
        Dim LS_CBListNo As String = ""
        Select Case Me.SuperTabControl1.SelectedTabIndex
            Case 0
                LL_ListView = Me.ListViewT1
            Case 3
                LL_ListView = Me.ListViewT3
            Case 4
                LL_ListView = Me.ListViewT0
            Case Else
                Me.ButtonB6.Enabled = True
                Me.ButtonB6.Focus()
                Exit Sub
        End Select
        If LL_ListView.Items.Count > 0 Then
            If LL_ListView.SelectedItems.Count > 0 Then
                LS_CBListNo = Trim(LL_ListView.SelectedItems(0).Tag)
            End If
        End If
        If LS_CBListNo.Length = 0 Or Trim(LS_CBListNo) = "0" Then
            ShowTostMessage(Me, "请选择要删除的账目！", 1500, True)
            Me.ButtonB6.Enabled = True
            Me.ButtonB6.Focus()
            Exit Sub
        End If

        Dim LfltItemValue As Double
        Dim LfltItemPayFor As Double
        LfltItemValue = main_ParamList.StringToDouble(LL_ListView.SelectedItems(0).SubItems(3).Text)
        LfltItemPayFor = main_ParamList.StringToDouble(LL_ListView.SelectedItems(0).SubItems(4).Text)

        Dim LS_RoomNo As String
        Dim LS_RoomName As String

        LS_RoomNo = Trim(LL_ListView.SelectedItems(0).SubItems(1).Text)
        LS_RoomName = Trim(LL_ListView.SelectedItems(0).SubItems(2).Text)

        Dim Lblnpd As Boolean = True

        If Trim(LabelA2.Text) = "完成" Then


            If m_datReckonTime.Date = m_datServerTime.Date Then

                If GetUserLimits("men_bar376") = False And GetUserLimits("men_bar377") = False Then
                    Lblnpd = False
                End If
            Else
                If GetUserLimits("men_bar374") = False Then
                    Lblnpd = False
                End If

            End If

            If Lblnpd = False Then
                ShowTostMessage(Me, "单据已结账,您没有结账补单的权限！", 3000, True)
                Me.ButtonB6.Enabled = True
                Me.ButtonB6.Focus()
                Exit Sub
            End If

        End If

        ' A non-zero charge needs men_bar362 and a non-zero payment needs men_bar363. An entry
        ' with both amounts must pass both checks.
        If LfltItemValue <> 0 Then
            If GetUserLimits("men_bar362") = False Then
                ShowTostMessage(Me, "您没有 费用 删除的权限！", 2000, True)
                Me.ButtonB6.Enabled = True
                Me.ButtonB6.Focus()
                Exit Sub
            End If
        End If

        If LfltItemPayFor <> 0 Then
            If GetUserLimits("men_bar363") = False Then
                ShowTostMessage(Me, "您没有 付款 删除的权限！", 2000, True)
                Me.ButtonB6.Enabled = True
                Me.ButtonB6.Focus()
                Exit Sub
            End If
        End If

        '删除已经交班的账目
        '删除已经交款的账目
        Dim LD_DoDate As Date
        ' The list item's Text is the entry's time and must convert with CDate; if it does not,
        ' the error handler ends the click silently.
        LD_DoDate = CDate(LL_ListView.SelectedItems(0).Text)

        ' The entry's age in minutes is compared with m_intTempTimeScoreMinute. For example, with
        ' a limit of 30, an entry made 45 minutes before server time counts as expired and needs
        ' men_bar361. One made 20 minutes before needs either men_bar360 or men_bar361.
        If DateDiff(DateInterval.Minute, LD_DoDate, Me.m_datServerTime) > main_ParamList.m_intTempTimeScoreMinute Then
            If GetUserLimits("men_bar361") = False Then
                ShowTostMessage(Me, "您没有删除 过期账目 的权限！", 3000, True)
                Me.ButtonB6.Enabled = True
                Me.ButtonB6.Focus()
                Exit Sub
            End If
        Else
            If GetUserLimits("men_bar360") = False And GetUserLimits("men_bar361") = False Then
                ShowTostMessage(Me, "您没有删除 临时账目 的权限！", 3000, True)
                Me.ButtonB6.Enabled = True
                Me.ButtonB6.Focus()
                Exit Sub
            End If
        End If

        Dim Lblnpdo As Boolean = False
        Dim Lblnpdu As Boolean = False

        ' Val followed by CStr puts a number into the query text instead of the raw tag. For
        ' example, a tag of "125" gives ListNo=125.
        sqlstr = "SELECT PayOtherListNo,PayUpListNo FROM TR_Consume_List WHERE ListNo=" & CStr(Val(LS_CBListNo))
        ' mds and sqlstr are form-level members shared with other queries, so the old contents are
        ' cleared before reuse.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    ' A positive PayOtherListNo marks the entry as handed over at shift change,
                    ' and a positive PayUpListNo marks it as paid in. NULL or zero leaves the
                    ' matching flag False.
                    If IsDBNull(mds.Tables(0).Rows(0)("PayOtherListNo")) = False Then
                        If mds.Tables(0).Rows(0)("PayOtherListNo") > 0 Then
                            Lblnpdo = True
                        End If
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("PayUpListNo")) = False Then
                        If mds.Tables(0).Rows(0)("PayUpListNo") > 0 Then
                            Lblnpdu = True
                        End If
                    End If

                End If
            End If


            mds.Clear()
        End If

        ' Entries already handed over need men_bar364 and entries already paid in need men_bar365.
        ' If the query returned no row, neither check applies.
        If Lblnpdo = True Then
            If GetUserLimits("men_bar364") = False Then
                ShowTostMessage(Me, "您没有删除 已交班账目 的权限！", 3000, True)
                Me.ButtonB6.Enabled = True
                Me.ButtonB6.Focus()
                Exit Sub
            End If
        End If

        If Lblnpdu = True Then
            If GetUserLimits("men_bar365") = False Then
                ShowTostMessage(Me, "您没有删除 已交款账目 的权限！", 3000, True)
                Me.ButtonB6.Enabled = True
                Me.ButtonB6.Focus()
                Exit Sub
            End If
        End If
        Dim frm As New frmItemDelete()
        frm.m_strOrderNo = Trim(m_strOrderNo)
        frm.m_strRoomNo = Trim(LL_ListView.SelectedItems(0).SubItems(1).Text)
        frm.m_strItemName = Trim(LL_ListView.SelectedItems(0).SubItems(2).Text)

        frm.m_strCBListNo = Trim(LS_CBListNo)
        frm.m_fltItemValue = LfltItemValue
        frm.m_fltItemPayFor = LfltItemPayFor
        frm.ShowDialog()

        If frm.m_blnUpdateFlag = True Then
            RefershConsumeMain()
        End If

        frm.Dispose()
        frm = Nothing

        Me.ButtonB6.Enabled = True
        Me.ButtonB6.Focus()
        Exit Sub

PROC_ERR:
        Me.ButtonB6.Enabled = True
        Me.ButtonB6.Focus()
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Opens frmConsumeItemSplit to split the selected entry into parts. It uses the same tab
    ''' mapping and settled-bill rule as striking and deleting.
    ''' </summary>
    Private Sub ButtonB4_Click(sender As System.Object, e As System.EventArgs) Handles ButtonB4.Click
        On Error GoTo PROC_ERR

        If Not Me.ButtonB4.Enabled Then Exit Sub

        Me.ButtonB4.Enabled = False

        Dim LL_ListView As ListView

        Dim LfltItemValue As Double
        Dim LfltItemPayFor As Double

        Select Case Me.SuperTabControl1.SelectedTabIndex
            Case 0
                LL_ListView = Me.ListViewT1
            Case 3
                LL_ListView = Me.ListViewT3
            Case 4
                LL_ListView = Me.ListViewT0
            Case Else
                Me.ButtonB4.Enabled = True
                Me.ButtonB4.Focus()
                Exit Sub
        End Select

        If LL_ListView.Items.Count = 0 Then
            ShowTostMessage(Me, "请选择要拆分的项目！", 1500, True)
            Me.ButtonB4.Enabled = True
            Me.ButtonB4.Focus()
            Exit Sub
        End If
        If LL_ListView.SelectedItems.Count = 0 Then
            ShowTostMessage(Me, "请选择要拆分的项目！", 1500, True)
            Me.ButtonB4.Enabled = True
            Me.ButtonB4.Focus()
            Exit Sub
        End If

        LfltItemValue = main_ParamList.StringToDouble(LL_ListView.SelectedItems(0).SubItems(3).Text)
        LfltItemPayFor = main_ParamList.StringToDouble(LL_ListView.SelectedItems(0).SubItems(4).Text)

        ' SubItems(4).Tag equal to "1" marks a room-bar entry, and those are refused before any
        ' permission check.
        If Trim(CStr(LL_ListView.SelectedItems(0).SubItems(4).Tag)) = "1" Then
            ShowTostMessage(Me, "房吧项目不允许拆分账项！", 1500, True)
            Me.ButtonB4.Enabled = True
            Me.ButtonB4.Focus()
            Exit Sub
        End If

        Dim Lblnpd As Boolean = True

        If Trim(LabelA2.Text) = "完成" Then

            If m_datReckonTime.Date = m_datServerTime.Date Then

                If GetUserLimits("men_bar376") = False And GetUserLimits("men_bar377") = False Then
                    Lblnpd = False
                End If
            Else
                If GetUserLimits("men_bar374") = False Then
                    Lblnpd = False
                End If

            End If

            If Lblnpd = False Then
                ShowTostMessage(Me, "单据已结账,您没有结账补单的权限！", 3000, True)
                Me.ButtonB4.Enabled = True
                Me.ButtonB4.Focus()
                Exit Sub
            End If

        End If

        ' A non-zero charge needs men_bar371 and a non-zero payment needs men_bar372. An entry
        ' where both amounts are zero passes both checks without any right.
        If LfltItemValue <> 0 Then
            If GetUserLimits("men_bar371") = False Then
                ShowTostMessage(Me, "您没有拆分 费用项目 的权限！", 2000, True)
                Me.ButtonB4.Enabled = True
                Me.ButtonB4.Focus()
                Exit Sub
            End If
        End If

        If LfltItemPayFor <> 0 Then
            If GetUserLimits("men_bar372") = False Then
                ShowTostMessage(Me, "您没有拆分 付款项目 的权限！", 2000, True)
                Me.ButtonB4.Enabled = True
                Me.ButtonB4.Focus()
                Exit Sub
            End If
        End If


        Dim frm As New frmConsumeItemSplit()
        ' The split dialog gets only the entry's list number and works out the rest from it.
        frm.m_strCBListNo = Trim(CStr(LL_ListView.SelectedItems(0).Tag))
        frm.ShowDialog()

        If frm.m_blnUpdateFlag = True Then
            Me.RefershConsumeMain()
        End If

        frm.Dispose()
        frm = Nothing

        Me.ButtonB4.Enabled = True
        Me.ButtonB4.Focus()

        Exit Sub

PROC_ERR:
        Me.ButtonB4.Enabled = True
        Me.ButtonB4.Focus()
        Err.Clear()
    End Sub

End Class
