' Fills two report lists on the abnormal-list form. ListView4 shows room changes made more than a
' configured number of minutes after the room was taken. ListView6 shows non-hourly rooms whose
' check-out time of day falls after a cut-off. Both refresh routines build a query in the shared
' sqlstr field, load it through GetDateSet into the shared mds dataset, and copy each row into a
' ListViewItem, writing a single space for null columns. Both filter on the same
' DateTime1–DateTime2 range and TextBox1 search text. Button1 runs the routine for the selected
' tab.
Option Strict Off
Option Explicit On
Partial Public Class frmReportAbnormalList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Rebuilds ListView4 from the room-change history and keeps the previously selected row
    ''' position where the new list is long enough.
    ''' </summary>
    Private Sub RefreshItemDList()
        On Error GoTo Err_RefreshItemDList

        Dim strTemp As String
        Dim intTemp1 As Integer

        Dim curd1 As Date
        Dim curd2 As Double

        Dim lngSelectedIndex As Integer     '当前选定的项目序号
        lngSelectedIndex = 0
        ' The index is read before Items.Clear, since clearing drops the selection; with nothing
        ' selected it stays 0, so the first row gets selected.
        If Me.ListView4.SelectedItems.Count > 0 Then lngSelectedIndex = Me.ListView4.SelectedItems(0).Index

        Dim lvItem As ListViewItem

        Me.ListView4.Items.Clear()

        ' Each row joins an order, one of its room rows and a room-change record for that room,
        ' limited to the current chain.
        sqlstr = "Select a.Order_No,a.Custom_Type,b.Man_Name,b.SelectRoomTime,b.Cancel_Date,b.Sited_TimeFlag,b.Sited_FreeFlag,c.TradeMan,c.TradeTime,c.OldRoomNo,c.OldRoomPrice,c.NewRoomNo,"
        sqlstr = sqlstr & "c.NewRoomPrice,c.Remarks From TR_Order_Inform a,TR_Order_Room_List b,TR_RoomChange_List c WHERE a.Order_No = b.Order_No And a.Order_No = c.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        ' A change is listed only when strictly more minutes than m_intYCTJTimeCheckInNewRoom
        ' passed since SelectRoomTime. With a threshold of 30 and a room taken at 10:00, a change
        ' at 10:45 is listed and one at 10:30 is not. Orders in state 2 are left out.
        sqlstr = sqlstr & " And b.ListNo = c.BListNo And DATEDIFF(Minute,b.SelectRoomTime,c.TradeTime)>" & Trim(main_ParamList.m_intYCTJTimeCheckInNewRoom.ToString()) & " And (a.Order_State=1 Or a.Order_State=3 Or a.Order_State=0)"

        ' Both ends of the range are inclusive and compared to the second.
        sqlstr = sqlstr & " And c.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And c.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        ' The "<所有>" entry means no operator filter; any other entry must match TradeMan exactly,
        ' with single quotes doubled so the name stays inside the SQL literal.
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND c.TradeMan='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If

        strTemp = Trim(Me.TextBox1.Text)
        If strTemp.Length > 0 Then
            strTemp = Replace(strTemp, "'", "''")
            ' Order and room numbers must match the search text exactly, while guest name and
            ' remarks match it anywhere inside.
            sqlstr = sqlstr & " AND (a.Order_No='" & strTemp & "' OR c.OldRoomNo='" & strTemp & "' OR c.NewRoomNo='" & strTemp & "' OR b.Man_Name LIKE '%" & strTemp & "%' OR c.Remarks LIKE '%" & strTemp & "%')"
        End If

        ' Sorting by order, room and trade time keeps each room's successive changes together in
        ' time order.
        sqlstr = sqlstr & " Order By a.Order_No,b.Room_No,c.TradeTime ASC"

        ' Clears the dataset left by the previous query before mds is replaced.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        ' These exits leave ListView4 empty with nothing selected and show no message.
        If mds Is Nothing Then Exit Sub

        If mds.Tables.Count <= 0 Then Exit Sub

        intTemp1 = mds.Tables(0).Rows.Count
        If intTemp1 <= 0 Then Exit Sub

        intTemp1 = intTemp1 - 1
        For i = 0 To intTemp1

            lvItem = New ListViewItem

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                lvItem.Text = Trim(CStr(mds.Tables(0).Rows(i).Item("Order_No")))
            Else
                lvItem.Text = " "
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) Then
                lvItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Custom_Type"))))
            Else
                lvItem.SubItems.Add(" ")
            End If

            ' The guest name is passed through CreateGuestInformPSW with mode 0 before display.
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_Name")) Then
                strTemp = Trim(mds.Tables(0).Rows(i).Item("Man_Name"))
                strTemp = main_ParamList.CreateGuestInformPSW(0, strTemp)
                lvItem.SubItems.Add(strTemp)
            Else
                lvItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelectRoomTime")) Then
                curd1 = CDate(mds.Tables(0).Rows(i).Item("SelectRoomTime"))
                lvItem.SubItems.Add(Trim(curd1.ToString("yyyy-MM-dd HH:mm")))
            Else
                lvItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Cancel_Date")) Then
                curd1 = CDate(mds.Tables(0).Rows(i).Item("Cancel_Date"))
                lvItem.SubItems.Add(Trim(curd1.ToString("yyyy-MM-dd HH:mm")))
            Else
                lvItem.SubItems.Add(" ")
            End If

            ' The later check wins: a row flagged both hourly (钟点) and free (免费) shows free, and a
            ' row with neither flag shows daily (日租). With Option Strict Off the flag objects are
            ' compared to 0 at run time.
            strTemp = "日租"
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_TimeFlag")) AndAlso mds.Tables(0).Rows(i).Item("Sited_TimeFlag") > 0 Then
                strTemp = "钟点"
            End If
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_FreeFlag")) AndAlso mds.Tables(0).Rows(i).Item("Sited_FreeFlag") > 0 Then
                strTemp = "免费"
            End If
            lvItem.SubItems.Add(strTemp)

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) Then
                curd1 = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                lvItem.SubItems.Add(Trim(curd1.ToString("yyyy-MM-dd HH:mm")))
            Else
                lvItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) Then
                lvItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("TradeMan"))))
            Else
                lvItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("OldRoomNo")) Then
                lvItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("OldRoomNo"))))
            Else
                lvItem.SubItems.Add(" ")
            End If
            ' Prices use Double.ToString, so 288 shows as "288" and 288.5 as "288.5".
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("OldRoomPrice")) Then
                curd2 = CDbl(mds.Tables(0).Rows(i).Item("OldRoomPrice"))
                lvItem.SubItems.Add(Trim(curd2.ToString()))
            Else
                lvItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("NewRoomNo")) Then
                lvItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("NewRoomNo"))))
            Else
                lvItem.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("NewRoomPrice")) Then
                curd2 = CDbl(mds.Tables(0).Rows(i).Item("NewRoomPrice"))
                lvItem.SubItems.Add(Trim(curd2.ToString()))
            Else
                lvItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                lvItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Remarks"))))
            Else
                lvItem.SubItems.Add(" ")
            End If

            Me.ListView4.Items.Add(lvItem)
        Next i
        ' The rows are already copied into the list, so the dataset is emptied here.
        mds.Clear()

        ' Restores the old position rather than the same order: if row 5 was selected and only 3
        ' rows come back, nothing is selected.
        If Me.ListView4.Items.Count > lngSelectedIndex Then
            Me.ListView4.Items(lngSelectedIndex).Selected = True
        End If

        Exit Sub


' Any error ends the refresh with a message, and rows added before the error stay in the list.
Err_RefreshItemDList:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns at once without touching any list; Button1 has no case that calls it.
    ''' </summary>
    Private Sub RefreshItemEList()
        On Error GoTo Err_RefreshItemEList

        Exit Sub

Err_RefreshItemEList:

        Err.Clear()
    End Sub


    ''' <summary>
    ''' Rebuilds ListView6 with daily-rate rooms whose check-out time of day is later than the
    ''' allowed cut-off, restoring the selected position the same way as ListView4.
    ''' </summary>
    Private Sub RefreshItemFList()
        On Error GoTo Err_RefreshItemFList

        Dim strTemp As String
        Dim intTemp1 As Integer
        Dim curd1 As Date
        Dim curd2 As Double

        Dim lngSelectedIndex As Integer     '当前选定的项目序号
        lngSelectedIndex = 0
        If Me.ListView6.SelectedItems.Count > 0 Then lngSelectedIndex = Me.ListView6.SelectedItems(0).Index


        Dim lvItem As ListViewItem
        Me.ListView6.Items.Clear()

        ' The cut-off starts at the default check-out time and only a positive delay setting moves
        ' it.
        Dim CheckDatetime As DateTime = main_ParamList.m_datCheckOutDefaultTime

        If main_ParamList.m_intYCTJTimeCancelDelay > 0 Then
            CheckDatetime = main_ParamList.m_datCheckOutDefaultTime.AddMinutes(main_ParamList.m_intYCTJTimeCancelDelay)
            ' A delay that pushes the cut-off past midnight into the morning falls back to the
            ' default. Default 12:00 plus 60 minutes gives 13:00 and is kept. Default 23:30 plus
            ' 60 gives 00:30, whose hour is below 12, so 23:30 is used.
            If CheckDatetime.Hour < 12 Then
                CheckDatetime = main_ParamList.m_datCheckOutDefaultTime
            End If
        End If

        sqlstr = "SELECT a.ListNo,a.Order_No,a.Room_No,b.Custom_Type,a.Man_Name,a.SelectRoomTime,a.Cancel_Date,a.Sited_LongFlag,a.Sited_FreeFlag,a.RoomPrice,a.RZDelayHour,b.Order_State,b.Custom_No,b.Vip_SubNo,a.Man_IDNo"
        ' Hourly rooms (Sited_TimeFlag=0 excludes them) are skipped, and only room rows with bill
        ' state 3 in the current chain are read.
        sqlstr = sqlstr & " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.Sited_TimeFlag=0 AND a.Room_BillState=3 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"


        ' Cancel_Date, the check-out moment, must fall inside the selected range, both ends
        ' inclusive.
        sqlstr = sqlstr & " And a.Cancel_Date>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And a.Cancel_Date<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        strTemp = Trim(Me.TextBox1.Text)
        If strTemp.Length > 0 Then
            strTemp = Replace(strTemp, "'", "''")
            ' Order, room, customer, VIP and ID numbers must match exactly; only the guest name
            ' matches as a substring.
            sqlstr = sqlstr & " AND (a.Order_No='" & strTemp & "' OR a.Room_No='" & strTemp & "' OR a.Man_Name LIKE '%" & strTemp & "%' OR b.Custom_No='" & strTemp & "' OR b.Vip_SubNo='" & strTemp & "' " & _
                     "OR a.Man_IDNo = '" & strTemp & "')"
        End If

        strTemp = CheckDatetime.ToString("HH:mm")
        ' Style 8 gives hh:mi:ss and varchar(5) cuts it to hh:mi, so zero-padded "HH:mm" strings
        ' compare like times and the date part is ignored. With a 13:00 cut-off, 13:05 is listed
        ' but 13:00 and 12:59 are not.
        sqlstr = sqlstr & " AND CONVERT(varchar(5), a.Cancel_Date,8)>'" & strTemp & "' ORDER BY a.Cancel_Date ASC"

        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing Then Exit Sub

        If mds.Tables.Count <= 0 Then Exit Sub

        intTemp1 = mds.Tables(0).Rows.Count
        If intTemp1 <= 0 Then Exit Sub

        intTemp1 = intTemp1 - 1
        For i = 0 To intTemp1

            lvItem = New ListViewItem

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                lvItem.Text = Trim(CStr(mds.Tables(0).Rows(i).Item("Order_No")))
            Else
                lvItem.Text = " "
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                lvItem.SubItems.Add(mds.Tables(0).Rows(i).Item("Room_No"))
            Else
                lvItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) Then
                lvItem.SubItems.Add(mds.Tables(0).Rows(i).Item("Custom_Type"))
            Else
                lvItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_Name")) Then
                strTemp = Trim(mds.Tables(0).Rows(i).Item("Man_Name"))
                strTemp = main_ParamList.CreateGuestInformPSW(0, strTemp)
                lvItem.SubItems.Add(strTemp)
            Else
                lvItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelectRoomTime")) Then
                curd1 = CDate(mds.Tables(0).Rows(i).Item("SelectRoomTime"))
                lvItem.SubItems.Add(curd1.ToString("yyyy-MM-dd HH:mm"))
            Else
                lvItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Cancel_Date")) Then
                curd1 = CDate(mds.Tables(0).Rows(i).Item("Cancel_Date"))
                lvItem.SubItems.Add(curd1.ToString("yyyy-MM-dd HH:mm"))
            Else
                lvItem.SubItems.Add(" ")
            End If

            strTemp = "日租"
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_LongFlag")) AndAlso mds.Tables(0).Rows(i).Item("Sited_LongFlag") > 0 Then
                strTemp = "长包"
            End If
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_FreeFlag")) AndAlso mds.Tables(0).Rows(i).Item("Sited_FreeFlag") > 0 Then
                strTemp = "免费"
            End If
            lvItem.SubItems.Add(strTemp)

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("RoomPrice")) Then
                curd2 = CDbl(mds.Tables(0).Rows(i).Item("RoomPrice"))
                lvItem.SubItems.Add(curd2.ToString())
            Else
                lvItem.SubItems.Add(" ")
            End If

            ' A zero extension is shown blank; any other value gets an "H" suffix, so 2 shows as
            ' "2H".
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("RZDelayHour")) Then
                If mds.Tables(0).Rows(i).Item("RZDelayHour") = 0 Then
                    lvItem.SubItems.Add(" ")
                Else
                    lvItem.SubItems.Add(mds.Tables(0).Rows(i).Item("RZDelayHour").ToString & "H")
                End If
            Else
                lvItem.SubItems.Add(" ")
            End If


            ' States 0–3 map to reserved, checked in, cancelled and completed; any other value or
            ' a null shows a blank cell.
            strTemp = " "
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_State")) Then
                Select Case mds.Tables(0).Rows(i).Item("Order_State")
                    Case 0
                        strTemp = "预订"
                    Case 1
                        strTemp = "入住"
                    Case 2
                        strTemp = "取消"
                    Case 3
                        strTemp = "完成"
                End Select
            End If
            lvItem.SubItems.Add(strTemp)

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_No")) Then
                lvItem.SubItems.Add(mds.Tables(0).Rows(i).Item("Custom_No"))
            Else
                lvItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Vip_SubNo")) Then
                lvItem.SubItems.Add(mds.Tables(0).Rows(i).Item("Vip_SubNo"))
            Else
                lvItem.SubItems.Add(" ")
            End If

            ' The ID number goes through CreateGuestInformPSW with mode 1, unlike the name, which
            ' uses mode 0.
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_IDNo")) Then
                strTemp = Trim(mds.Tables(0).Rows(i).Item("Man_IDNo"))
                strTemp = main_ParamList.CreateGuestInformPSW(1, strTemp)
                lvItem.SubItems.Add(strTemp)
            Else
                lvItem.SubItems.Add(" ")
            End If

            ' The room-list number is kept in Tag as text, with "0" when it is null.
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                lvItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString())
            Else
                lvItem.Tag = "0"
            End If

            Me.ListView6.Items.Add(lvItem)
        Next i
        mds.Clear()

        If Me.ListView6.Items.Count > lngSelectedIndex Then
            Me.ListView6.Items(lngSelectedIndex).Selected = True
        End If

        Exit Sub


Err_RefreshItemFList:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_Button1_Click

        ' The Tag of all six tabs is reset, but only the tab now showing is reloaded below.
        Me.TabControl1.Tabs(0).Tag = ""
        Me.TabControl1.Tabs(1).Tag = ""
        Me.TabControl1.Tabs(2).Tag = ""
        Me.TabControl1.Tabs(3).Tag = ""
        Me.TabControl1.Tabs(4).Tag = ""
        Me.TabControl1.Tabs(5).Tag = ""

        ' Tab index 4 has no case, so pressing the button on that tab reloads nothing.
        Select Case Me.TabControl1.SelectedTabIndex
            Case 0
                RefreshItemAList()
            Case 1
                RefreshItemBList()
            Case 2
                RefreshItemCList()
            Case 3
                RefreshItemDList()
            Case 5
                RefreshItemFList()
        End Select

        Exit Sub
' Errors raised here are cleared without a message; the refresh routines show their own.
Err_Button1_Click:
        Err.Clear()
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closes the form without changing any list.
        Me.Close()
    End Sub

End Class
