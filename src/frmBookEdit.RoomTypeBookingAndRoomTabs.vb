' Keeps the arrival date, night count and departure date in step, edits the booked count and price
' of each room type, and lists the rooms attached to the order on tabs. The three date and night
' handlers share m_blnIsFristRef as a guard. Each raises it before writing to another of these
' controls so that control's own handler exits at once, then lowers it and calls
' RefreshRoomTypeFree with the settled dates. Button3_Click, also reached by double-click or Enter
' on ListView1, opens frmBookSetRoomCount for the selected room type and writes the result back to
' the grid. For a saved order it also writes the change to TR_Book_RoomType, TR_Order_Inform and
' TR_Order_Room_List, then reloads the room list. Tab switching loads the room or consumption
' lists only while their loaded flags are false, and sets which edit buttons show.
Partial Public Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub TextBoxMB6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMB6.TextChanged
        On Error GoTo err_

        ' Set while another handler writes this box or a date picker, so that change does not
        ' cascade back into a second recalculation.
        If m_blnIsFristRef = True Then Exit Sub

        Dim dte1 As Date
        '几天
        Dim lngDays As Integer = main_ParamList.StringToLong(TextBoxMB6.Text)
        ' A night count of zero or less is forced to 1 and written back with the guard raised, so
        ' this handler is not re-entered by its own write.
        If lngDays <= 0 Then
            lngDays = 1
            m_blnIsFristRef = True
            TextBoxMB6.Text = Trim(Str(lngDays.ToString))
            m_blnIsFristRef = False
        End If

        ' Departure is the arrival day at the default check-out time of day, moved forward by the
        ' night count; for example, with a 12:00 default and 3 nights, departure is three days
        ' after arrival at 12:00.
        dte1 = CDate(DateTimeMB1.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm"))

        ' Raised so DateTimeMB2_ValueChanged does not recompute the nights from the value set
        ' here.
        m_blnIsFristRef = True
        DateTimeMB2.Value = dte1.AddDays(lngDays)
        m_blnIsFristRef = False

        ' Called only after both dates and the night count have settled.
        RefreshRoomTypeFree()

        Exit Sub
err_:
        ' Lowering the guard on error keeps later edits from being silently ignored.
        m_blnIsFristRef = False
        Err.Clear()

    End Sub

    ''' <summary>
    ''' A new arrival date keeps the night count fixed and moves the departure, using the same steps
    ''' as the night-count handler.
    ''' </summary>
    Private Sub DateTimeMB1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimeMB1.ValueChanged
        On Error GoTo err_

        If m_blnIsFristRef = True Then Exit Sub

        Dim lngDays As Integer
        Dim dte1 As Date

        lngDays = main_ParamList.StringToLong(TextBoxMB6.Text)
        If lngDays <= 0 Then
            lngDays = 1
            m_blnIsFristRef = True
            TextBoxMB6.Text = Trim(Str(lngDays.ToString))
            m_blnIsFristRef = False
        End If

        dte1 = CDate(DateTimeMB1.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm"))

        m_blnIsFristRef = True
        DateTimeMB2.Value = dte1.AddDays(lngDays)
        m_blnIsFristRef = False

        RefreshRoomTypeFree()

        Exit Sub
err_:
        m_blnIsFristRef = False
        Err.Clear()

    End Sub


    Private Sub DateTimeMB2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimeMB2.ValueChanged
        On Error GoTo err_

        If m_blnIsFristRef = True Then Exit Sub
        ' Arrival is anchored at the default check-out time so the day difference counts nights.
        Dim dte1 As Date = CDate(DateTimeMB1.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm"))
        ' A departure earlier than that anchor is pushed to one night after it before the count is
        ' taken.
        If dte1 > DateTimeMB2.Value Then
            m_blnIsFristRef = True
            DateTimeMB2.Value = dte1.AddDays(1)
            m_blnIsFristRef = False
        End If

        Dim lngDays As Integer = DateDiff(DateInterval.Day, dte1, DateTimeMB2.Value)
        ' A departure less than a full day after the anchor still counts as one night.
        If lngDays = 0 Then
            lngDays = 1
        End If
        m_blnIsFristRef = True
        TextBoxMB6.Text = Trim(lngDays.ToString)
        m_blnIsFristRef = False
        RefreshRoomTypeFree()

        Exit Sub
err_:
        Err.Clear()

    End Sub


    ''' <summary>
    ''' Edits the booked count and price of the selected room type. Writes go to the database only
    ''' for an order that already exists.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo err_

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                Dim strRoomType As String = Trim(ListView1.SelectedItems(0).Text)
                ' The total row cannot be edited.
                If strRoomType = "合计:" Then Exit Sub

                Dim blnUpdateFlag As Boolean = False

                ' Column layout: SubItems(2) holds the price and its Tag the over-count;
                ' SubItems(3) holds the free count and its Tag the total rooms; SubItems(4) holds
                ' the booked count.
                Dim fltRoomPrice As Double = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(2).Text)
                Dim intFreeRoomCount As Integer = main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(3).Text)
                Dim intRoomCount As Integer = main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(3).Tag)
                Dim intOverCount As Integer = main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(2).Tag)
                Dim intOldRoomCount As Integer = main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(4).Text)

                Dim frmobj As New frmBookSetRoomCount

                frmobj.m_fltRoomPrice = fltRoomPrice
                frmobj.m_intFreeRoomCount = intFreeRoomCount
                frmobj.m_intOverCount = intOverCount
                frmobj.m_intRoomCount = intOldRoomCount
                frmobj.m_strRoomType = Trim(strRoomType)

                ' When a default room number is set, the dialog is told to allow only a price
                ' change.
                If Trim(m_strDefRoomNo).Length > 0 Then
                    frmobj.m_blnIsOnlyModifyPrice = True
                Else
                    frmobj.m_blnIsOnlyModifyPrice = False
                End If

                frmobj.ShowDialog(Me)
                If frmobj.m_blnUpdateFlag = True Then
                    ' Only a real change of count or price marks the row as changed; cancelling or
                    ' leaving both values unchanged skips every write below.
                    If intOldRoomCount <> frmobj.m_intRoomCount Or fltRoomPrice <> frmobj.m_fltRoomPrice Then
                        intOldRoomCount = frmobj.m_intRoomCount
                        fltRoomPrice = frmobj.m_fltRoomPrice
                        blnUpdateFlag = True
                    End If
                End If
                frmobj.Dispose()
                frmobj = Nothing

                If blnUpdateFlag = True Then
                    ListView1.SelectedItems(0).SubItems(4).Text = Trim(intOldRoomCount.ToString)
                    ListView1.SelectedItems(0).SubItems(2).Text = Trim(fltRoomPrice.ToString)
                    ' Free rooms are recomputed from the total stored in the Tag; for example, a
                    ' total of 10 with 3 booked shows 7 free.
                    ListView1.SelectedItems(0).SubItems(3).Text = Trim((intRoomCount - intOldRoomCount).ToString)
                    RefreshBookRoomTypeSum()

                    ' A new order only updates the grid here; a saved order is written at once.
                    If m_blnNewFlag = False Then
                        ' A count of zero removes the room-type line from the order instead of
                        ' storing a zero.
                        If intOldRoomCount = 0 Then
                            sqlstr = "DELETE TR_Book_RoomType FROM TR_Book_RoomType a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.Room_Type='" & Replace(Trim(strRoomType), "'", "''") & "' AND b.Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
                        Else
                            ' Updates the line if it exists for this order under the current
                            ' chain, otherwise inserts it.
                            sqlstr = "IF EXISTS (SELECT a.ListNo FROM TR_Book_RoomType a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.Room_Type='" & Replace(Trim(strRoomType), "'", "''") & "' AND b.Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "')"
                            sqlstr += " UPDATE TR_Book_RoomType SET Room_Count=" & Trim(intOldRoomCount.ToString) & ",RoomPrice=" & Trim(fltRoomPrice.ToString) & " FROM TR_Book_RoomType a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.Room_Type='" & Replace(strRoomType, "'", "''") & "' AND b.Order_No='" & Replace(m_strOrderNo, "'", "''") & "'"
                            sqlstr += " ELSE INSERT INTO TR_Book_RoomType(Order_No,Room_Type,Room_Count,RoomPrice) VALUES ('" & Replace(Trim(m_strOrderNo), "'", "''") & "','" & Replace(Trim(strRoomType), "'", "''") & "'," & Trim(intOldRoomCount.ToString) & "," & Trim(fltRoomPrice.ToString) & ")"
                        End If
                        ' The follow-up updates run only if the first statement succeeded.
                        If RunCommSql(sqlstr, True, True, False) = True Then
                            ' BookCount is summed again from all room-type lines of the order, so
                            ' it matches the deletion, update or insert just made.
                            sqlstr = "UPDATE TR_Order_Inform SET BookCount=(SELECT SUM(Room_Count)AS SumCount FROM TR_Book_RoomType WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "') WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
                            RunCommSql(sqlstr, True, True, False)

                            ' The new price is applied to every room of this type already on the
                            ' order, then the room list is reloaded to show it.
                            sqlstr = "Update TR_Order_Room_List Set RoomPrice=" & Trim(fltRoomPrice.ToString) & " WHERE order_no='" & Replace(m_strOrderNo, "'", "''") & "' and room_type='" & Replace(strRoomType, "'", "''") & "'"
                            RunCommSql(sqlstr, True, True, False)
                            RefreshCheckInRoomList()

                            WriteUsedInform("保存预订房型:" & strRoomType & ",订房数:" & Trim(intOldRoomCount.ToString) & ",房价:" & Trim(fltRoomPrice.ToString) & ",单号:" & m_strOrderNo)
                        End If
                    End If

                    ' Marks the form as having changed the booking.
                    m_blnUpdateFlag = True
                End If

            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Treats the last grid row as the total row and fills its free and booked columns with the
    ''' sums over all rows above it. On an empty grid the index -1 raises an error, which the
    ''' handler absorbs, so nothing changes.
    ''' </summary>
    Private Sub RefreshBookRoomTypeSum()
        On Error GoTo err_
        Dim i As Integer

        Dim intCount As Integer = 0
        Dim intCheckOutCount As Integer = 0
        Dim ind_ As Integer

        '最后一个为合计
        ind_ = ListView1.Items.Count
        If ind_ > 0 Then
            ' The loop stops at Count-2 so the total row is not added into itself.
            For i = 0 To ind_ - 2
                intCount += main_ParamList.StringToLong(ListView1.Items(i).SubItems(3).Text)
                intCheckOutCount += main_ParamList.StringToLong(ListView1.Items(i).SubItems(4).Text)
            Next
        End If
        ListView1.Items(ind_ - 1).SubItems(3).Text = Trim(intCount.ToString)
        ListView1.Items(ind_ - 1).SubItems(4).Text = Trim(intCheckOutCount.ToString)

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo err_

        ' Double-click reuses Button3's handler only while that button is enabled, so a disabled
        ' button also blocks editing from the list.
        If Button3.Enabled = True Then
            Button3_Click(sender, e)
        End If

        Exit Sub
err_:
        Err.Clear()

    End Sub


    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        On Error GoTo err_

        If e.KeyCode = Keys.Enter Then
            If Button3.Enabled = True Then
                Button3_Click(sender, e)
            End If
        End If

        Exit Sub
err_:
        Err.Clear()

    End Sub

    Private Sub SuperTabControl1_SelectedTabChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        On Error GoTo err_

        ' Tab 0 loads the room list only for a saved order, and only while it has not been loaded
        ' yet.
        If SuperTabControl1.SelectedTabIndex = 0 Then
            If m_blnNewFlag = False Then
                If m_blnIsRefreshRoomList = False Then
                    RefreshCheckInRoomList()
                End If
            End If

            ' In read-only mode the edit buttons keep whatever visibility they already had.
            If m_blnReadOnlyFlag = False Then
                ButtonR2.Visible = True
                ButtonR3.Visible = True
                ButtonR4.Visible = True
                ButtonR5.Visible = True
                ButtonR6.Visible = True
            End If

            ButtonX1.Visible = False
            SuperTabControl1.Width = 788
        ElseIf SuperTabControl1.SelectedTabIndex = 1 Then
            ' Tab 1 loads the room list even for a new order, and shows ButtonX1 but hides
            ' ButtonR4.
            If m_blnIsRefreshRoomList = False Then
                RefreshCheckInRoomList()
            End If

            If m_blnReadOnlyFlag = False Then
                ButtonR2.Visible = True
                ButtonR3.Visible = True
                ButtonR4.Visible = False
                ButtonR5.Visible = True
                ButtonR6.Visible = True
                ButtonX1.Visible = True
            End If

            SuperTabControl1.Width = 788
        ElseIf SuperTabControl1.SelectedTabIndex = 2 Then
            ' Tab 2 loads the consumption list once for a saved order, hides every edit button and
            ' widens the tab control.
            If m_blnNewFlag = False Then
                If m_blnIsRefreshConsume = False Then
                    RefreshConsumeList()
                End If
            End If

            ButtonR2.Visible = False
            ButtonR3.Visible = False
            ButtonR4.Visible = False
            ButtonR5.Visible = False
            ButtonR6.Visible = False
            ButtonX1.Visible = False
            SuperTabControl1.Width = 886
        End If

        Exit Sub
err_:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Reloads the order's rooms into two lists: rooms in state 0 go to ListViewA1 and all others
    ''' to ListViewA2. It also counts the rooms per state for the labels.
    ''' </summary>
    Private Sub RefreshCheckInRoomList()
        On Error GoTo err_

        ' The labels are reset first, so a failed load leaves them without stale counts.
        LabelR2.Text = "预排:"
        LabelR3.Text = "预订:"
        LabelR4.Text = "接待:"

        Dim blnPreFlag As Boolean
        Dim dte1 As Date
        Dim intCount As Integer
        Dim intPreEntryCount As Integer = 0
        Dim intIntentCount As Integer = 0
        Dim intCheckInCount As Integer = 0
        Dim litem As ListViewItem

        Dim ind_, ind1_ As Integer
        intCount = 0
        ind_ = 0
        ind1_ = 0
        ' Selected positions are remembered so the same positions can be selected again after the
        ' reload.
        If ListViewA1.SelectedItems.Count > 0 Then
            ind_ = ListViewA1.SelectedItems(0).Index
        End If
        If ListViewA2.SelectedItems.Count > 0 Then
            ind1_ = ListViewA2.SelectedItems(0).Index
        End If
        ListViewA1.Items.Clear()
        ListViewA2.Items.Clear()

        sqlstr = "SELECT ListNo,Room_No,Room_Type,RoomPrice,Room_BillState,SelectRoomTime,Cancel_Date,Sited_Days,Sited_LongFlag,"
        sqlstr += "Sited_TimeFlag,Sited_FreeFlag,Man_Name,IsMainRoom FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        sqlstr += " ORDER BY Room_No ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    ' Converts the row count into the last index for the loop.
                    intCount -= 1
                    For i As Integer = 0 To intCount
                        litem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i)("Room_No")) = False Then
                            litem.Text = Trim(mds.Tables(0).Rows(i)("Room_No"))
                        Else
                            litem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_Name")) = False Then
                            litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Man_Name")))
                        Else
                            litem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("SelectRoomTime")) = False Then
                            dte1 = mds.Tables(0).Rows(i)("SelectRoomTime")
                            litem.SubItems.Add(dte1.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            litem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Cancel_Date")) = False Then
                            dte1 = mds.Tables(0).Rows(i)("Cancel_Date")
                            litem.SubItems.Add(dte1.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            litem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Sited_Days")) = False Then
                            litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Sited_Days").ToString))
                        Else
                            litem.SubItems.Add(" ")
                        End If
                        Dim strStateName As String = " "

                        blnPreFlag = False
                        If IsDBNull(mds.Tables(0).Rows(i)("Room_BillState")) = False Then
                            ' State 0 is counted as pre-arranged and sent to ListViewA1. State 1
                            ' is counted as booked, and states 2 and 3 are both counted as
                            ' received, with state 3 drawn in blue. State 4 and any other value
                            ' add to no count.
                            Select Case mds.Tables(0).Rows(i)("Room_BillState")
                                Case 0
                                    strStateName = "预排"
                                    intPreEntryCount += 1
                                    blnPreFlag = True
                                Case 1
                                    strStateName = "预订"
                                    intIntentCount += 1
                                Case 2
                                    strStateName = "入住"
                                    intCheckInCount += 1
                                Case 3
                                    strStateName = "退房"
                                    intCheckInCount += 1
                                    litem.ForeColor = Color.Blue
                                    litem.UseItemStyleForSubItems = True
                                Case 4
                                    strStateName = "取消"
                            End Select
                        End If
                        'Room_BillState
                        litem.SubItems.Add(strStateName)

                        If IsDBNull(mds.Tables(0).Rows(i)("RoomPrice")) = False Then
                            litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("RoomPrice").ToString))
                        Else
                            litem.SubItems.Add(" ")
                        End If

                        ' Later flags override earlier ones, so the free flag beats the hourly
                        ' flag, which beats long stay; daily rent is the default.
                        Dim StrName As String = "日租"
                        If IsDBNull(mds.Tables(0).Rows(i)("Sited_LongFlag")) = False Then
                            If mds.Tables(0).Rows(i)("Sited_LongFlag") > 0 Then
                                StrName = "长包"
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Sited_TimeFlag")) = False Then
                            If mds.Tables(0).Rows(i)("Sited_TimeFlag") > 0 Then
                                StrName = "钟点"
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Sited_FreeFlag")) = False Then
                            If mds.Tables(0).Rows(i)("Sited_FreeFlag") > 0 Then
                                StrName = "免费"
                            End If
                        End If
                        litem.SubItems.Add(StrName)

                        If IsDBNull(mds.Tables(0).Rows(i)("Room_Type")) = False Then
                            litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Room_Type")))
                        Else
                            litem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("IsMainRoom")) = False Then
                            If mds.Tables(0).Rows(i)("IsMainRoom") > 0 Then
                                ' Image 0 marks the main room of the order.
                                litem.ImageIndex = 0
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("ListNo")) = False Then
                            ' The Tag carries ListNo so other handlers can locate the row, with
                            ' "0" when it is null.
                            litem.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            litem.Tag = "0"
                        End If
                        If blnPreFlag = True Then
                            ListViewA1.Items.Add(litem)
                        Else
                            ListViewA2.Items.Add(litem)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The old position is selected again only if it still exists; when nothing was selected
        ' before, index 0 selects the first item.
        If ListViewA1.Items.Count > ind_ Then
            ListViewA1.Items(ind_).Selected = True
        End If
        If ListViewA2.Items.Count > ind1_ Then
            ListViewA2.Items(ind1_).Selected = True
        End If

        LabelR2.Text = "预排:" & Trim(intPreEntryCount.ToString)
        LabelR3.Text = "预订:" & Trim(intIntentCount.ToString)
        LabelR4.Text = "接待:" & Trim(intCheckInCount.ToString)

        ' While this is true, the tab handlers skip reloading the room list.
        m_blnIsRefreshRoomList = True

        Exit Sub
err_:
        Err.Clear()
    End Sub

End Class
