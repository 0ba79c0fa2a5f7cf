' Handles checking in booked rooms, preselecting the default room type, printing the booking and
' looking up a history guest for the booking edit form. The check-in handler runs a series of
' database checks on the rooms ticked in the list of the selected tab: dirty rooms, rooms occupied
' under other orders and arrivals later than today. The user can end the handler at each check,
' and only after all of them does it call a stored procedure for each ticked room and update the
' order state. The handlers share the sqlstr text and the mds dataset, clearing mds before each
' query and after reading it. Each handler traps runtime errors with On Error and leaves silently.
Imports DevComponents.DotNetBar.Controls
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Checks in the rooms ticked in the list of the current tab. Each check (dirty rooms, rooms
    ''' occupied under another order, future arrivals, final count) can end the handler before
    ''' anything is written; the stored procedure runs per room only after all of them pass.
    ''' </summary>
    Private Sub ButtonR6_Click(sender As Object, e As EventArgs) Handles ButtonR6.Click
        Dim i, k As Integer
        Dim blnFlag As Boolean
        Dim datInTime As Date
        Dim datOutTime As Date
        Dim datSelTime As Date
        Dim datTemp As Date
        Dim longID As Long
        Dim strRoomNoList As String
        Dim strRoomNo, strTemp1, strTemp2, strTemp3 As String
        Dim lvwControl As ListView
        Dim intDayCount, intRoomCount As Integer

        ' Any runtime error jumps to errHand, which clears it and leaves without a message, so a
        ' failure part way through the room loop keeps the rooms already checked in.
        On Error GoTo errHand

        ' Only tabs 0 and 1 hold room lists; any other tab falls through to the toast at the end.
        If SuperTabControl1.SelectedTabIndex = 0 Or SuperTabControl1.SelectedTabIndex = 1 Then
            Select Case SuperTabControl1.SelectedTabIndex
                Case 0 : lvwControl = ListViewA1
                Case 1 : lvwControl = ListViewA2
                Case Else : Exit Sub
            End Select
            blnFlag = False
            strTemp1 = ""
            k = lvwControl.Items.Count
            ' This tests the number of rows, not ticked rows; a list with rows but none ticked
            ' reaches the 0-room confirmation, and after the empty loop the toast, while the order
            ' totals check still runs.
            If k = 0 Then
                Call ShowTostMessage(Me, "请选择要要预订接待的客房！房号前勾选！", 3500, True)
                Exit Sub
            End If

            If MsgBox("确实要将选择的房间预订接待吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

            '检查是否有脏房
            strRoomNoList = "" : k = lvwControl.Items.Count
            ' intRoomCount counts every ticked row, but only rows whose status column (sub-item 5)
            ' reads 预排 or 预订 enter the room list used by the dirty and occupancy checks. Room
            ' numbers are quoted and joined with commas, e.g. ,101,102.
            For i = 0 To k - 1
                If lvwControl.Items(i).Checked Then
                    strRoomNo = Trim(lvwControl.Items(i).Text)
                    longID = main_ParamList.StringToLong(lvwControl.Items(i).Tag)
                    strTemp2 = Trim(lvwControl.Items(i).SubItems(5).Text)
                    intRoomCount += 1
                    If strTemp2 = "预排" Or strTemp2 = "预订" Then
                        strRoomNoList = strRoomNoList & "," & QuoteSqlText(strRoomNo)
                    End If
                End If
            Next i
            ' Drops the leading comma left by the join.
            If strRoomNoList.Length > 0 Then strRoomNoList = Mid(strRoomNoList, 2)
            If strRoomNoList.Length > 0 Then
                ' Turns the comma list into an OR chain; with the outer quotes added below,
                ' 101,102 becomes a.Room_No='101' OR a.Room_No='102'.
                strTemp3 = Replace(strRoomNoList, ",", "' OR a.Room_No='")
                sqlstr = "SELECT a.Room_No FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo And b.Chain_No='" & QuoteSqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
                ' A room counts as dirty when Dirty_Flag is 1 or Room_State is 5, limited to room
                ' types of the current chain.
                sqlstr = sqlstr & " And (a.Dirty_Flag=1 OR a.Room_State=5) And (a.Room_No='" & strTemp3 & "')"
                If Not (mds Is Nothing) Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                ' strTemp3 is reused to collect the dirty room numbers, each prefixed by a comma,
                ' so the list shown to the user starts with a comma.
                strTemp3 = ""
                If Not (mds Is Nothing) Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            k = mds.Tables(0).Rows.Count
                            For i = 0 To k - 1
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                                    strTemp3 = strTemp3 & "," & Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                                End If
                            Next i
                        End If
                    End If
                    mds.Clear()
                End If
                If strTemp3.Length > 0 Then
                    If MsgBox("以下房间是脏房，是否要继续接待？" & vbCrLf & vbCrLf & "房号：" & strTemp3, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
                End If
            End If

            '提示是否已在住，再排房同一个房间同一时间段多次入住
            If strRoomNoList.Length > 0 Then
                ' strRoomNoList still holds the quoted comma list from the dirty check and is now
                ' rewritten into the same OR chain.
                strRoomNoList = Replace(strRoomNoList, ",", "' OR a.Room_No='")
                sqlstr = "SELECT a.Order_No,a.Room_No,a.Man_Name,a.SelectRoomTime FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & QuoteSqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
                ' Finds the same rooms with Room_BillState 2 on any other order of the chain; the
                ' current order is excluded so its own rows never count as a clash.
                sqlstr = sqlstr & " AND a.Order_No<>'" & QuoteSqlText(Trim(m_strOrderNo)) & "' AND a.Room_BillState=2 AND (a.Room_No='" & strRoomNoList & "')"
                If Not (mds Is Nothing) Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not (mds Is Nothing) Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            k = mds.Tables(0).Rows.Count
                            ' Each clashing row adds a block of order, room, guest and check-in
                            ' time followed by a separator line; a null field leaves its label
                            ' empty.
                            For i = 0 To k - 1
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                                    strTemp1 = strTemp1 & "单号:" & Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                                Else
                                    strTemp1 = strTemp1 & "单号:"
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                                    strTemp1 = strTemp1 & "    房号:" & Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                                Else
                                    strTemp1 = strTemp1 & "    房号:"
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_Name")) Then
                                    strTemp1 = strTemp1 & vbCrLf & "宾客:" & Trim(mds.Tables(0).Rows(i).Item("Man_Name"))
                                Else
                                    strTemp1 = strTemp1 & vbCrLf & "宾客:"
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelectRoomTime")) Then
                                    datTemp = mds.Tables(0).Rows(i).Item("SelectRoomTime")
                                    strTemp1 = strTemp1 & vbCrLf & "入住:" & datTemp.ToString("yyyy-MM-dd HH:mm")
                                Else
                                    strTemp1 = strTemp1 & vbCrLf & "入住:"
                                End If
                                strTemp1 = strTemp1 & vbCrLf & "---------------------------------------------------------------" & vbCrLf
                            Next i
                        End If
                    End If
                    mds.Clear()
                End If
                If strTemp1.Length > 0 Then
                    ' m_blnSelRoomSitedFlag decides whether a clash blocks the check-in outright
                    ' or can be accepted by the user.
                    If Not main_ParamList.m_blnSelRoomSitedFlag Then
                        MsgBox("您选择的房间中有如下房间已经在住,同一个房间不能同时入住多批客人！" & vbCrLf & "---------------------------------------------------------------" & vbCrLf & strTemp1, MsgBoxStyle.Exclamation, "预订接待——提示")
                        Exit Sub
                    Else
                        If MsgBox("您选择的房间中有如下房间已经在住,同一个房间 确定 同时入住多批客人！" & vbCrLf & "---------------------------------------------------------------" & vbCrLf & strTemp1, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "预订接待——提示") <> MsgBoxResult.Yes Then Exit Sub
                    End If
                End If
            End If

            If MsgBox("确实要将选择的 " & Trim(intRoomCount.ToString) & " 个客房接待入住吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "预订接待——提示") <> MsgBoxResult.Yes Then Exit Sub

            Dim NewRowIndex, k1 As Integer
            Dim blnHaveIsCheckIn As Boolean
            NewRowIndex = -1 : blnHaveIsCheckIn = False
            ' Server time, not the local clock, is the reference for the future-arrival check and
            ' for the checkout time.
            m_datServerTime = GetServerDate()

            '检查是否有预订日期大于当前日期的房间，并提示
            k1 = 0
            ' Counts this order's rooms whose Into_Date lies after 23:59:59 of the server's
            ' current day, that is arrivals booked from tomorrow on.
            sqlstr = "SELECT COUNT(a.Room_No)AS SumCount FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Order_No='" & QuoteSqlText(Trim(m_strOrderNo))
            sqlstr = sqlstr & "' AND a.Into_Date>'" & m_datServerTime.ToString("yyyy-MM-dd") & " 23:59:59'"
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumCount")) Then
                            k1 = mds.Tables(0).Rows(0).Item("SumCount")
                        End If
                    End If
                End If
                mds.Clear()
            End If
            If k1 > 0 Then
                If MsgBox("该预订的预订房间中,存在 [预订日期] 大于 [当前日期] 的房间,是否继续接待入住？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "预订接待——提示") <> MsgBoxResult.Yes Then Exit Sub
            End If

            ' Both times are put on the same fixed date so only the time of day is compared. With
            ' morning end 06:00 and default checkout 12:00, a check-in at 10:00 gets checkout
            ' tomorrow 12:00, one at 05:30 gets today 12:00.
            datSelTime = GetServerDate() : datInTime = CDate("2001-01-01 " & datSelTime.ToString("HH:mm:ss"))
            datTemp = CDate("2001-01-01 " & main_ParamList.m_datMorningEndTime.ToString("HH:mm:ss"))
            If datInTime > datTemp Then
                datInTime = CDate(datSelTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm:ss"))
                datInTime = datInTime.AddDays(1)
            Else
                datInTime = CDate(datSelTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm:ss"))
            End If

            ' The stay length in TextBoxMB6 extends the first checkout: 3 days adds 2, so tomorrow
            ' 12:00 becomes 12:00 three days ahead; a value of 1 or less keeps the first checkout.
            intDayCount = main_ParamList.StringToLong(TextBoxMB6.Text)
            If intDayCount > 1 Then
                datOutTime = datInTime.AddDays(intDayCount - 1)
            Else
                datOutTime = datInTime
            End If

            strRoomNoList = "" : k = lvwControl.Items.Count
            ' Unlike the checks above, the procedure is called for every ticked row whatever its
            ' status, with the room number, the row's Tag id, the user name and the checkout time.
            For i = 0 To k - 1
                If lvwControl.Items(i).Checked Then
                    strRoomNo = Trim(lvwControl.Items(i).Text)
                    longID = main_ParamList.StringToLong(lvwControl.Items(i).Tag)
                    strTemp2 = Trim(lvwControl.Items(i).SubItems(5).Text)
                    sqlstr = "EXECUTE TR_BookRoomToCheckIn '" & QuoteSqlText(Trim(strRoomNo)) & "'," & Trim(longID.ToString)
                    sqlstr = sqlstr & ",'" & QuoteSqlText(Trim(main_ParamList.m_strUserName)) & "','" & datOutTime.ToString("yyyy-MM-dd HH:mm") & "'"
                    If RunCommSql(sqlstr, True, False, False) Then
                        ' The first ticked row whose procedure call succeeds is remembered.
                        If NewRowIndex < 0 Then NewRowIndex = i
                        ' Rooms whose call succeeds are collected for the usage log and passed to
                        ' AddToBookTakeInList with the local current time.
                        blnFlag = True
                        strRoomNoList = strRoomNoList & strRoomNo & ","
                        Call AddToBookTakeInList(m_strOrderNo, strRoomNo, Now, longID.ToString, 0)
                    End If
                End If
            Next i

            ' blnHaveIsCheckIn marks that at least one call succeeded; together with NewRowIndex
            ' it decides whether the check-in editor opens at the end.
            If blnFlag Then
                blnHaveIsCheckIn = True
                Call WriteUsedInform("预订接待:" & strRoomNoList)

                If SuperTabControl1.SelectedTabIndex = 0 Or SuperTabControl1.SelectedTabIndex = 1 Then
                    Call RefreshCheckInRoomList()
                Else
                    m_blnIsRefreshRoomList = False
                End If
            Else
                ' Reached when no call succeeded, including when nothing was ticked; the order
                ' totals check below still runs.
                Call ShowTostMessage(Me, "请选择要要预订接待的客房！房号前勾选！", 3500, True)
            End If

            '检查是否全部入住，并提示
            Dim intCurrentCount, intIsCheckCount, intBookCount As Integer
            intBookCount = 0 : intCurrentCount = 0 : intIsCheckCount = 0
            ' Each UNION branch supplies one non-zero column, so the outer SUMs give the booked
            ' count from the order header, the rows still booked or arranged (state 0 or 1) and
            ' the rows checked in (state 2). E.g. BookCount 3, two rows in state 2 and one in
            ' state 0 give 3, 1, 2.
            sqlstr = "SELECT SUM(t.BookCount)AS AllCount,SUM(t.YDCount)AS YDCount,SUM(t.RZCount)AS RZCount " & _
                     "FROM (SELECT BookCount,0 AS YDCount,0 AS RZCount FROM TR_Order_Inform"
            sqlstr = sqlstr & " WHERE Order_No='" & QuoteSqlText(Trim(m_strOrderNo)) & "' UNION " & _
                              "SELECT 0 AS BookCount,COUNT(ListNo)AS YDCount,0 AS RZCount FROM TR_Order_Room_List WHERE Order_No='" & QuoteSqlText(Trim(m_strOrderNo)) & "' AND (Room_BillState=0 OR Room_BillState=1)"
            sqlstr = sqlstr & " UNION SELECT 0 AS BookCount,0 AS YDCount,COUNT(ListNo)AS RZCount FROM TR_Order_Room_List WHERE Order_No='" & QuoteSqlText(Trim(m_strOrderNo)) & "' AND Room_BillState=2) t"
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("AllCount")) Then
                            intBookCount = mds.Tables(0).Rows(0).Item("AllCount")
                        Else
                            intBookCount = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("YDCount")) Then
                            intCurrentCount = mds.Tables(0).Rows(0).Item("YDCount")
                        Else
                            intCurrentCount = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("RZCount")) Then
                            intIsCheckCount = mds.Tables(0).Rows(0).Item("RZCount")
                        Else
                            intIsCheckCount = 0
                        End If
                    End If
                End If
                mds.Clear()
            End If
            blnFlag = False
            ' The order is closed at once when every booked room is checked in. When no booked or
            ' arranged rows remain but the counts differ, the user is asked, unless
            ' m_blnBookCheckInNoShowMsgBox is set; in the 3, 1, 2 example neither branch applies
            ' and the order stays open.
            If intBookCount = intIsCheckCount Then
                blnFlag = True
            ElseIf intCurrentCount = 0 And main_ParamList.m_blnBookCheckInNoShowMsgBox = False Then
                strTemp1 = "预订接待提醒,订房信息:" & vbCrLf & vbCrLf & "订房总数:" & Trim(intBookCount.ToString) & vbCrLf
                strTemp1 = strTemp1 & "已 接 待:" & Trim(intIsCheckCount.ToString) & vbCrLf
                strTemp1 = strTemp1 & "预订排房:" & Trim(intCurrentCount.ToString) & vbCrLf & vbCrLf
                strTemp1 = strTemp1 & "是否要将该预订单,整单接待入住？"
                If MsgBox(strTemp1, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    blnFlag = True
                End If
            End If

            If blnFlag Then
                ' Order_State 1 marks the whole order as checked in; the status label, log entry
                ' and button refresh follow only when the update succeeds.
                sqlstr = "UPDATE TR_Order_Inform SET Order_State=1,OTANoShow=2 WHERE Order_No='" & QuoteSqlText(Trim(m_strOrderNo)) & "'"
                If RunCommSql(sqlstr, True, True, False) Then
                    LabelT2.Text = "入住"
                    Call WriteUsedInform("预订接待:" & Trim(m_strOrderNo) & ",接待:" & Trim(intRoomCount.ToString) & "个房间.")
                    m_blnUpdateFlag = True : Call RefreshButtonEnabled()
                End If
            End If
            '出现入住信息框
            If NewRowIndex >= 0 And blnHaveIsCheckIn Then
                Call ShowCheckInEditSub(NewRowIndex)
            End If
        Else
            Call ShowTostMessage(Me, "请选择要要预订接待的客房！房号前勾选！", 3500, True)
        End If
        Exit Sub
errHand:
        Err.Clear()
    End Sub

	Private Sub ListViewA2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewA2.DoubleClick
        On Error GoTo errHand
        Exit Sub
errHand:
        Err.Clear()
	End Sub

	''' <summary>
	''' Preselects the room type of m_strDefRoomNo in ListView1. The list is disabled and greyed as
	''' soon as a default room is set, even when a later step exits early.
	''' </summary>
	Private Sub LoadDefRoomBookSet()
        Dim i, k, intRow As Integer
        Dim strRoomType As String

        On Error GoTo errHand

        If m_strDefRoomNo.Length < 1 Then Exit Sub
        ListView1.Enabled = False : ListView1.BackColor = Color.WhiteSmoke
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub

        strRoomType = "" : intRow = 0
        ' Reads the room type name of the default room within the current chain; an unknown room
        ' leaves strRoomType empty and ends the method.
        mdlDataBase.sqlstr = "SELECT b.Room_Type FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & QuoteSqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "' AND a.Room_No='" & QuoteSqlText(Trim(m_strDefRoomNo)) & "'"
        If Not (mdlDataBase.mds Is Nothing) Then mdlDataBase.mds.Clear()
        mdlDataBase.mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, True, False)
        If Not (mdlDataBase.mds Is Nothing) Then
            If mdlDataBase.mds.Tables.Count > 0 Then
                If mdlDataBase.mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(0).Item("Room_Type")) Then
                        strRoomType = Trim(mdlDataBase.mds.Tables(0).Rows(0).Item("Room_Type"))
                    End If
                End If
            End If
            mdlDataBase.mds.Clear()
        End If
        If strRoomType.Length = 0 Then Exit Sub

        '搜索房型在列表中的位置
        i = 1 : k = ListView1.Items.Count
        If k < 2 Then Exit Sub
        ' The last row is never compared. A match gets 1 in sub-item 4 and its sub-item 2 becomes
        ' the default price; without a match intRow stays 0, so the first row is selected and
        ' m_strDefRoomType is still set while the price is unchanged.
        For i = 0 To k - 2
            If Trim(ListView1.Items(i).Text) = strRoomType Then
                ListView1.Items(i).SubItems(4).Text = "1"
                m_fltDefRoomPrice = main_ParamList.StringToDouble(ListView1.Items(i).SubItems(2).Text)
                intRow = i : Exit For
            End If
        Next i

        m_strDefRoomType = strRoomType
        ListView1.Items(intRow).Selected = True
        ListView1.Items(intRow).EnsureVisible()
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a SQL string literal, e.g. a'b becomes a''b;
    ''' Nothing gives an empty string. Callers add the surrounding quotes themselves.
    ''' </summary>
    Private Shared Function QuoteSqlText(ByVal strValue As String) As String
        If strValue Is Nothing Then Return ""
        Return strValue.Replace("'", "''")
    End Function

	''' <summary>
	''' Opens the booking report modally for this order; the order types 会议, 团队 and 旅游团 set
	''' m_intPrintID to 1, every other type to 0.
	''' </summary>
	Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim frmePrint As frmRPTBook
        Dim strOrderType As String

        On Error GoTo errHand
        frmePrint = New frmRPTBook
        strOrderType = Trim(ComboBoxMB2.Text)
        If strOrderType = "会议" Or strOrderType = "团队" Or strOrderType = "旅游团" Then
            frmePrint.m_intPrintID = 1
        Else
            frmePrint.m_intPrintID = 0
        End If
        frmePrint.m_strOrderNo = Trim(m_strOrderNo)
        frmePrint.ShowDialog(Me)
        frmePrint.Dispose()
        frmePrint = Nothing
        Exit Sub
errHand:
        Err.Clear()
    End Sub

	''' <summary>
	''' Two-step guest lookup: the list dialog, seeded with the name in TextBoxMB1, yields a list
	''' number only when confirmed, and the detail dialog then picks one guest whose name, phone and
	''' company fill the booking fields.
	''' </summary>
	Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Dim frmSel1 As frmHisCustomSelList
        Dim frmSel2 As frmHisCustomSelOne
        Dim strListNo As String

        On Error GoTo errHand
        strListNo = ""
        frmSel1 = New frmHisCustomSelList
        frmSel1.m_strDefText = Trim(TextBoxMB1.Text)
        frmSel1.ShowDialog(Me)
        If frmSel1.m_blnUpdateFlag Then
            strListNo = Trim(frmSel1.m_strSelListNo)
        End If
        frmSel1.Dispose()
        frmSel1 = Nothing
        If strListNo.Length = 0 Then Exit Sub

        frmSel2 = New frmHisCustomSelOne
        frmSel2.m_strListNo = Trim(strListNo)
        frmSel2.m_blnByManID = False
        frmSel2.m_strManName = ""
        frmSel2.ShowDialog(Me)
        '显示数据
        If frmSel2.m_blnUpdateFlag Then
            TextBoxMB1.Text = Trim(frmSel2.m_strSelManName)
            TextBoxMB2.Text = Trim(frmSel2.m_strSelManName)
            TextBoxMB3.Text = Trim(frmSel2.m_strSelTelNo)
            TextBoxMB4.Text = Trim(frmSel2.m_strSelCompany)
            ' The ID number is kept in the Tag of the name box. An ID shorter than 5 characters is
            ' treated as absent and the guest is looked up by name with the second argument False;
            ' otherwise by ID with True.
            TextBoxMB1.Tag = Trim(frmSel2.m_strSelIDNo)
            Dim T As String
            T = Trim(frmSel2.m_strSelIDNo)
            If T.Length < 5 Then
                GetGuestCheckInform(Trim(TextBoxMB1.Text), False, False, False)
            Else
                GetGuestCheckInform(Trim(T), True, False, False)
            End If
        End If
        frmSel2.Dispose()
        frmSel2 = Nothing
        TextBoxMB1.Focus()
        Exit Sub
errHand:
        Err.Clear()
    End Sub

End Class
