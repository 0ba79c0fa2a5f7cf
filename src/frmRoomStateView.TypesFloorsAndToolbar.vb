' Fills the room-state view's filter panel and toolbar filter lists from the database, and keeps
' the view laid out when the splitter is expanded, collapsed or moved. Toolbar buttons, filter
' combo boxes and keyboard shortcuts lead either to a data reload or to booking and check-in
' dialogs. InitRoomType and InitRoomFloor both overwrite the module-level mdlDataBase.sqlstr and
' mdlDataBase.mds, then clear them, so callers must not rely on mds contents across these calls.
' Filter changes and most dialogs end in RefreshRoomViewData(False), which reloads the room grid.
' Handlers that use On Error GoTo clear any runtime error and return, leaving the controls as far
' as they got.
Imports DevComponents.DotNetBar

Partial Public Class frmRoomStateView
    Inherits DevComponents.DotNetBar.OfficeForm

    '---------------用户权限表--------------------------------

    Private Sub InitRoomType()
        ' Builds the type filter labels and combo contents from one UNION query whose MRID column
        ' tags each row: 1 distinct room types, 2 customer source items, 3 room attribute items, 4
        ' buildings. Rows are ordered by MRID and then ItemText, so each group arrives together
        ' and sorted within itself. UctLableD0 serves as the fixed "所有房型" entry and as the
        ' template for the size, position and colour of every label created below it.
        On Error GoTo ErrorHand
        Dim i, ii, ListRow, MRID, intPos As Integer
        Dim BuildListNo As String
        Dim strItemText As String = ""
        Dim strDefBuildListNo As String = ""
        Dim TmpLable As uctLable
        Dim strCaption As String

        ' ListRow starts at the template's Top and grows by one row per created label. RowHeight
        ' and RowWidth copy the template so every new label matches it.
        ListRow = UctLableD0.Top '保存UctLableD0.Top用于计算
        Dim RowHeight As Integer = UctLableD0.Height
        Dim RowWidth As Integer = UctLableD0.Width

        UctLableD0.SetSuitConfig(0, "所有房型", "", "", Color.White, Color.Black, "所有类型")
        UctLableD0.SetSelectCheck(True)
        ' The template is selected and its item tag is copied to LabelS4.Tag, so the filter starts
        ' at all room types.
        LabelS4.Tag = Trim(UctLableD0.m_strItemTag)
        ' Each combo is cleared and given its "all" entry first, so index 0 is always the
        ' no-filter choice and database rows follow it.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("所有类型")

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("所有楼栋")

        ' The chain number is trimmed and its single quotes are doubled before it goes inside each
        ' SQL literal. Customer source and room attribute items match this chain or an empty
        ' Chain_No; room types and buildings match this chain only.
        mdlDataBase.sqlstr = "SELECT 1 As MRID,b.Room_Type AS Item_Name,b.Room_Type AS ItemText FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' GROUP BY b.Room_Type"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " UNION Select 2 As MRID,Item_Name,Item_Name AS ItemText FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Or Chain_No='')"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " UNION SELECT 3 As MRID,Item_Name,Item_Name AS ItemText FROM TR_Basic_Item WHERE Item_Type='客房属性' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        ' Building rows carry "ListNo|BuildName" as Item_Name so the list number can be recovered
        ' from the combo text, for example ListNo 12 and name East give "12|East".
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " UNION SELECT 4 As MRID,(RTRIM(Convert(varchar(7),ListNo)) + '|' + BuildName) AS Item_Name,BuildName AS ItemText FROM TR_Build WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " ORDER BY MRID,ItemText ASC"

        If mdlDataBase.mds IsNot Nothing Then
            mdlDataBase.mds.Clear()
        End If
        mdlDataBase.mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, False, False)
        If mdlDataBase.mds IsNot Nothing Then
            If mdlDataBase.mds.Tables.Count > 0 Then
                ii = mdlDataBase.mds.Tables(0).Rows.Count
                If ii > 0 Then
                    For i = 0 To ii - 1
                        ' A null MRID becomes 0 and a null Item_Name becomes an empty caption.
                        ' MRID 0 falls into the final Else branch together with room types, so
                        ' such a row still produces a label.
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("MRID")) Then
                            MRID = mdlDataBase.mds.Tables(0).Rows(i).Item("MRID")
                        Else
                            MRID = 0
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            strCaption = Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Name"))
                        Else
                            strCaption = ""
                        End If
                        If MRID = 2 Then
                            ComboBox1.Items.Add(strCaption)
                        ElseIf MRID = 3 Then
                            ListViewRP.Items.Add(strCaption)
                        ElseIf MRID = 4 Then
                            ComboBox2.Items.Add(strCaption)
                            ' Only the first building whose list number equals
                            ' m_strRoomViewDefBuildListNo is remembered, because the check is
                            ' skipped once strDefBuildListNo is set. For "12|East", InStr finds
                            ' "|" at position 3 and Mid takes characters 1 to 2, giving "12". A
                            ' caption without "|" is still added to the combo but can never become
                            ' the default.
                            If strDefBuildListNo.Length < 1 Then
                                intPos = InStr(strCaption, "|")
                                If intPos > 0 Then
                                    BuildListNo = Mid(strCaption, 1, intPos - 1)
                                    If main_ParamList.m_strRoomViewDefBuildListNo = BuildListNo Then
                                        strDefBuildListNo = strCaption
                                    End If
                                End If
                            End If
                        Else
                            ' Each new label sits RowHeight plus 4 pixels below the previous one:
                            ' with the template at Top 10 and Height 30, labels land at 44, 78,
                            ' 112 and so on.
                            ListRow = ListRow + RowHeight + 4
                            '新房型
                            TmpLable = New uctLable
                            TmpLable.Left = UctLableD0.Left
                            TmpLable.Top = ListRow
                            TmpLable.Height = RowHeight
                            TmpLable.Width = RowWidth
                            TmpLable.BackColor = UctLableD0.BackColor
                            ' Every created label is wired to the template's handler through
                            ' MouseDown, so clicking any type label runs the same selection code.
                            AddHandler TmpLable.MouseDown, AddressOf UctLableD0_Click
                            PanelType.Controls.Add(TmpLable)
                            TmpLable.Enabled = True
                            TmpLable.Visible = True
                            ' The room type text is passed both as caption and as the last
                            ' argument, the same way the template was set up with "所有类型".
                            TmpLable.SetSuitConfig(0, strCaption, "", "", Color.White, Color.Black, strCaption)
                        End If
                    Next
                End If
            End If
            ' The shared data set is emptied after reading, so later users of mds start with no
            ' rows.
            mdlDataBase.mds.Clear()
        End If
        ' The "all" entries are selected after filling, or the remembered default building if one
        ' matched. Setting Text this way may raise the combos' SelectedIndexChanged handlers.
        ComboBox1.Text = "所有类型"
        If strDefBuildListNo.Length > 0 Then
            ComboBox2.Text = strDefBuildListNo
        Else
            ComboBox2.Text = "所有楼栋"
        End If
Exit Sub
' Any runtime error above jumps here. The error is cleared and the method returns with whatever
' controls were filled up to that point.
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub InitRoomFloor()
        ' Fills ComboBox4 with the distinct floors of rooms that belong to this chain's room
        ' types, after a leading "所有楼层" entry, and selects that entry at the end.
        On Error GoTo ErrorHand
        Dim i, ii As Integer
        Dim strThisFloor As String

        ComboBox4.Items.Clear()
        ComboBox4.Items.Add("所有楼层")

        mdlDataBase.sqlstr = "SELECT DISTINCT a.Room_Floor FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " Order By Room_Floor ASC"
        If mdlDataBase.mds IsNot Nothing Then
            mdlDataBase.mds.Clear()
        End If
        mdlDataBase.mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, False, False)
        If mdlDataBase.mds IsNot Nothing Then
            If mdlDataBase.mds.Tables.Count > 0 Then
                ii = mdlDataBase.mds.Tables(0).Rows.Count
                If ii > 0 Then
                    For i = 0 To ii - 1
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Room_Floor")) Then
                            strThisFloor = Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Room_Floor").ToString)
                            ' A one-character floor gets a leading space so single- and two-digit
                            ' floors line up: 3 becomes "第  3 层" and 12 becomes "第 12 层". Null
                            ' floors are skipped.
                            If strThisFloor.Length = 1 Then
                                strThisFloor = " " & strThisFloor
                            End If
                            ComboBox4.Items.Add("第 " & strThisFloor & " 层")
                        End If
                    Next
                End If
            End If
            mdlDataBase.mds.Clear()
        End If
        ComboBox4.Text = "所有楼层"

Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub ExpandableSplitter1_ExpandedChanged(sender As Object, e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandableSplitter1.ExpandedChanged
        ' When the left panel is expanded, the room view starts 8 pixels right of PanelLeft; when
        ' it is collapsed, the view moves to x = 8. ItemTitle1 stays one pixel left of the view,
        ' and ReSizeSetRoomViewWidth runs after both Left values are set.
        On Error GoTo ErrorHand
        If e.NewExpandedValue Then
            RoomView1.Left = PanelLeft.Left + PanelLeft.Width + 8
        Else
            RoomView1.Left = 8
        End If
        ItemTitle1.Left = RoomView1.Left - 1
        ReSizeSetRoomViewWidth()
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub ExpandableSplitter1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles ExpandableSplitter1.SplitterMoved
        On Error GoTo ErrorHand
        ' Dragging the splitter repositions the view relative to PanelLeft's new width, using the
        ' same 8 and -1 offsets as the expand handler.
        RoomView1.Left = PanelLeft.Left + PanelLeft.Width + 8
        ItemTitle1.Left = RoomView1.Left - 1
        ReSizeSetRoomViewWidth()
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub


    Private Sub ButtonT1_Click(sender As Object, e As System.EventArgs) Handles ButtonT1.Click
        Me.Close()
    End Sub

    Private Sub ButtonT2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonT2.Click
        ' Reloads room data first, then user permissions, then calls RefreshAutoDisplayMsg(0). No
        ' error trap is set in this handler.
        Call RefreshRoomViewData(False)
        Call RefreUserLimit(False)
        RefreshAutoDisplayMsg(0)
    End Sub

    Private Sub ButtonT4_Click(sender As Object, e As System.EventArgs) Handles ButtonT4.Click
        ' Opens the settings dialog modally. If the dialog reports an update, the view
        ' configuration is rebuilt from main_ParamList, the data reloaded and the view laid out
        ' again. Otherwise, if m_blnUpdateRoomView is set, the TR_ClearRoomViewError procedure
        ' runs for this chain, and the grid reloads only when that command succeeds.
        On Error GoTo ErrorHand
        Dim frmSet As New frmRoomStateViewSet
        Dim strConfig As String
        Dim intSuitWidth As Integer
        Dim intSuitHeight As Integer
        Dim intSuitColSpace As Integer
        Dim intSuitRowSpace As Integer

        frmSet.ShowDialog()
        If frmSet.m_blnUpdateFlag Then
            ' strConfig becomes eight characters, each "1" or "0", in this fixed order: show
            ' together, room price, book/leave days, room inform, order leave value, font size ID
            ' equal to 1, free text colour, man count. For example, only show together and font
            ' size ID 1 gives "10000100". Reordering these blocks changes which character holds
            ' which flag.
            If main_ParamList.m_blnRoomVieShowTogetherFlag Then
                strConfig = "1"
            Else
                strConfig = "0"
            End If
            If main_ParamList.m_blnRoomViewShowRoomPrice Then
                strConfig = strConfig & "1"
            Else
                strConfig = strConfig & "0"
            End If
            If main_ParamList.m_blnRoomViewShowBookLeaveDays Then
                strConfig = strConfig & "1"
            Else
                strConfig = strConfig & "0"
            End If
            If main_ParamList.m_blnRoomViewShowRoomInform Then
                strConfig = strConfig & "1"
            Else
                strConfig = strConfig & "0"
            End If
            If main_ParamList.m_blnRoomViewShowOrderLeaveVal Then
                strConfig = strConfig & "1"
            Else
                strConfig = strConfig & "0"
            End If
            If main_ParamList.m_intRoomViewFontSizeID = 1 Then
                strConfig = strConfig & "1"
            Else
                strConfig = strConfig & "0"
            End If
            If main_ParamList.m_blnRoomViewFreeTextColor Then
                strConfig = strConfig & "1"
            Else
                strConfig = strConfig & "0"
            End If
            If main_ParamList.m_blnRoomViewShowManCount Then
                strConfig = strConfig & "1"
            Else
                strConfig = strConfig & "0"
            End If
            ' The shared suit size and spacing apply unless m_blnRoomViewSizeLocal is set, in
            ' which case the locally stored second set replaces all four values.
            intSuitWidth = main_ParamList.m_intRoomSuitWidth
            intSuitHeight = main_ParamList.m_intRoomSuitHeight
            intSuitColSpace = main_ParamList.m_intRoomSuitColSpace
            intSuitRowSpace = main_ParamList.m_intRoomSuitRowSpace
            If main_ParamList.m_blnRoomViewSizeLocal Then
                '使用本地房间窗口大小
                intSuitWidth = main_ParamList.m_intRoomSuitWidth2
                intSuitHeight = main_ParamList.m_intRoomSuitHeight2
                intSuitColSpace = main_ParamList.m_intRoomSuitColSpace2
                intSuitRowSpace = main_ParamList.m_intRoomSuitRowSpace2
            End If
            RoomView1.SetRoomViewConfig(m_intFixRoomMaxCount, main_ParamList.m_blnRoomViewShowRoomType, main_ParamList.m_blnRoomViewShowRoomName, main_ParamList.m_blnRoomViewShowRoomState, main_ParamList.m_blnRoomViewShowCustomName, main_ParamList.m_blnRoomViewShowCustomType, intSuitWidth, intSuitHeight, intSuitColSpace, intSuitRowSpace, main_ParamList.m_fltOrderLowPayForLine, main_ParamList.m_blnRoomVieShowTogether, main_ParamList.m_blnPayForHaveCredit, main_ParamList.m_blnRoomViewAutoLocal, strConfig)

            Call RefreshRoomViewData(False)
            RoomView1.ShowRoomStateViewTemp(main_ParamList.m_blnRoomViewShowStateTemp)

            ' Top 58 leaves room for the visible ItemTitle1 count row, and 31 is used when that
            ' row is hidden. The height is then recalculated so the view reaches the bottom of the
            ' client area.
            If main_ParamList.m_blnRoomViewShowRoomCount Then
                ItemTitle1.Visible = True
                RoomView1.Top = 58
            Else
                ItemTitle1.Visible = False
                RoomView1.Top = 31
            End If
            RoomView1.Height = Me.ClientSize.Height - RoomView1.Top

            ' The background colour changes only when the dialog flags it. An empty stored colour
            ' falls back to the form's own BackColor.
            If frmSet.m_blnUpdateBackColor Then
                '改背景色
                If Trim(main_ParamList.m_strRoomViewBackColor).Length > 0 Then
                    RoomView1.BackColor = main_ParamList.StringToColor(main_ParamList.m_strRoomViewBackColor)
                Else
                    RoomView1.BackColor = Me.BackColor
                End If
            End If
            ' The progress bar restarts at 0 with its maximum set to the auto-scan interval in
            ' minutes, which may have changed in the dialog.
            Progress1.Minimum = 0
            Progress1.Value = 0
            Progress1.Maximum = main_ParamList.m_intRoomViewAutoScanMinutes
        Else
            If frmSet.m_blnUpdateRoomView Then
                sqlstr = "EXECUTE TR_ClearRoomViewError '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
                If RunCommSql(sqlstr, False, False, False) Then
                    Call RefreshRoomViewData(False)
                End If
            End If
        End If
        ' The dialog is disposed whether or not any settings changed.
        frmSet.Dispose()
        frmSet = Nothing
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ErrorHand
        ' While m_blnIsFristRefresh is True, selection changes are ignored, so lists filled or set
        ' in code during that phase do not trigger reloads. Otherwise focus returns to TextBox1
        ' for room number entry and the grid reloads with the new type filter.
        If m_blnIsFristRefresh = False Then
            TextBox1.Focus()
            RefreshRoomViewData(False)
        End If
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo ErrorHand
        ' Same guard, focus move and reload as ComboBox1, applied to the building filter.
        If m_blnIsFristRefresh = False Then
            TextBox1.Focus()
            RefreshRoomViewData(False)
        End If
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        On Error GoTo ErrorHand
        ' Same guard, focus move and reload as ComboBox1, applied to the floor filter.
        If m_blnIsFristRefresh = False Then
            TextBox1.Focus()
            RefreshRoomViewData(False)
        End If
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' On Enter, the text is read as either a shortcut command or a room number. The first
        ' character decides the action and is captured before any rewriting: "+" opens the
        ' check-in or edit action suited to the room's state, "-" opens accounting, and anything
        ' else only selects the room.
        On Error GoTo ErrorHand
        Dim strInputRoomNo As String
        Dim strInputAscii As String
        Dim strSelectRoomNo, strSelectStateSort, strSelectOtherStr, strSelectStat As String

        If e.KeyCode = Keys.Enter Then
            strInputRoomNo = Trim(TextBox1.Text)
            If strInputRoomNo.Length = 0 Then Exit Sub
            strInputAscii = Mid(strInputRoomNo, 1, 1)

            ' Runs of pluses collapse to one. "+++0" becomes "+0"; "++++0" becomes "++0" after the
            ' first Replace and "+0" after the second.
            strInputRoomNo = strInputRoomNo.Replace("+++", "+")
            strInputRoomNo = strInputRoomNo.Replace("++", "+")

            ' "+0" triggers ButtonT3 only if that button is enabled, and "+1" triggers batch
            ' cleaning only with m_blnCanSetRoomOkGroup. In both cases the box is cleared and the
            ' method stops, whatever the permission result.
            If strInputRoomNo = "+0" Then
                If ButtonT3.Enabled Then
                    ButtonT3_Click(sender, e)
                End If
                TextBox1.Text = ""
                Exit Sub
            ElseIf strInputRoomNo = "+1" Then
                If m_blnCanSetRoomOkGroup Then
                    Call 批量清扫MenuItem_Click(sender, e)
                End If
                TextBox1.Text = ""
                Exit Sub
            End If

            ' All plus and minus signs are removed, so "+305" and "-305" both search for room
            ' "305".
            strInputRoomNo = Replace(strInputRoomNo, "+", "")
            strInputRoomNo = Replace(strInputRoomNo, "-", "")

            '按组合键
            If RoomView1.FindRoomNo(strInputRoomNo) Then
                ' After a match, the view takes focus and the selected room's number and state are
                ' read back. The state strings in the cases below must equal the reported text
                ' exactly.
                RoomView1.Focus()
                strSelectStat = ""
                strSelectStateSort = ""
                strSelectOtherStr = ""
                strSelectRoomNo = RoomView1.GetSelectRoomNo(strSelectStat, strSelectStateSort, strSelectOtherStr)
                If strSelectRoomNo.Length > 0 And strSelectStat.Length > 0 Then
                    ' Each action also needs its own permission flag, and states with an empty
                    ' Case, such as checked-out or self-use rooms, do nothing. The box is cleared
                    ' only when a room was found with a non-empty state, so an unmatched number
                    ' stays in place for correction.
                    If strInputAscii = "+" Then
                        Select Case strSelectStat
                            Case "空房"
                                If m_blnCanCheckInFlag Then
                                    Call 入住登记MenuItem_Click(sender, e)
                                End If
                            Case "预订房"
                                If m_blnCanBookNewFlag Or m_blnCanModifySited Then
                                    Call 单据资料MenuItem_Click(sender, e)
                                End If
                            Case "在住房"
                                If m_blnCanModifySited Then
                                    Call 单据资料MenuItem_Click(sender, e)
                                End If
                            Case "钟点房"
                                If m_blnCanModifySited Then
                                    Call 单据资料MenuItem_Click(sender, e)
                                End If
                            Case "退客房"
                            Case "维修房"
                                If m_blnCanWeiXiuFlag Then
                                    Call 设置维修房MenuItem_Click(sender, e)
                                End If
                            Case "锁房"
                                If m_blnCanSetLockRoom Then
                                    Call 临时锁房MenuItem_Click(sender, e)
                                End If
                            Case "自用房"
                        End Select
                    ElseIf strInputAscii = "-" Then
                        ' With "-", only reserved, occupied and hourly rooms open accounting, and
                        ' only when m_blnCanConsumeFlag is set.
                        Select Case strSelectStat
                            Case "空房"
                            Case "预订房"
                                If m_blnCanConsumeFlag Then
                                    Call 账务处理MenuItem_Click(sender, e)
                                End If
                            Case "在住房"
                                If m_blnCanConsumeFlag Then
                                    Call 账务处理MenuItem_Click(sender, e)
                                End If
                            Case "钟点房"
                                If m_blnCanConsumeFlag Then
                                    Call 账务处理MenuItem_Click(sender, e)
                                End If
                            Case "退客房"
                            Case "维修房"
                            Case "锁房"
                            Case "自用房"
                        End Select
                    End If
                    TextBox1.Text = ""
                End If
            End If
        End If
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub 入住登记MenuItem_Click(sender As Object, e As System.EventArgs) Handles 入住登记MenuItem.Click
        ' Starts a check-in for the selected room after a permission check on "men_bar337";
        ' without that permission a toast shows for 3000 ms. Nothing happens when no room or no
        ' state is selected.
        On Error GoTo ErrorHand
        Dim blnContinueFlag As Boolean
        Dim strError, strSelectStat, strSelectStateSort, strSelectOtherStr As String
        If GetUserLimits("men_bar337") = False Then
            ShowTostMessage(Me, "对不起，您没有入住登记的权限！", 3000, True)
            Exit Sub
        End If
        strSelectStat = ""
        strSelectStateSort = ""
        strSelectOtherStr = ""
        strError = RoomView1.GetSelectRoomNo(strSelectStat, strSelectStateSort, strSelectOtherStr)
        blnContinueFlag = True
        ' Occupied, hourly and self-use rooms are refused outright. Reserved, checked-out (dirty),
        ' repair and locked rooms need a Yes from the user, and an empty room goes straight on.
        ' The grid reloads only when ShowCheckInEdit returns True.
        If strError.Length > 0 And strSelectStat.Length > 0 Then
            Select Case strSelectStat
                Case "空房"
                Case "预订房"
                    If MsgBox("客房 " & strError & " 已被预订排房,是否继续创建新入住登记？", vbQuestion + vbYesNo, "提示") <> vbYes Then
                        blnContinueFlag = False
                    End If
                Case "在住房"
                    MsgBox("客房 " & strError & " 已有客人入住,不能重复入住登记！", vbExclamation, "提示")
                    blnContinueFlag = False
                Case "钟点房"
                    MsgBox("客房 " & strError & " 已有客人入住,不能重复入住登记！", vbExclamation, "提示")
                    blnContinueFlag = False
                Case "退客房"
                    If MsgBox("客房 " & strError & " 是脏房状态,是否继续入住登记？", vbQuestion + vbYesNo, "提示") <> vbYes Then
                        blnContinueFlag = False
                    End If
                Case "维修房"
                    If MsgBox("客房 " & strError & " 是维修状态,是否继续入住登记？", vbQuestion + vbYesNo, "提示") <> vbYes Then
                        blnContinueFlag = False
                    End If
                Case "锁房"
                    If MsgBox("客房 " & strError & " 已被临时锁房,是否继续入住登记？", vbQuestion + vbYesNo, "提示") <> vbYes Then
                        blnContinueFlag = False
                    End If
                Case "自用房"
                    MsgBox("客房 " & strError & " 是自用房,不能重复入住登记！", vbExclamation, "提示")
                    blnContinueFlag = False
            End Select
            If Not blnContinueFlag Then
                Exit Sub
            End If
            If ShowCheckInEdit("", "", strError, True, "", False, False, Me, False) Then
                Call RefreshRoomViewData(False)
            End If
        End If
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub 单据资料MenuItem_Click(sender As Object, e As System.EventArgs) Handles 单据资料MenuItem.Click
        ' Opens the record behind the selected room. The arguments to GetSelectRoomNo are ordered
        ' differently than in the other handlers. The return value lands in strSelectStat and goes
        ' third to ShowCheckInEdit, the same position where 入住登记MenuItem_Click passes its room
        ' number. strSelectStateSort receives the value that is matched against the state names.
        On Error GoTo ErrorHand
        Dim blnRefreshFlag As Boolean
        Dim strSelectStat, strSelectStateSort, strSelectOtherStr, strError As String
        Dim frmEdit As frmBookEdit

        strSelectStateSort = ""
        strSelectOtherStr = ""
        strError = ""
        strSelectStat = RoomView1.GetSelectRoomNo(strSelectStateSort, strError, strSelectOtherStr)
        blnRefreshFlag = False
        ' All four values must be non-empty, and the room must not be in the clash case, before a
        ' record is opened. Otherwise only the clash check below runs.
        If strSelectStat.Length > 0 And strSelectStateSort.Length > 0 And strSelectOtherStr.Length > 0 And strError.Length > 0 And Not (strSelectOtherStr.Length < 5 And strError = "0") Then
            ' A reserved room opens frmBookEdit on the existing order, whose number is
            ' strSelectOtherStr. Occupied and hourly rooms open ShowCheckInEdit with
            ' strSelectOtherStr and strError. Any other state opens nothing, and the grid reloads
            ' only if an editor reported a change.
            Select Case Trim(strSelectStateSort)
                Case "预订房"
                    frmEdit = New frmBookEdit("", "", "", "", "")
                    frmEdit.m_blnNewFlag = False
                    frmEdit.m_strDefRoomNo = ""
                    frmEdit.m_strOrderNo = strSelectOtherStr
                    frmEdit.ShowDialog()
                    If frmEdit.m_blnUpdateFlag Then blnRefreshFlag = True
                    frmEdit.Dispose()
                    frmEdit = Nothing
                Case "在住房"
                    If ShowCheckInEdit(strSelectOtherStr, strError, strSelectStat, False, "", False, False, Me, False) Then
                        blnRefreshFlag = True
                    End If
                Case "钟点房"
                    If ShowCheckInEdit(strSelectOtherStr, strError, strSelectStat, False, "", False, False, Me, False) Then
                        blnRefreshFlag = True
                    End If
            End Select
            If blnRefreshFlag Then
                Call RefreshRoomViewData(False)
            End If
        Else
            ' The clash case is a reserved, occupied or hourly room whose strSelectOtherStr is
            ' shorter than 5 characters and whose strError equals "0". In that case the chain's
            ' view errors are cleared through TR_ClearRoomViewError, and the grid reloads only if
            ' that command succeeds.
            If strSelectStat.Length > 0 And (strSelectStateSort = "预订房" Or strSelectStateSort = "在住房" Or strSelectStateSort = "钟点房") And strSelectOtherStr.Length < 5 And strError = "0" Then
                '房间撞房了!
                sqlstr = "EXECUTE TR_ClearRoomViewError '" & Replace(Trim(mdlPublic.main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
                If RunCommSql(sqlstr, False, False, False) Then
                    Call RefreshRoomViewData(False)
                End If
            End If
        End If
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub
End Class
