' Draws a grid of 35 day tiles for one meeting room, starting on the Sunday of the week picked in
' DateTime1, and opens the order editor from that grid. InitMeetSuitInform lays the tiles out in
' rows of seven and numbers them. Choosing a room in ListView0 runs RefreshSelRoomMeeting, which
' calls RefreshRateItem to date the tiles through RefreshItemSuitDay, query that room's bookings
' and place each one on the tile that GetSelMeetingItem finds by date. Double-clicking one of a
' tile's three slots edits the booked order or creates a new one, and after a saved change the
' view on the current tab is reloaded. Query text and results pass through the shared sqlstr and
' mds fields, and most routines clear any error through On Error GoTo L0 and return quietly;
' ReSetAllToOK separately cancels open orders that have been stale for more than 10 days.
Partial Public Class frmMeetintBill
    Inherits DevComponents.DotNetBar.OfficeForm
    '-------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------
#Region " Windows 窗体设计器生成的代码 "

    '-------------------------------------------------------------------------------------------
#End Region
    ''' <summary>
    ''' Double-clicking a row in ListView1 or ListView2 acts like pressing ButtonX4, but only while
    ''' that button is enabled, so the shortcut never runs an action the button currently forbids.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick, ListView2.DoubleClick
        If Me.ButtonX4.Enabled Then
            Me.ButtonX4_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Opens frmMeetingOrderEdit modally in new-order mode, prefilled with the trimmed room, the
    ''' day and the run slot (0, 1 or 2 from the tile handlers). It returns True only when the
    ''' dialog sets m_blnUpdateFlag and the follow-up refresh finishes; an error jumps to L0, is
    ''' cleared, and the function returns whatever result was set by then.
    ''' </summary>
    Private Function CreateNewMeetingOrder(ByVal p_strRoomNo As String, ByVal p_datDay As Date, ByVal p_intRuns As Integer) As Boolean
        On Error GoTo L0
        ' Set first, so that a dialog closed without changes, or an early error, leaves the result
        ' False.
        CreateNewMeetingOrder = False
        Dim l_objfrmMeetingOrderEdit As New frmMeetingOrderEdit
        l_objfrmMeetingOrderEdit.m_blnIsNewFlag = True
        l_objfrmMeetingOrderEdit.m_intDefRuns = p_intRuns
        l_objfrmMeetingOrderEdit.m_datDefDate = p_datDay
        l_objfrmMeetingOrderEdit.m_strDefRoomNo = Trim(p_strRoomNo)
        l_objfrmMeetingOrderEdit.m_strOrderNo = ""
        ' ShowDialog blocks until the editor closes, so m_blnUpdateFlag is read only after the
        ' user has finished with it.
        l_objfrmMeetingOrderEdit.ShowDialog()
        If l_objfrmMeetingOrderEdit.m_blnUpdateFlag Then
            ' Reloads whichever view is on screen: tab 1 through RefreshOrderAll, tab 2 through
            ' RefreshOrderMain, and any other tab, 0 included, redraws the room grid through
            ' RefreshSelRoomMeeting.
            Select Case Me.SuperTabControl1.SelectedTabIndex
                Case 1
                    Call RefreshOrderAll()
                Case 2
                    Call RefreshOrderMain()
                Case Else
                    Call RefreshSelRoomMeeting()
            End Select
            CreateNewMeetingOrder = True
        End If
        l_objfrmMeetingOrderEdit.Dispose()
        l_objfrmMeetingOrderEdit = Nothing
        Exit Function
L0:
        Err.Clear()
    End Function
    '------------------------------------------------------------------------------------------
    Private Function ModifyMeetingOrder(ByVal p_strOrderNo As String) As Boolean
        ' Same flow as CreateNewMeetingOrder, but in edit mode: only the order number is handed to
        ' the editor, and the refresh and result rules are identical.
        On Error GoTo L0
        Dim l_objfrmMeetingOrderEdit As frmMeetingOrderEdit
        ModifyMeetingOrder = False
        l_objfrmMeetingOrderEdit = New frmMeetingOrderEdit
        l_objfrmMeetingOrderEdit.m_blnIsNewFlag = False
        l_objfrmMeetingOrderEdit.m_strOrderNo = p_strOrderNo
        l_objfrmMeetingOrderEdit.ShowDialog()
        If l_objfrmMeetingOrderEdit.m_blnUpdateFlag Then
            Select Case Me.SuperTabControl1.SelectedTabIndex
                Case 1
                    Call RefreshOrderAll()
                Case 2
                    Call RefreshOrderMain()
                Case Else
                    Call RefreshSelRoomMeeting()
            End Select
            ModifyMeetingOrder = True
        End If
        l_objfrmMeetingOrderEdit.Dispose()
        l_objfrmMeetingOrderEdit = Nothing
        Exit Function
L0:
        Err.Clear()
    End Function
    '-------------------------------------------------------------------------
    Private Sub InitMeetSuitInform()
        On Error GoTo L0
        ' First-time setup: laying out the tiles with True assigns each tile its ID and clears it.
        Call RefreshMeetItemSize(True)
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Arranges the controls in MeetPanle in rows of seven equal-width tiles under seven header
    ''' labels, all sized from PanelTitle. With p_blnIsFrist True each tile gets its ID, is cleared,
    ''' and stays hidden until RefreshItemSuitDay shows it; otherwise tiles are disabled and shown.
    ''' </summary>
    Private Sub RefreshMeetItemSize(ByVal p_blnIsFrist As Boolean)
        On Error GoTo L0
        Dim l_intL As Integer
        Dim l_intT As Integer
        Dim l_intRowH As Integer
        Dim l_Temp As Integer
        Dim l_Cols As Integer
        Dim l_meetItem As MeetItem
        Dim l_WLen As Integer
        Dim i As Integer
        ' Panel height fits four tile rows, each with the same 4-pixel gap used when stepping rows
        ' below.
        Me.MeetPanle.Height = (Me.MeetItem1.Height + 4) * 4
        Me.PanelTitle.Visible = False
        l_intRowH = Me.MeetItem1.Height
        ' Column width is the title width less a 20-pixel margin, split into seven, less 3 for the
        ' gap; for example, a 720-pixel PanelTitle gives 700 / 7 - 3 = 97, and CInt rounds the
        ' Double result.
        l_WLen = CInt((PanelTitle.Width - 20) / 7 - 3)
        Me.LabelT1.Width = l_WLen
        Me.LabelT2.Width = l_WLen
        Me.LabelT3.Width = l_WLen
        Me.LabelT4.Width = l_WLen
        Me.LabelT5.Width = l_WLen
        Me.LabelT6.Width = l_WLen
        Me.LabelT7.Width = l_WLen
        ' Each header label starts 2 pixels after the previous one ends, the same horizontal step
        ' the tiles use, so the headers line up with the columns.
        Me.LabelT2.Left = Me.LabelT1.Left + Me.LabelT1.Width + 2
        Me.LabelT3.Left = Me.LabelT2.Left + Me.LabelT2.Width + 2
        Me.LabelT4.Left = Me.LabelT3.Left + Me.LabelT3.Width + 2
        Me.LabelT5.Left = Me.LabelT4.Left + Me.LabelT4.Width + 2
        Me.LabelT6.Left = Me.LabelT5.Left + Me.LabelT5.Width + 2
        Me.LabelT7.Left = Me.LabelT6.Left + Me.LabelT6.Width + 2
        Me.PanelTitle.Visible = True
        l_intL = 3
        l_intT = 1
        l_Temp = 0
        l_Cols = Me.MeetPanle.Controls.Count
        ' The panel is hidden while tiles move so it does not redraw after every change; it is
        ' shown again once layout is done.
        Me.MeetPanle.Visible = False
        For i = 0 To l_Cols - 1
            l_meetItem = Me.MeetPanle.Controls(i)
            l_meetItem.Visible = False
            l_meetItem.Left = l_intL
            l_meetItem.Top = l_intT
            l_meetItem.Width = l_WLen
            l_meetItem.Height = l_intRowH
            If p_blnIsFrist Then
                ' The MyDoubleClick handlers use m_intItemID to index MeetPanle.Controls, so this
                ' ID must stay equal to the tile's position in that collection.
                l_meetItem.m_intItemID = i
                l_meetItem.ClearItem()
            Else
                l_meetItem.Enabled = False
                l_meetItem.Visible = True
            End If
            ' l_Temp counts tiles in the current row; after the seventh, the next tile returns to
            ' left 3 and moves down one row height plus 4. For example, tile index 7 lands at left
            ' 3, top 1 + rowH + 4.
            l_Temp = l_Temp + 1
            If l_Temp < 7 Then
                l_intL = l_intL + l_WLen + 2
            Else
                l_Temp = 0
                l_intL = 3
                l_intT = l_intT + l_intRowH + 4
            End If
        Next i
        Me.MeetPanle.Visible = True
        Exit Sub
L0:
        Err.Clear()
    End Sub
    '--------------------------------------------------------------------------
    Private Sub RefreshItemSuitDay(ByVal p_datStartDay As Date, ByVal p_strRoomNo As String)
        ' Dates the 35 tiles so the grid begins on the Sunday of p_datStartDay's week. DayOfWeek
        ' counts Sunday as 0, so a Wednesday start (3) fills tiles 2, 1 and 0 backwards with
        ' Tuesday to Sunday and fills tiles 3 to 34 with the start day and the 31 days after it.
        ' Earlier tiles get False as the last argument and the rest get True, and the indexes up
        ' to 34 need at least 35 controls in the panel.
        On Error GoTo L0
        Dim l_intItemLen As Integer
        Dim l_datDay As Date
        Dim l_meetItem As MeetItem
        Dim l_intWeek As Integer
        Dim i As Integer
        l_intWeek = p_datStartDay.DayOfWeek
        l_intItemLen = 7 * 4 + l_intWeek
        l_datDay = p_datStartDay
        For i = l_intWeek - 1 To 0 Step -1
            l_meetItem = Me.MeetPanle.Controls(i)
            ' The date steps back before use, so tile l_intWeek - 1 holds the day before the
            ' start.
            l_datDay = l_datDay.AddDays(-1)
            l_meetItem.RefreshItemDay(l_datDay, p_strRoomNo, False)
            l_meetItem.Visible = True
        Next
        l_datDay = p_datStartDay
        For i = l_intWeek To 34
            l_meetItem = Me.MeetPanle.Controls(i)
            l_meetItem.RefreshItemDay(l_datDay, p_strRoomNo, True)
            ' The date advances after the refresh, so tile l_intWeek holds the start day itself.
            l_datDay = l_datDay.AddDays(1)
            l_meetItem.Visible = True
        Next
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Redraws the grid for one room. It re-dates the tiles, loads that room's bookings for the
    ''' current chain with Order_State below 3, from the start date to the last tile's date, and
    ''' writes each booking onto the tile with the matching date.
    ''' </summary>
    Private Sub RefreshRateItem(ByVal p_strRoomNo As String)
        On Error GoTo L0
        Dim l_datStartDay As Date
        Dim l_datEndDay As Date
        Dim l_intTrayCount As Integer
        Dim l_intWeek As Integer
        Dim l_intMeetR As Integer
        Dim l_Runs As Integer
        Dim l_OrderState As Integer
        Dim l_datEatDay As Date
        Dim l_strListNO As Long
        Dim ll_Item As MeetItem
        Dim l_Str1 As String
        Dim l_Str2 As String
        Dim l_Str3 As String
        Dim i As Integer
        ' .Date drops the picker's time part, so tile dates are midnight values, which
        ' GetSelMeetingItem later compares for exact equality.
        l_datStartDay = Me.DateTime1.Value.Date
        Call RefreshItemSuitDay(l_datStartDay, p_strRoomNo)
        l_intWeek = l_datStartDay.DayOfWeek
        ' The end day is the last tile's day, start + 34 - DayOfWeek; a Monday start (1) ends 33
        ' days later. The query
        ' begins at the start day, so it fetches no bookings for the tiles before it.
        l_datEndDay = l_datStartDay.AddDays(34 - l_intWeek)
        sqlstr = "SELECT a.ListNo,a.OrderNo,a.MT_Day,a.MT_Runs,b.GuestName,b.MT_Title,b.Order_State FROM MT_Order_Room_List a,MT_Order_Inform b "
        ' Single quotes in the chain and room numbers are doubled so each value stays inside its
        ' SQL string literal; dates are written as yyyy-MM-dd text.
        sqlstr = sqlstr & " WHERE a.OrderNo=b.OrderNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And a.MT_Day>='" & l_datStartDay.ToString("yyyy-MM-dd")
        sqlstr = sqlstr & "' And a.MT_Day<='" & l_datEndDay.ToString("yyyy-MM-dd") & "' And b.Order_State<3 And a.Room_No='" & Replace(p_strRoomNo, "'", "''") & "'"
        ' Sorting by day, then run, then ListNo descending fixes the order in which RefreshText
        ' receives rows that share a day and run.
        sqlstr = sqlstr & " Order By a.MT_Day ASC,a.MT_Runs ASC,a.ListNo DESC"
        ' mds is a shared field, so its previous contents are cleared before the new result
        ' replaces it.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    l_intTrayCount = mds.Tables(0).Rows.Count
                    For i = 0 To l_intTrayCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            l_strListNO = CType(mds.Tables(0).Rows(i).Item("ListNo"), Long)
                        Else
                            l_strListNO = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MT_Runs")) Then
                            l_Runs = CType(mds.Tables(0).Rows(i).Item("MT_Runs"), Integer)
                        Else
                            l_Runs = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MT_Day")) Then
                            l_datEatDay = CType(mds.Tables(0).Rows(i).Item("MT_Day"), Date)
                        Else
                            ' A missing MT_Day becomes 2001-01-01, which matches a tile only if
                            ' the grid covers that day; otherwise the row is skipped below.
                            l_datEatDay = CType("2001-01-01", Date)
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("GuestName")) Then
                            l_Str1 = Trim(CType(mds.Tables(0).Rows(i).Item("GuestName"), String))
                        Else
                            l_Str1 = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MT_Title")) Then
                            l_Str2 = Trim(CType(mds.Tables(0).Rows(i).Item("MT_Title"), String))
                        Else
                            l_Str2 = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("OrderNo")) Then
                            l_Str3 = Trim(CType(mds.Tables(0).Rows(i).Item("OrderNo"), String))
                        Else
                            l_Str3 = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_State")) Then
                            l_OrderState = CType(mds.Tables(0).Rows(i).Item("Order_State"), Integer)
                        Else
                            l_OrderState = 0
                        End If
                        ' GetSelMeetingItem returns a 1-based position, so 0 means no tile has
                        ' this date and the row is dropped; any other value minus 1 is the control
                        ' index.
                        l_intMeetR = Me.GetSelMeetingItem(l_datEatDay)
                        If l_intMeetR > 0 Then
                            ll_Item = MeetPanle.Controls(l_intMeetR - 1)
                            ll_Item.RefreshText(l_Runs, l_strListNO, l_Str1, l_Str2, l_Str3, l_OrderState)
                        End If
                    Next
                End If
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Searches MeetPanle in order for the first tile whose m_datDate equals p_datDay exactly, time
    ''' included, and returns its index plus one; 0 means no match or an error. For example, a match
    ''' at control index 4 returns 5.
    ''' </summary>
    Private Function GetSelMeetingItem(ByVal p_datDay As Date) As Integer
        On Error GoTo L0
        Dim l_Count As Integer
        Dim l_Item As MeetItem
        Dim i As Integer
        GetSelMeetingItem = 0
        l_Count = Me.MeetPanle.Controls.Count
        If l_Count > 0 Then
            For i = 0 To l_Count - 1
                l_Item = MeetPanle.Controls(i)
                If l_Item.m_datDate = p_datDay Then
                    Return i + 1
                End If
            Next
        End If
        Exit Function
L0:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Handles the first slot (run 0) of any tile. The sender's m_intItemID leads back to the tile,
    ''' and the order number in slot 0 decides between editing and creating.
    ''' </summary>
    Private Sub MeetItem1_MyDoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeetItem1.MyDoubleClick1, MeetItem15.MyDoubleClick1, MeetItem16.MyDoubleClick1, MeetItem17.MyDoubleClick1, MeetItem18.MyDoubleClick1, MeetItem19.MyDoubleClick1, MeetItem20.MyDoubleClick1, MeetItem21.MyDoubleClick1, MeetItem14.MyDoubleClick1, MeetItem11.MyDoubleClick1, MeetItem12.MyDoubleClick1, MeetItem13.MyDoubleClick1, MeetItem10.MyDoubleClick1, MeetItem9.MyDoubleClick1, MeetItem8.MyDoubleClick1, MeetItem7.MyDoubleClick1, MeetItem6.MyDoubleClick1, MeetItem5.MyDoubleClick1, MeetItem4.MyDoubleClick1, MeetItem3.MyDoubleClick1, MeetItem2.MyDoubleClick1, MeetItem22.MyDoubleClick1, MeetItem23.MyDoubleClick1, MeetItem24.MyDoubleClick1, MeetItem25.MyDoubleClick1, MeetItem26.MyDoubleClick1, MeetItem27.MyDoubleClick1, MeetItem28.MyDoubleClick1, MeetItem29.MyDoubleClick1, MeetItem30.MyDoubleClick1, MeetItem31.MyDoubleClick1, MeetItem32.MyDoubleClick1, MeetItem33.MyDoubleClick1, MeetItem34.MyDoubleClick1, MeetItem35.MyDoubleClick1
        On Error GoTo L0
        Dim l_intIDX As Integer
        Dim l_Item As MeetItem
        Dim l_strOrderNo As String
        Dim l_strRoomNo As String
        Dim l_datDay As Date
        Dim l_intRuns As Integer
        l_intIDX = sender.m_intItemID
        l_Item = Me.MeetPanle.Controls(l_intIDX)
        l_strOrderNo = Trim(l_Item.m_strOrderNo(0))
        l_strRoomNo = Trim(l_Item.m_strRoomNo)
        l_datDay = l_Item.m_datDate
        l_intRuns = 0
        ' The length test is the only check for a booking: more than 10 characters opens that
        ' order, while anything shorter, such as an empty slot with length 0, starts a new order
        ' for the tile's room and date.
        If l_strOrderNo.Length > 10 Then
            Call ModifyMeetingOrder(l_strOrderNo)
        Else
            Call CreateNewMeetingOrder(l_strRoomNo, l_datDay, l_intRuns)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Same as the first-slot handler, but it reads slot 1 of m_strOrderNo and creates new bookings
    ''' in run 1.
    ''' </summary>
    Private Sub MeetItem1_MyDoubleClick2(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeetItem1.MyDoubleClick2, MeetItem15.MyDoubleClick2, MeetItem16.MyDoubleClick2, MeetItem17.MyDoubleClick2, MeetItem18.MyDoubleClick2, MeetItem19.MyDoubleClick2, MeetItem20.MyDoubleClick2, MeetItem21.MyDoubleClick2, MeetItem14.MyDoubleClick2, MeetItem11.MyDoubleClick2, MeetItem12.MyDoubleClick2, MeetItem13.MyDoubleClick2, MeetItem10.MyDoubleClick2, MeetItem9.MyDoubleClick2, MeetItem8.MyDoubleClick2, MeetItem7.MyDoubleClick2, MeetItem6.MyDoubleClick2, MeetItem5.MyDoubleClick2, MeetItem4.MyDoubleClick2, MeetItem3.MyDoubleClick2, MeetItem2.MyDoubleClick2, MeetItem22.MyDoubleClick2, MeetItem23.MyDoubleClick2, MeetItem24.MyDoubleClick2, MeetItem25.MyDoubleClick2, MeetItem26.MyDoubleClick2, MeetItem27.MyDoubleClick2, MeetItem28.MyDoubleClick2, MeetItem29.MyDoubleClick2, MeetItem30.MyDoubleClick2, MeetItem31.MyDoubleClick2, MeetItem32.MyDoubleClick2, MeetItem33.MyDoubleClick2, MeetItem34.MyDoubleClick2, MeetItem35.MyDoubleClick2
        On Error GoTo L0
        Dim l_intIDX As Integer
        Dim l_Item As MeetItem
        Dim l_strOrderNo As String
        Dim l_strRoomNo As String
        Dim l_datDay As Date
        Dim l_intRuns As Integer
        l_intIDX = sender.m_intItemID
        l_Item = Me.MeetPanle.Controls(l_intIDX)
        l_strOrderNo = Trim(l_Item.m_strOrderNo(1))
        l_strRoomNo = Trim(l_Item.m_strRoomNo)
        l_datDay = l_Item.m_datDate
        l_intRuns = 1
        If l_strOrderNo.Length > 10 Then
            Call ModifyMeetingOrder(l_strOrderNo)
        Else
            Call CreateNewMeetingOrder(l_strRoomNo, l_datDay, l_intRuns)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Same as the first-slot handler, for slot 2 and run 2.
    ''' </summary>
    Private Sub MeetItem1_MyDoubleClick3(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeetItem1.MyDoubleClick3, MeetItem15.MyDoubleClick3, MeetItem16.MyDoubleClick3, MeetItem17.MyDoubleClick3, MeetItem18.MyDoubleClick3, MeetItem19.MyDoubleClick3, MeetItem20.MyDoubleClick3, MeetItem21.MyDoubleClick3, MeetItem14.MyDoubleClick3, MeetItem11.MyDoubleClick3, MeetItem12.MyDoubleClick3, MeetItem13.MyDoubleClick3, MeetItem10.MyDoubleClick3, MeetItem9.MyDoubleClick3, MeetItem8.MyDoubleClick3, MeetItem7.MyDoubleClick3, MeetItem6.MyDoubleClick3, MeetItem5.MyDoubleClick3, MeetItem4.MyDoubleClick3, MeetItem3.MyDoubleClick3, MeetItem2.MyDoubleClick3, MeetItem22.MyDoubleClick3, MeetItem23.MyDoubleClick3, MeetItem24.MyDoubleClick3, MeetItem25.MyDoubleClick3, MeetItem26.MyDoubleClick3, MeetItem27.MyDoubleClick3, MeetItem28.MyDoubleClick3, MeetItem29.MyDoubleClick3, MeetItem30.MyDoubleClick3, MeetItem31.MyDoubleClick3, MeetItem32.MyDoubleClick3, MeetItem33.MyDoubleClick3, MeetItem34.MyDoubleClick3, MeetItem35.MyDoubleClick3
        On Error GoTo L0
        Dim l_intIDX As Integer
        Dim l_Item As MeetItem
        Dim l_strOrderNo As String
        Dim l_strRoomNo As String
        Dim l_datDay As Date
        Dim l_intRuns As Integer
        l_intIDX = sender.m_intItemID
        l_Item = Me.MeetPanle.Controls(l_intIDX)
        l_strOrderNo = Trim(l_Item.m_strOrderNo(2))
        l_strRoomNo = Trim(l_Item.m_strRoomNo)
        l_datDay = l_Item.m_datDate
        l_intRuns = 2
        If l_strOrderNo.Length > 10 Then
            Call ModifyMeetingOrder(l_strOrderNo)
        Else
            Call CreateNewMeetingOrder(l_strRoomNo, l_datDay, l_intRuns)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ListView0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView0.SelectedIndexChanged
        On Error GoTo L0
        ' While m_blnIsFristRef is True, selection changes are ignored and no query runs.
        If m_blnIsFristRef Then Exit Sub
        Call RefreshSelRoomMeeting()
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Loads the grid for the first selected room in ListView0, whose Tag holds the room number;
    ''' nothing happens when the list is empty or nothing is selected. A wait indicator with a
    ''' connecting-please-wait message covers the database call.
    ''' </summary>
    Private Sub RefreshSelRoomMeeting()
        On Error GoTo L0
        If Me.ListView0.Items.Count > 0 Then
            If Me.ListView0.SelectedItems.Count > 0 Then
                Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
                Call Me.RefreshRateItem(Trim(Me.ListView0.SelectedItems(0).Tag))
                Call UcWaiterFor1.CloseWaitFor()
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Cancels stale open orders in the current chain, meaning those with Order_State below 2 whose
    ''' MT_EndDay and MadeTime are both more than 10 days before the server's current time.
    ''' </summary>
    Private Sub ReSetAllToOK()
        On Error GoTo L0
        ' The remark text is put in front of the existing remarks; IsNull turns a null Remarks
        ' into an empty string so the concatenation does not become null.
        sqlstr = "Update MT_Order_Inform Set Remarks='过期10填未处理取消,' + IsNull(Remarks,'') Where Order_State<2 And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " And MT_EndDay<DateAdd(day,-10,GetDate()) And MadeTime<DateAdd(day,-10,GetDate())"
        Call RunCommSql(sqlstr, True, False, False)
        ' This update must run second. It sets Order_State to 3, which takes the rows out of the
        ' Order_State<2 filter, so running it first would leave the remark update matching
        ' nothing. State 3 also falls outside RefreshRateItem's Order_State<3 filter, so these
        ' orders drop off the grid.
        sqlstr = "Update MT_Order_Inform Set Order_State=3 Where Order_State<2 And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " And MT_EndDay<DateAdd(day,-10,GetDate()) And MadeTime<DateAdd(day,-10,GetDate())"
        Call RunCommSql(sqlstr, True, False, False)
        Exit Sub
L0:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------------
End Class
