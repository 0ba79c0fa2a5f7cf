' Handles the room-assignment and card side of a check-in order. It adds rooms to the order after
' checking for duplicates and locks, removes assignments that have no charges, opens consumption
' lines, applies a chosen room rate, reads guest ID data, makes room lock cards and reads member
' cards. Most handlers share the form's sqlstr and mds dataset and read m_strOrderNo, m_strBListNo
' and m_strRoomNo. Handlers that change room rows set m_blnUpdateFlag. They refresh the room list
' at once when tab 2 is showing; otherwise they clear m_blnIsRefreshRoomList. Every handler routes
' runtime errors to a label that clears the error and leaves silently, so work already sent to the
' database before the error stays.
Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    '--------------------------------------------------排房入住
    Private Sub ButtonR1_Click(sender As Object, e As EventArgs) Handles ButtonR1.Click
        On Error GoTo err_ButtonR1
        Dim l_frmSelRoomView As frmSelRoomView
        Dim l_strSelRoomNo As String
        Dim l_strOldBListNo As String
        Dim i As Integer
        Dim l_strListRoomNo As String
        Dim l_strTempString As String
        Dim l_intCount As Integer
        Dim l_intI As Integer = 0
        Dim l_datBeginTime As DateTime
        Dim l_datEndTime As DateTime
        Dim l_datSysDefEndTime As DateTime
        Dim l_datSysDefBeginTime As DateTime
        Dim l_sCheckOrderNo As String
        Dim l_sCheckRoomNo As String = ""
        Dim l_sCheckBListNo As String
        Dim l_sRoomNo As String
        Dim l_intleader As Integer

        ' The bill list number is captured before any rooms are added because the end of the
        ' method compares it with "0" to decide whether to select the first listed room and run
        ' the ButtonR2 handler.
        l_strOldBListNo = Trim(m_strBListNo)
        l_strSelRoomNo = ""
        l_frmSelRoomView = New frmSelRoomView
        ' Multi-room selection is allowed. Every later step expects the returned string to end
        ' each room number with a comma, e.g. "101,102,".
        l_frmSelRoomView.m_blnOnlyOneRoom = False
        l_frmSelRoomView.m_strDefRoomType = ""
        l_frmSelRoomView.ShowDialog(Me)
        If l_frmSelRoomView.m_blnUpdateFlag = True Then
            l_strSelRoomNo = l_frmSelRoomView.m_strSelectRoomNos
        End If
        l_frmSelRoomView.Dispose()
        l_frmSelRoomView = Nothing

        If l_strSelRoomNo.Length > 0 Then
            ' The trailing comma is dropped and quotes are doubled before commas become OR terms,
            ' so "101,102," turns into the clause Room_No='101' OR Room_No='102'.
            l_strTempString = Mid(l_strSelRoomNo, 1, l_strSelRoomNo.Length - 1)
            l_strTempString = Replace(l_strTempString, "'", "''")
            l_strTempString = Replace(l_strTempString, ",", "' OR Room_No='")
            ' Looks for any selected room already in this order with bill state 1 or 2. If one
            ' matches, nothing is added for any room.
            sqlstr = "SELECT Room_No FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND (Room_BillState=1 OR Room_BillState=2)"
            sqlstr = sqlstr & " AND (Room_No='" & l_strTempString & "')"
            l_strTempString = ""
            If mds IsNot Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        l_intCount = mds.Tables(0).Rows.Count - 1
                        For i = 0 To l_intCount
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                                l_strTempString = l_strTempString & Trim(mds.Tables(0).Rows(i).Item("Room_No")) & ","
                            End If
                        Next
                    End If
                End If
                mds.Clear()
            End If
            ' Matching room numbers are listed comma-separated in the warning, and the whole
            ' assignment stops before any insert.
            If l_strTempString.Length > 0 Then
                MsgBox("该单据中已经存在以下房间信息,此次排房入住不能继续！" & vbCrLf & vbCrLf & l_strTempString, MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If

            '-----------------更改入住时间为系统默认时间------------------------------------
            m_datServerTime = GetServerDate()
            '根据当前系统时间段，使用系统默认入住时间
            l_datSysDefBeginTime = m_datServerTime.Date
            ' 23.99 hours is 23:59:24, so this is one step before midnight of the server's current
            ' day.
            l_datSysDefEndTime = l_datSysDefBeginTime.AddHours(23.99)

            ' Both values are placed on the same fixed date so that only the times of day are
            ' compared.
            l_datBeginTime = CDate("2001-01-01 " & m_datServerTime.ToString("HH:mm:ss"))
            l_datEndTime = CDate("2001-01-01 " & main_ParamList.m_datMorningEndTime.ToString("HH:mm:ss"))
            ' After the morning cutoff, the expected check-out becomes tomorrow at the default
            ' check-out time. Before it, the check-out is today at that time.
            If l_datBeginTime > l_datEndTime Then		'现时是下午
                l_datSysDefBeginTime = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm:ss"))
                l_datBeginTime = l_datSysDefBeginTime.AddDays(1)
            Else	'早晨时间段
                l_datBeginTime = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm:ss"))
            End If
            ' The check-out time doubles as the stay end. Example: server 15:00, cutoff 12:00,
            ' check-out 12:00 gives end tomorrow 12:00, and the start stays today 23:59:24. At
            ' server 08:00, the end is today 12:00. That is earlier than today 23:59:24, so the
            ' start moves back to yesterday 23:59:24.
            l_datEndTime = l_datBeginTime
            If l_datSysDefEndTime > l_datEndTime Then
                l_datSysDefEndTime = l_datSysDefEndTime.AddDays(-1)
            End If

            ' When LabelV1 holds a card number and the rate grants late-stay hours, the end is
            ' rebuilt from DateTime4's date. Example: check-out 12:00 plus 6 hours gives 18:00 on
            ' that day.
            If Trim(LabelV1.Text).Length > 0 Then '录入了卡号需要允许晚到时间
                If m_intVipDelayHourRZ > 0 Then
                    l_datEndTime = DateAdd(DateInterval.Hour, m_intVipDelayHourRZ, main_ParamList.StringToDate(Me.DateTime4.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm")))
                End If
            End If
            '-------------------------------------------------------------------------------

            '-------------------房间锁房检测----------------------------------
            l_sRoomNo = l_strSelRoomNo
            ' The lock check merges two sources. Rows with TRID 1 are rooms with bill state 2 in
            ' orders with state 0 or 1 in the current chain. Rows with TRID 2 are room records
            ' with Keep_Flag above 0. Sorting by TRID puts the TRID 1 rows first.
            If l_sRoomNo.Length > 0 Then
                l_sRoomNo = Mid(l_sRoomNo, 1, l_sRoomNo.Length - 1)
                l_sRoomNo = Replace(l_sRoomNo, "'", "''")
                l_sRoomNo = Replace(l_sRoomNo, ",", "' OR a.Room_No='")
                sqlstr = "SELECT TOP 1 a.Order_No,a.Room_No,a.Room_BillState AS Room_State,0 AS Dirty_Flag,0 AS Fault_Flag,0 AS Keep_Flag,1 AS TRID"
                sqlstr = sqlstr & " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
                sqlstr = sqlstr & " AND (b.Order_State=0 OR b.Order_State=1) AND a.Room_BillState=2 AND (a.Room_No='" & l_sRoomNo & "')" '正在预留的锁房

                sqlstr = sqlstr & " UNION SELECT a.Keep_Mark AS Order_No,a.Room_No,a.Room_State,a.Dirty_Flag,a.Fault_Flag,a.Keep_Flag,2 As TRID FROM TR_Room_Inform a,TR_Room_Type b"

                sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo AND (a.Room_No='" & l_sRoomNo & "') AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
                sqlstr = sqlstr & " AND a.Keep_Flag>0 ORDER BY TRID ASC"
                l_sCheckOrderNo = ""
                l_sCheckRoomNo = ""
                l_sCheckBListNo = ""
                If mds IsNot Nothing Then
                    mds.Clear()
                End If
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        l_intleader = mds.Tables(0).Rows.Count
                        If l_intleader > 0 Then
                            ' The loop stops at the first TRID 1 row or the first row with a
                            ' positive Keep_Flag. The TRID 1 branch always selects Keep_Flag as 0,
                            ' so its reason comes only from TRID.
                            For l_intI = 0 To l_intleader - 1
                                If IsDBNull(mds.Tables(0).Rows(l_intI).Item("Room_No")) = False Then
                                    l_sCheckRoomNo = Trim(mds.Tables(0).Rows(l_intI).Item("Room_No"))
                                End If
                                If IsDBNull(mds.Tables(0).Rows(l_intI).Item("Order_No")) = False Then
                                    l_sCheckOrderNo = Trim(mds.Tables(0).Rows(l_intI).Item("Order_No"))
                                End If
                                If IsDBNull(mds.Tables(0).Rows(l_intI).Item("TRID")) = False Then
                                    If mds.Tables(0).Rows(l_intI).Item("TRID") = 1 Then
                                        l_sCheckBListNo = "已有在住宾客"
                                        Exit For
                                    End If
                                    If IsDBNull(mds.Tables(0).Rows(l_intI).Item("Keep_Flag")) = False Then
                                        If mds.Tables(0).Rows(l_intI).Item("Keep_Flag") > 0 Then
                                            l_sCheckBListNo = "已被锁房"
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If

                ' Any returned row with a room number blocks the assignment, even when no reason
                ' text was set. The message joins the room number, the reason and the order or
                ' keep mark.
                If l_sCheckBListNo.Length > 0 Or l_sCheckRoomNo.Length > 0 Then
                    MsgBox("对不起,房号 " & l_sCheckRoomNo & l_sCheckBListNo & ",不能重复入住！" & vbCrLf & "单号:" & l_sCheckOrderNo, MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If
            End If

            ' l_intI is reused here to count the rooms sent to the procedure.
            l_intI = 0
            ' Each pass takes the text before the first comma and keeps the rest. "101,102,"
            ' becomes "102,", then "". The loop ends when no comma is left.
            i = InStr(l_strSelRoomNo, ",")
            While i > 0
                l_strListRoomNo = Mid(l_strSelRoomNo, 1, i - 1)
                ' The bill list number is inserted unquoted as a numeric argument. The adjusted
                ' start and the computed end are formatted as full date-time strings.
                sqlstr = "EXECUTE TR_AddNewRoomOrder '" & Replace(Trim(m_strOrderNo), "'", "''") & "','" & Replace(Trim(l_strListRoomNo), "'", "''") & "'," & Trim(m_strBListNo) & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & l_datSysDefEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "','" & l_datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "'"

                ' Only successful inserts are logged. A failed room does not stop the remaining
                ' rooms.
                If RunCommSql(sqlstr, True, False, False) = True Then
                    WriteUsedInform("排房入住:" & m_strOrderNo & "," & l_strListRoomNo)
                End If
                l_strSelRoomNo = Mid(l_strSelRoomNo, i + 1)
                i = InStr(l_strSelRoomNo, ",")
                l_intI = l_intI + 1
            End While

            ' Tab 2 holds the assigned-room list. A wait toast appears only when more than three
            ' rooms were processed.
            If SuperTabControl1.SelectedTabIndex = 2 Then
                If l_intI > 3 Then
                    ShowTostMessage(Me, "请稍后，正在刷新数据。。。", 500, True)
                End If
                RefreshCheckInRoomList()
            Else
                m_blnIsRefreshRoomList = False
            End If

            Me.SuperTabControl1.SelectedTabIndex = 2
            ' The first row is selected before ButtonR2_Click is called, so that handler acts on a
            ' selected item.
            If l_strOldBListNo = "0" And ListView1.Items.Count > 0 Then
                ListView1.Items(0).Selected = True
                ButtonR2_Click(sender, e)
            End If
            ' Marks the order as changed for the rest of the form.
            m_blnUpdateFlag = True
        End If
        Exit Sub
err_ButtonR1:
        Err.Clear()
    End Sub

    Private Sub ButtonR3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR3.Click
        On Error GoTo err_ButtonR3
        Dim l_strSelRoomNo As String
        Dim l_strSelBListNo As String
        Dim l_dblScore As Double
        Dim l_dblPayFor As Double
        Dim l_strBillState As String

        ' Guards against re-entry. The button stays disabled while the handler runs and is
        ' re-enabled on every exit path, including the error label.
        If ButtonR3.Enabled = False Then Exit Sub

        ButtonR3.Enabled = False
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                l_strSelRoomNo = Trim(ListView1.SelectedItems(0).Text)
                ' The row's Tag holds its bill list number. Sub-item 5 holds the bill state text,
                ' and sub-item 2 holds the check-in time used in the confirmation.
                l_strSelBListNo = Trim(ListView1.SelectedItems(0).Tag)
                l_strBillState = Trim(ListView1.SelectedItems(0).SubItems(5).Text)
                ' The row that matches the bill list number currently being edited cannot be
                ' deleted.
                If l_strSelBListNo = m_strBListNo Then
                    MsgBox("您要删除的排房处于编辑状态,不能删除！请先切换编辑到别的房间再删除！", MsgBoxStyle.Exclamation, "提示")
                    ButtonR3.Enabled = True
                    Exit Sub
                End If
                ' Deleting a row in the checked-in state also needs the men_bar343 user right.
                If l_strBillState = "入住" Then
                    If GetUserLimits("men_bar343") = False Then
                        MsgBox("您无权限删除入住排房信息！", MsgBoxStyle.Exclamation, "提示")
                        ButtonR3.Enabled = True
                        Exit Sub
                    End If
                End If
                If MsgBox("确实要删除如下排房信息吗？" & vbCrLf & "房号:" & l_strSelRoomNo & vbCrLf & "入住时间:" & Trim(ListView1.SelectedItems(0).SubItems(2).Text), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    l_dblScore = 0
                    l_dblPayFor = 0
                    ' Sums both value columns for this order and bill list number. When no rows
                    ' exist, the sums come back as DBNull and both totals stay 0. Any nonzero
                    ' total blocks the deletion.
                    sqlstr = "SELECT SUM(Item_Value)AS SumScore,SUM(PayFor_Value)AS SumPayFor FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND BListNo=" & l_strSelBListNo
                    If mds IsNot Nothing Then
                        mds.Clear()
                    End If
                    mds = GetDateSet(sqlstr, True, False)
                    If mds IsNot Nothing Then
                        If mds.Tables.Count > 0 Then
                            If mds.Tables(0).Rows.Count > 0 Then
                                If IsDBNull(mds.Tables(0).Rows(0).Item("SumScore")) = False Then
                                    l_dblScore = mds.Tables(0).Rows(0).Item("SumScore")
                                End If
                                If IsDBNull(mds.Tables(0).Rows(0).Item("SumPayFor")) = False Then
                                    l_dblPayFor = mds.Tables(0).Rows(0).Item("SumPayFor")
                                End If
                            End If
                        End If
                        mds.Clear()
                    End If
                    If l_dblScore <> 0 Or l_dblPayFor <> 0 Then
                        MsgBox("该房间已有账目产生,不能删除排房信息！", MsgBoxStyle.Exclamation, "提示")
                        ButtonR3.Enabled = True
                        Exit Sub
                    End If
                    ' The stored procedure receives the bill list number unquoted and the quoted
                    ' user name. The log, refresh and update flag follow only when it succeeds.
                    sqlstr = "EXECUTE TR_DeleteRoomNoFromOrder " & l_strSelBListNo & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                    If RunCommSql(sqlstr, True, False, False) = True Then
                        WriteUsedInform("删除排房:" & m_strOrderNo & "," & l_strSelRoomNo & "," & l_strSelBListNo)
                        If Me.SuperTabControl1.SelectedTabIndex = 2 Then
                            RefreshCheckInRoomList()
                        Else
                            m_blnIsRefreshRoomList = False
                        End If
                        m_blnUpdateFlag = True
                    End If
                End If
            End If
        End If
        ButtonR3.Enabled = True
        Exit Sub
err_ButtonR3:
        ButtonR3.Enabled = True
        Err.Clear()
    End Sub

    Private Sub ListView2_DoubleClick(sender As Object, e As EventArgs) Handles ListView2.DoubleClick
        On Error GoTo err_ListView2
        Dim l_strListNo As String
        Dim l_frmConsumeEdit As frmConsumeEdit
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                ' The totals row has no consumption line behind it, so double-clicking it does
                ' nothing.
                If Trim(ListView2.SelectedItems(0).Text) = "合计:" Then Exit Sub
                l_strListNo = ListView2.SelectedItems(0).Tag
                l_frmConsumeEdit = New frmConsumeEdit
                ' Opens an existing line, identified by the selected row's Tag, with the payment
                ' and score editors hidden.
                l_frmConsumeEdit.m_blnIsNewFlag = False
                l_frmConsumeEdit.m_blnShowPayFor = False '不显示账款编辑
                l_frmConsumeEdit.m_blnShowSocre = False '不显示积分编辑
                l_frmConsumeEdit.m_strBListNo = Trim(m_strBListNo)
                l_frmConsumeEdit.m_strItemName = ""
                l_frmConsumeEdit.m_strListNo = Trim(l_strListNo)
                l_frmConsumeEdit.m_strOrderNo = Trim(m_strOrderNo)
                l_frmConsumeEdit.m_strRoomNo = Trim(m_strRoomNo)
                l_frmConsumeEdit.ShowDialog(Me)
                l_frmConsumeEdit.Dispose()
                l_frmConsumeEdit = Nothing
            End If
        End If
        Exit Sub
err_ListView2:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo err_ButtonX2
        Dim l_frmRoomRateSelList As frmRoomRateSelList
        Dim l_strSelCustomType As String

        l_strSelCustomType = ""
        l_frmRoomRateSelList = New frmRoomRateSelList
        l_frmRoomRateSelList.m_strDefRoomType = Trim(Me.LabelR3.Text)
        l_frmRoomRateSelList.ShowDialog(Me)
        ' The price, rate name and both delay-hour values are applied only when the rate dialog
        ' confirms a choice.
        If l_frmRoomRateSelList.m_blnUpdateFlag = True Then
            l_strSelCustomType = Trim(l_frmRoomRateSelList.m_strSelCustomType)
            Me.TextBox2.Text = Trim(l_frmRoomRateSelList.m_fltSelRatePrice.ToString)
            LabelR5.Text = Trim(l_frmRoomRateSelList.m_strSelRateName)
            ' The check-in delay hours are read again by the room-assignment handler to extend the
            ' stay end for card holders.
            m_intVipDelayHourRZ = l_frmRoomRateSelList.m_intSelDelayRZ
            m_intVipDelayHourZD = l_frmRoomRateSelList.m_intSelDelayZD
            '------------------根据VIP预离天数更新离店时间----------------------------
            If CheckBox2.Checked = False And m_intVipDelayHourRZ > 0 Then '选择不更新离店时间后不再自动更新
                ' Example: check-out 12:00 with 4 delay hours moves DateTime4 to 16:00 on its own
                ' date.
                DateTime4.Value = DateAdd(DateInterval.Hour, m_intVipDelayHourRZ, main_ParamList.StringToDate(Me.DateTime4.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm")))
            End If
            '-----------------------更新订单默认续住天数-------------------------------
            If m_blnNewFlag = False Then
                ' Orders already saved have the new delay hours written to the order right away.
                ' New orders skip this step.
                UpdateRoomOrderDelayHour(Trim(m_strOrderNo), m_intVipDelayHourRZ, m_intVipDelayHourZD, Trim(m_strBListNo))
            End If
        End If
        l_frmRoomRateSelList.Dispose()
        l_frmRoomRateSelList = Nothing

        ' The rate's guest type is applied after the dialog is disposed, and only when one was
        ' returned.
        If l_strSelCustomType.Length > 0 Then
            Me.ComboBox2.Text = l_strSelCustomType
        End If
        Exit Sub
err_ButtonX2:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_ButtonX1
        Dim l_blnIsGetGuestInform As Boolean
        Dim l_frmManIDReader As frmManIDReader

        l_blnIsGetGuestInform = False
        l_frmManIDReader = New frmManIDReader
        l_frmManIDReader.ShowDialog(Me)
        ' Guest fields are copied only when the reader dialog reports a successful read.
        If l_frmManIDReader.m_blnUpdateFlag = True Then
            Me.TextBoxM1.Text = l_frmManIDReader.m_strCustomName
            Me.ComboBox1.Text = l_frmManIDReader.m_strCustomSex
            Me.ComboBox4.Text = l_frmManIDReader.m_strNation
            Me.TextBoxM2.Text = l_frmManIDReader.m_strManIDNo
            Me.TextBoxM5.Text = l_frmManIDReader.m_strAddress
            Me.DateTime1.Value = l_frmManIDReader.m_datBorth
            l_blnIsGetGuestInform = True
        End If
        l_frmManIDReader.Dispose()
        l_frmManIDReader = Nothing
        If l_blnIsGetGuestInform = True Then
            ' Runs the member lookup by ID number first, then the guest history lookup. The form's
            ' save handler runs afterwards if the auto-save setting is on.
            ReadVIPAndRefreshOrder(TextBoxM2.Text)

            GetGuestCheckInform(Trim(Me.TextBoxM2.Text), True, True, False)
            If main_ParamList.m_blnCheckInAutoSaveID = True Then
                Button1_Click(sender, e)
            End If
        End If
        Exit Sub
err_ButtonX1:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo err_ButtonX3
        Dim l_frmManIDGARoom As frmManIDGARoom

        l_frmManIDGARoom = New frmManIDGARoom
        l_frmManIDGARoom.m_strDefRoomNo = Trim(m_strRoomNo)
        l_frmManIDGARoom.ShowDialog(Me)
        If l_frmManIDGARoom.m_blnUpdateFlag = True Then
            Me.TextBoxM1.Text = Trim(l_frmManIDGARoom.m_strCustomName)
            Me.ComboBox1.Text = Trim(l_frmManIDGARoom.m_strCustomSex)
            Me.ComboBox4.Text = Trim(l_frmManIDGARoom.m_strNation)
            Me.TextBoxM2.Text = Trim(l_frmManIDGARoom.m_strManIDNo)
            Me.TextBoxM5.Text = Trim(l_frmManIDGARoom.m_strAddress)
            Me.DateTime1.Value = l_frmManIDGARoom.m_datBorth

            ' The second guest's fields are filled only when both the name and the ID number are
            ' present.
            If Trim(l_frmManIDGARoom.m_strCustomNameA).Length > 0 And Trim(l_frmManIDGARoom.m_strManIDNoA).Length > 0 Then
                Me.TextBoxA1.Text = Trim(l_frmManIDGARoom.m_strCustomNameA)
                Me.ComboBoxA1.Text = Trim(l_frmManIDGARoom.m_strCustomSexA)
                Me.TextBoxA2.Text = Trim(l_frmManIDGARoom.m_strManIDNoA)
                Me.TextBoxA3.Text = Trim(l_frmManIDGARoom.m_strAddressA)
                Me.DateTimeA.Value = l_frmManIDGARoom.m_datBorthA
            End If
            ' ID numbers shorter than 5 characters are not used for the lookup. The guest name is
            ' passed instead, with the second argument set to False.
            If Trim(Me.TextBoxM2.Text).Length < 5 Then
                GetGuestCheckInform(Trim(Me.TextBoxM1.Text), False, True, False)
            Else
                GetGuestCheckInform(Trim(Me.TextBoxM2.Text), True, True, False)
            End If
        End If
        l_frmManIDGARoom.Dispose()
        l_frmManIDGARoom = Nothing
        Exit Sub
err_ButtonX3:
        Err.Clear()
    End Sub


    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        On Error GoTo err_Button5
        ' Manual card making: False turns off automatic making in the reader form.
        MadeRoomLockCard(False)
        Exit Sub
err_Button5:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Picks the room from the selected row on tab 2. If no row is selected there, it falls back to
    ''' the room being edited. The order, room and bill list numbers are then passed to the lock
    ''' reader dialog.
    ''' </summary>
    Private Sub MadeRoomLockCard(ByVal p_blnAutoMadeCard As Boolean)
        On Error GoTo err_MadeCard
        Dim l_sSelRoomNo As String
        Dim l_sSelBListNo As String
        Dim l_sfrmLockReader As frmLockReader

        l_sSelRoomNo = ""
        l_sSelBListNo = ""
        If Me.SuperTabControl1.SelectedTabIndex = 2 Then
            If ListView1.Items.Count > 0 Then
                If ListView1.SelectedItems.Count > 0 Then
                    l_sSelRoomNo = Trim(ListView1.SelectedItems(0).Text)
                    l_sSelBListNo = Trim(ListView1.SelectedItems(0).Tag)
                End If
            End If
        End If
        If l_sSelRoomNo = "" Then
            l_sSelRoomNo = m_strRoomNo
            l_sSelBListNo = m_strBListNo
        End If

        l_sfrmLockReader = New frmLockReader()
        l_sfrmLockReader.m_strOrderNo = Trim(m_strOrderNo)
        l_sfrmLockReader.m_strRoomNo = Trim(l_sSelRoomNo)
        l_sfrmLockReader.m_strBListNo = Trim(l_sSelBListNo)
        l_sfrmLockReader.m_blnAutoMadeCard = p_blnAutoMadeCard
        l_sfrmLockReader.ShowDialog(Me)
        l_sfrmLockReader.Dispose()
        l_sfrmLockReader = Nothing

        Exit Sub
err_MadeCard:
        Err.Clear()
    End Sub

    '读取会员卡
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        On Error GoTo Err_ReadCard
        ' The flag is reset first so that only a member read that sets it again triggers the
        ' transfer to the room account.
        m_blnIsVipIntegToRoomFlag = False
        ReadVIPAndRefreshOrder("")
        If m_blnIsVipIntegToRoomFlag = True Then
            Button1_Click(sender, e) '自动转入到房间账目
        End If
        Exit Sub
Err_ReadCard:
        Err.Clear()
    End Sub

End Class
