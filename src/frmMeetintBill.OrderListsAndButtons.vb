' Loads meeting bookings into one of three tabs and lets the user reprint or edit the selected
' order. ListView1 holds one row per booked room session and ListView2 one row per order. Both
' lists are filled from the shared date pickers, status combo and search box, through the shared
' sqlstr and mds fields. The m_blnHaveRef array records per tab whether its data is current, so a
' tab change reloads only stale tabs and ButtonX1 marks every tab stale before reloading the
' visible one. The print and modify buttons then act on whichever list the current tab shows.
Partial Public Class frmMeetintBill
    Inherits DevComponents.DotNetBar.OfficeForm

    '刷新所有预订
    Private Sub RefreshOrderAll()
        ' Fills ListView1 with one row per booked room session (order joined to its room list),
        ' filtered by the shared date range, status combo and search box. Any runtime error jumps
        ' to Err_, which closes the wait panel and shows the error message. The list may then be partly
        ' filled, and m_blnHaveRef(1) stays False so the next visit to the tab reloads it.
        On Error GoTo Err_

        ' The wait panel opens before the list is cleared, and both the normal exit and the Err_
        ' path close it.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        Const m_intWidth As Integer = 20
        Dim m_lngHaveSelID As Integer = 0
        Dim m_dtmValue As Date
        Dim m_strReportTitle As String
        Dim m_strState As String
        Dim m_strRoomNo As String
        Dim m_strRoomName As String

        ' Only the index of the first selected row is remembered, not its order number, so after a
        ' reload the row at the same position is selected even if the data moved.
        If Me.ListView1.SelectedItems.Count > 0 Then
            m_lngHaveSelID = ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()

        Dim m_Item As ListViewItem
        Dim i As Integer
        Dim x As Integer

        ' The status combo's "all" entry becomes an empty string, which matches no Case below, so
        ' no Order_State filter is added.
        m_strReportTitle = Trim(Me.ComboBox1.Text)
        If m_strReportTitle = "<所有>" Then
            m_strReportTitle = ""
        End If

        ' Joins each order to its room-list rows, so an order with three booked sessions yields
        ' three list rows.
        sqlstr = "SELECT a.OrderNo,a.MT_Date,b.Room_No,b.Room_Name,a.Order_State,b.MT_Day,b.MT_Runs,a.GuestName,a.MT_Title,a.LinkMan,a.LinkTelNo,a.Remarks,a.MadeTime,a.MadeMan"
        sqlstr = sqlstr & " FROM MT_Order_Inform a,MT_Order_Room_List b WHERE b.OrderNo=a.OrderNo And a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' The lower bound has no time and so starts at midnight, while the upper bound gets "
        ' 23:59:59" appended. With both pickers on the same day, every session on that day is
        ' included, whatever its time part.
        sqlstr = sqlstr & " And b.MT_Day>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.MT_Day<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        Select Case m_strReportTitle
            Case "预订和接待"
                ' State codes are 0 booked, 1 in reception, 2 done and 3 cancelled (matching the
                ' labels decoded below), so "<2" keeps both 0 and 1.
                sqlstr = sqlstr & " And a.Order_State<2"
            Case "预订"
                sqlstr = sqlstr & " And a.Order_State=0"
            Case "接待"
                sqlstr = sqlstr & " And a.Order_State=1"
            Case "完成"
                sqlstr = sqlstr & " And a.Order_State=2"
            Case "取消"
                sqlstr = sqlstr & " And a.Order_State=3"
        End Select

        m_strReportTitle = Trim(Me.TextBox1.Text)
        If m_strReportTitle.Length > 0 Then
            ' Single quotes are doubled so they stay inside the SQL string literal: O'Neil becomes
            ' O''Neil and is compared as O'Neil.
            m_strReportTitle = Replace(m_strReportTitle, "'", "''")
            ' Order number, room number and room name must match exactly, while guest, title,
            ' contact, phone and remarks match any substring.
            sqlstr = sqlstr & " And (a.OrderNo='" & m_strReportTitle & "' Or b.Room_No='" & m_strReportTitle & "' Or a.GuestName Like '%" & m_strReportTitle & "%' Or a.MT_Title Like '%" & m_strReportTitle & "%' Or a.LinkMan Like '%" & m_strReportTitle & "%' Or a.LinkTelNo Like '%" & m_strReportTitle & "%' Or a.Remarks Like '%" & m_strReportTitle & "%' Or b.Room_Name='" & m_strReportTitle & "')"
        End If

        ' Sorting by order, then day, then session keeps every session of one order together in
        ' time order.
        sqlstr = sqlstr & " Order By a.OrderNo,b.MT_Day,b.MT_Runs ASC"

        ' A Nothing result or a dataset without tables leaves the list empty without raising an
        ' error.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    ' The row count becomes the last index, so five rows loop x from 0 to 4.
                    i = i - 1
                    For x = 0 To i

                        m_Item = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("OrderNo")) Then
                            m_Item.Text = Trim(mds.Tables(0).Rows(x).Item("OrderNo"))
                        Else
                            m_Item.Text = " "
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("MT_Date")) Then
                            m_dtmValue = mds.Tables(0).Rows(x).Item("MT_Date")
                            m_Item.SubItems.Add(m_dtmValue.ToString("yyyy-MM-dd"))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If

                        ' Room number and name are combined into one column: "101" with name "Hall
                        ' A" shows "101|Hall A", and an empty or null name shows just "101".
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("Room_No")) Then
                            m_strRoomNo = Trim(mds.Tables(0).Rows(x).Item("Room_No"))
                        Else
                            m_strRoomNo = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("Room_Name")) Then
                            m_strRoomName = Trim(mds.Tables(0).Rows(x).Item("Room_Name"))
                        Else
                            m_strRoomName = ""
                        End If
                        If m_strRoomName.Length > 0 Then
                            m_strRoomNo = m_strRoomNo & "|" & m_strRoomName
                        End If
                        m_Item.SubItems.Add(m_strRoomNo)


                        ' Null or unknown state values leave a single space, so the row colouring
                        ' below treats them as booked and keeps the default colour.
                        m_strState = " "
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("Order_State")) Then
                            Select Case mds.Tables(0).Rows(x).Item("Order_State")
                                Case 0
                                    m_strState = "预订"
                                Case 1
                                    m_strState = "接待"
                                Case 2
                                    m_strState = "完成"
                                Case 3
                                    m_strState = "取消"
                            End Select
                        End If
                        m_Item.SubItems.Add(m_strState)

                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("MT_Day")) Then
                            m_dtmValue = mds.Tables(0).Rows(x).Item("MT_Day")
                            m_Item.SubItems.Add(m_dtmValue.ToString("yyyy-MM-dd"))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If

                        m_strState = " "
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("MT_Runs")) Then
                            ' Session codes 0, 1 and 2 become morning, afternoon and evening
                            ' labels. Any other value, or null, shows a blank.
                            Select Case mds.Tables(0).Rows(x).Item("MT_Runs")
                                Case 0
                                    m_strState = "上午"
                                Case 1
                                    m_strState = "下午"
                                Case 2
                                    m_strState = "晚上"
                            End Select
                        End If
                        m_Item.SubItems.Add(m_strState)

                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("GuestName")) Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(x).Item("GuestName")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("MT_Title")) Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(x).Item("MT_Title")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("LinkMan")) Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(x).Item("LinkMan")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("LinkTelNo")) Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(x).Item("LinkTelNo")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If

                        ' Sub-items are added in display order rather than SELECT order, so
                        ' MadeTime and MadeMan come before Remarks here. Reordering these blocks
                        ' shifts the columns under their headers.
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("MadeTime")) Then
                            m_dtmValue = mds.Tables(0).Rows(x).Item("MadeTime")
                            m_Item.SubItems.Add(m_dtmValue.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("MadeMan")) Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(x).Item("MadeMan")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("Remarks")) Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(x).Item("Remarks")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If

                        ' Index 3 is the state column because index 0 is the item text (order
                        ' number), followed by date and room. Setting UseItemStyleForSubItems
                        ' makes the whole row take the colour.
                        If Trim(m_Item.SubItems(3).Text) = "完成" Then
                            m_Item.BackColor = Color.Linen
                            m_Item.UseItemStyleForSubItems = True
                        ElseIf Trim(m_Item.SubItems(3).Text) = "取消" Then
                            m_Item.BackColor = Color.Lavender
                            m_Item.UseItemStyleForSubItems = True
                        ElseIf Trim(m_Item.SubItems(3).Text) = "接待" Then
                            m_Item.BackColor = Color.WhiteSmoke
                            m_Item.UseItemStyleForSubItems = True
                        End If
                        ListView1.Items.Add(m_Item)
                    Next
                End If
            End If
            ' The shared dataset is emptied once its rows are copied into the list.
            mds.Clear()
        End If


        ' If the reload returns fewer rows than the remembered index, for example index 5 with
        ' only 3 rows, nothing is selected.
        If Me.ListView1.Items.Count > m_lngHaveSelID Then
            Me.ListView1.Items(m_lngHaveSelID).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        ' Only a run that reaches this point marks tab 1 as current.
        m_blnHaveRef(1) = True

        Exit Sub
Err_:
        UcWaiterFor1.CloseWaitFor()
        MsgBox("读取会议档期失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Works like RefreshOrderAll but reads only the order table, giving one row per order. It
    ''' filters on the order's MT_Date instead of session days and leaves room number and name out
    ''' of the search. It also places the state column at index 4, and on success it marks tab 2 as
    ''' current in m_blnHaveRef(2).
    ''' </summary>
    Private Sub RefreshOrderMain()
        On Error GoTo Err_

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        Const m_intWidth As Integer = 20
        Dim m_lngHaveSelID As Integer = 0
        Dim m_dtmValue As Date
        Dim m_strReportTitle As String
        Dim m_strState As String

        If Me.ListView2.SelectedItems.Count > 0 Then
            m_lngHaveSelID = ListView2.SelectedItems(0).Index
        End If

        Me.ListView2.Items.Clear()

        Dim m_Item As ListViewItem
        Dim i As Integer
        Dim x As Integer

        m_strReportTitle = Trim(Me.ComboBox1.Text)
        If m_strReportTitle = "<所有>" Then
            m_strReportTitle = ""
        End If

        sqlstr = "SELECT OrderNo,MT_Date,MadeTime,MadeMan,Order_State,GuestName,MT_Title,LinkMan,LinkTelNo,Remarks"
        sqlstr = sqlstr & " FROM MT_Order_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' Uses the same day-bound rule as the session query: midnight on the start day up to
        ' 23:59:59 on the end day.
        sqlstr = sqlstr & " And MT_Date>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And MT_Date<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        Select Case m_strReportTitle
            Case "预订和接待"
                sqlstr = sqlstr & " And Order_State<2"
            Case "预订"
                sqlstr = sqlstr & " And Order_State=0"
            Case "接待"
                sqlstr = sqlstr & " And Order_State=1"
            Case "完成"
                sqlstr = sqlstr & " And Order_State=2"
            Case "取消"
                sqlstr = sqlstr & " And Order_State=3"
        End Select

        m_strReportTitle = Trim(Me.TextBox1.Text)
        If m_strReportTitle.Length > 0 Then
            m_strReportTitle = Replace(m_strReportTitle, "'", "''")
            ' Without the room table joined, the search text is matched only against order fields,
            ' so a room number typed here finds nothing unless it also appears in one of these
            ' fields.
            sqlstr = sqlstr & " And (OrderNo='" & m_strReportTitle & "' Or GuestName Like '%" & m_strReportTitle & "%' Or MT_Title Like '%" & m_strReportTitle & "%' Or LinkMan Like '%" & m_strReportTitle & "%' Or LinkTelNo Like '%" & m_strReportTitle & "%' Or Remarks Like '%" & m_strReportTitle & "%')"
        End If

        ' Orders are sorted by order number only.
        sqlstr = sqlstr & " Order By OrderNo ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For x = 0 To i

                        m_Item = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("OrderNo")) Then
                            m_Item.Text = Trim(mds.Tables(0).Rows(x).Item("OrderNo"))
                        Else
                            m_Item.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("MT_Date")) Then
                            m_dtmValue = mds.Tables(0).Rows(x).Item("MT_Date")
                            m_Item.SubItems.Add(m_dtmValue.ToString("yyyy-MM-dd"))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If

                        ' Creation time keeps hours and minutes, while the meeting date shows only
                        ' the day.
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("MadeTime")) Then
                            m_dtmValue = mds.Tables(0).Rows(x).Item("MadeTime")
                            m_Item.SubItems.Add(m_dtmValue.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("MadeMan")) Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(x).Item("MadeMan")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If

                        m_strState = " "
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("Order_State")) Then
                            Select Case mds.Tables(0).Rows(x).Item("Order_State")
                                Case 0
                                    m_strState = "预订"
                                Case 1
                                    m_strState = "接待"
                                Case 2
                                    m_strState = "完成"
                                Case 3
                                    m_strState = "取消"
                            End Select
                        End If
                        m_Item.SubItems.Add(m_strState)

                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("GuestName")) Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(x).Item("GuestName")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("MT_Title")) Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(x).Item("MT_Title")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("LinkMan")) Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(x).Item("LinkMan")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("LinkTelNo")) Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(x).Item("LinkTelNo")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(x).Item("Remarks")) Then
                            m_Item.SubItems.Add(Trim(mds.Tables(0).Rows(x).Item("Remarks")))
                        Else
                            m_Item.SubItems.Add(" ")
                        End If

                        ' State sits at index 4 here because MadeTime and MadeMan come before it
                        ' in this list. The colours match those used in ListView1.
                        If Trim(m_Item.SubItems(4).Text) = "完成" Then
                            m_Item.BackColor = Color.Linen
                            m_Item.UseItemStyleForSubItems = True
                        ElseIf Trim(m_Item.SubItems(4).Text) = "取消" Then
                            m_Item.BackColor = Color.Lavender
                            m_Item.UseItemStyleForSubItems = True
                        ElseIf Trim(m_Item.SubItems(4).Text) = "接待" Then
                            m_Item.BackColor = Color.WhiteSmoke
                            m_Item.UseItemStyleForSubItems = True
                        End If
                        ListView2.Items.Add(m_Item)
                    Next
                End If
            End If
            mds.Clear()
        End If


        If Me.ListView2.Items.Count > m_lngHaveSelID Then
            Me.ListView2.Items(m_lngHaveSelID).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        ' Only a run that reaches this point marks tab 2 as current.
        m_blnHaveRef(2) = True

        Exit Sub
' An error leaves m_blnHaveRef(2) False and the list possibly half filled, so the next visit to
' the tab reloads it.
Err_:
        UcWaiterFor1.CloseWaitFor()
        MsgBox("读取会议单据失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Forces a reload of the visible tab and marks the other two tabs stale, so each reloads the
    ''' next time it is shown.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo Err_

        m_blnHaveRef(0) = False
        m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False

        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                ' A pending size change is applied once, and its flag is cleared, before the room
                ' view is rebuilt.
                If m_blnHaveSizeFlag Then RefreshMeetItemSize(False)
                m_blnHaveSizeFlag = False
                RefreshSelRoomMeeting()
            Case 1
                RefreshOrderAll()
            Case 2
                RefreshOrderMain()

        End Select

        Exit Sub
' Errors from the refresh calls are cleared silently. The two list refreshes also report their own
' failures.
Err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets up the shared filter controls for the newly selected tab and reloads that tab only when
    ''' its m_blnHaveRef entry is False.
    ''' </summary>
    Private Sub SuperTabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        On Error GoTo Err_
        ' While m_blnIsFristRef is True, tab changes are ignored, so no labels change and no data
        ' loads.
        If m_blnIsFristRef Then
            Exit Sub
        End If
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                Me.Label2.Text = "会议档期:"
                Me.Label1.Text = "档期状态:"
                ' On tab 0 only DateTime1 stays usable. The status, search, print and modify
                ' controls are disabled, which means the print and modify handlers are reached
                ' only from tabs 1 and 2.
                Me.DateTime2.Enabled = False
                Me.ComboBox1.Enabled = False
                Me.TextBox1.Enabled = False
                Me.ButtonX2.Enabled = False
                Me.ButtonX4.Enabled = False
                If Not m_blnHaveRef(0) Then
                    RefreshSelRoomMeeting()
                End If
            Case 1
                Me.Label2.Text = "会议档期:"
                Me.Label1.Text = "档期状态:"
                Me.DateTime2.Enabled = True
                Me.ComboBox1.Enabled = True
                Me.TextBox1.Enabled = True
                Me.ButtonX2.Enabled = True
                Me.ButtonX4.Enabled = True
                If Not m_blnHaveRef(1) Then
                    RefreshOrderAll()
                End If
            Case 2
                ' The labels switch to order wording because tab 2 filters on the order's meeting
                ' date instead of session days.
                Me.Label2.Text = "会议日期:"
                Me.Label1.Text = "单据状态:"
                Me.DateTime2.Enabled = True
                Me.ComboBox1.Enabled = True
                Me.TextBox1.Enabled = True
                Me.ButtonX2.Enabled = True
                Me.ButtonX4.Enabled = True
                If Not m_blnHaveRef(2) Then
                    RefreshOrderMain()
                End If
        End Select

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the list print dialog for the visible list, with a subtitle built from the current
    ''' filters, the user name and the print time.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo Err_

        Dim fPrintSet As New frmListViewPrintSet
        ' Tab 0 matches no Case, but ButtonX2 is disabled on that tab by the tab-change handler.
        Select Case SuperTabControl1.SelectedTabIndex
            Case 1
                fPrintSet.m_objListView = Me.ListView1
                fPrintSet.m_strReportTitle = "会议档期信息"
            Case 2
                fPrintSet.m_objListView = Me.ListView2
                fPrintSet.m_strReportTitle = "会议单据信息"
        End Select
        With fPrintSet
            ' The subtitle reads the filter controls as they are now, so changing a filter without
            ' reloading prints a subtitle that differs from the rows shown.
            .m_strReportSubTitle = "会议日期:" & Trim(Me.DateTime1.Value.ToString("yyyy-MM-dd")) & "-" & Trim(Me.DateTime2.Value.ToString("yyyy-MM-dd")) & ",档期状态:" & Trim(Me.ComboBox1.Text) & ",查询内容:" & Trim(Me.TextBox1.Text) & ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now()
            .ShowDialog()
            .Dispose()
            If .m_blnSaveConfitFlag Then
                ' When the dialog reports a saved configuration, the result of ReadReportConfigSub
                ' decides whether the list's column headers become clickable.
                If ReadReportConfigSub(.m_objListView) Then
                    .m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
                Else
                    .m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End If
            End If
        End With
        fPrintSet = Nothing

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes the order number of the selected row on tab 1 or tab 2 to ModifyMeetingOrder. On tab
    ''' 1 several session rows share one order number, so any of them opens the same order.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo Err_
        Dim m_strOrderNo As String = ""
        Dim m_lngTableIndex As Integer = 0
        Select Case SuperTabControl1.SelectedTabIndex
            Case 1
                If Me.ListView1.Items.Count > 0 Then
                    If Me.ListView1.SelectedItems.Count > 0 Then
                        m_lngTableIndex = 1
                        ' The item text is the order number column. A row whose order number was
                        ' null shows a single space, which Trim turns into an empty string.
                        m_strOrderNo = Trim(Me.ListView1.SelectedItems(0).Text)
                    End If
                End If
            Case 2
                If Me.ListView2.Items.Count > 0 Then
                    If Me.ListView2.SelectedItems.Count > 0 Then
                        m_lngTableIndex = 2
                        m_strOrderNo = Trim(Me.ListView2.SelectedItems(0).Text)
                    End If
                End If
        End Select
        ' An empty order number, whether from no selection, tab 0 or a null order number, skips
        ' the call.
        If m_strOrderNo.Length() > 0 Then
            ModifyMeetingOrder(m_strOrderNo)
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

End Class
