''' <summary>
''' A form that lists room-service notices sent to rooms, such as check-room, cleaning and
''' room-service requests, for the current chain within a send-time window, with a viewed-state
''' filter and a free-text search. Load sets the default window and header style, then starts a
''' one-shot timer whose tick runs the query, so the form appears before the data loads. Refresh
''' builds SQL from the date pickers, combo and text box, fills the ListView one item per row, and
''' stores each row's ListNo in the item Tag. The edit and print buttons read that ListView, and the
''' edit button refreshes it again after a reported change.
''' </summary>
Public Class frmVIPRoomCancelList
    Private m_datServerTime As Date
    Private Sub frmVIPRoomCancelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err
        Me.TextBox1.Text = ""
        m_datServerTime = GetServerDate()
        ' The start is the server's calendar day joined to the time of day of the night-check
        ' setting. For example, a night-check time of 06:00:00 gives a start of 06:00:00 on the
        ' server day.
        Dim l_datWork As Date = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & mdlPublic.main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        Me.DateTime1.Value = l_datWork
        ' Adding 23.9999 hours to midnight gives about 23:59:59.6 on the same day, so by default
        ' the window runs from the night-check time to the end of that calendar day.
        Me.DateTime2.Value = l_datWork.Date.AddHours(23.9999)
        ' The header style follows the saved report configuration, and clicks reach
        ' ListView1_ColumnClick only when headers are clickable.
        If ReadReportConfigSub(Me.ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        Call InitBasicItem()
        ' The query runs on the first timer tick rather than in Load, so the form shows before the
        ' wait indicator and the database call.
        Me.TimerRF.Enabled = True
        Exit Sub
err:
        Err.Clear()
    End Sub
    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo err
        ' The timer is turned off before refreshing so the load query runs once and a slow refresh
        ' cannot be re-entered by another tick.
        Me.TimerRF.Enabled = False
        Call RefreshRoomChangeList()
        Exit Sub
err:
        Err.Clear()
    End Sub
    '排序的时候，我们自己实现该函数
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err
        ' The clicked column index is handed to ListViewSetOrder, which does the sorting.
        ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
err:
        Err.Clear()
    End Sub
    Private Sub ReSizeForm()
        On Error GoTo err
        ' GroupBox1 stretches to the right edge. GroupBox2 matches its width and takes the
        ' remaining height, and the list sits inside with a 4-pixel and 10-pixel margin.
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
err:
        Err.Clear()
    End Sub

    Private Sub frmVIPRoomCancelList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    Private Sub InitBasicItem()
        On Error GoTo err
        ' The three entries are the viewed-state filter. RefreshRoomChangeList matches them by
        ' text, and any text other than the two specific states adds no ViewFlag condition.
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox1.Items.Add("未查看")
        Me.ComboBox1.Items.Add("已查看")
        Me.ComboBox1.Text = "<所有>"
        Exit Sub
err:
        Err.Clear()
    End Sub
    Private Sub RefreshRoomChangeList()
        On Error GoTo err
        Dim l_datWork As Date
        Dim i_ListViewIndex As Integer = 0
        ' The selected row's position is kept so a row at the same index can be reselected after
        ' the reload. With no selection, index 0 is used.
        If Me.ListView1.SelectedItems.Count > 0 Then
            i_ListViewIndex = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()
        Me.UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        ' The query joins order, order-room and notice rows on Order_No and on the room list
        ' number matching the notice's BListNo.
        sqlstr = "SELECT c.ListNo,c.BListNo,b.Room_No,b.Room_BillState,b.SelectRoomTime,b.Cancel_Date,b.Sited_Days,b.Sited_LongFlag,b.Sited_TimeFlag,b.Sited_FreeFlag,b.Man_Name,"
        sqlstr = sqlstr & "c.SubNo,c.TradeTime,c.SendTime,c.SendCount,c.ViewFlag,c.ViewTime,c.ViewUser,c.SendID FROM TR_Order_Inform a,TR_Order_Room_List b,TR_RoomCancelList c"
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.ListNo=c.BListNo AND " & "a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' Both ends of the send-time window are inclusive and are formatted to the second.
        sqlstr = sqlstr & " AND c.SendTime>='" & (Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "' AND c.SendTime<='" & (Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        Dim l_strbuffer As String = Trim(Me.ComboBox1.Text)
        Select Case l_strbuffer
            Case "未查看"
                sqlstr = sqlstr & " AND c.ViewFlag=0"
            Case "已查看"
                sqlstr = sqlstr & " AND c.ViewFlag=1"
        End Select
        ''客户定位
        Dim l_strTempValue As String
        If Trim(Me.TextBox1.Text).Length > 0 Then
            ' Single quotes are doubled so the search text stays inside its SQL string literals.
            l_strTempValue = Trim(TextBox1.Text).Replace("'", "''")
            ' One search value is tried against order number, room number, sub number and viewing
            ' user as exact matches, and against the guest name as a substring.
            sqlstr = sqlstr & " AND (a.Order_No='" & l_strTempValue & "' OR b.Room_No='" & l_strTempValue & "' OR b.Man_Name LIKE '%" & l_strTempValue & "%' OR c.SubNo='" & l_strTempValue & "' OR c.ViewUser='" & l_strTempValue & "')"
        End If

        sqlstr = sqlstr & " Order By c.ListNo ASC"
        Dim l_string As String
        Dim l_timValue As Date
        Dim i_MaxRow, i As Integer
        ' mds is a shared dataset. It is cleared before reuse and cleared again after the rows are
        ' copied into the list.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i_MaxRow = mds.Tables(0).Rows.Count
                If i_MaxRow > 0 Then
                    i_MaxRow = i_MaxRow - 1
                    Dim li As ListViewItem
                    ' Each row's subitems are added in a fixed order that must match the
                    ' ListView's column headers. Null fields add a single space, which keeps the
                    ' columns aligned.
                    For i = 0 To i_MaxRow
                        li = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_No")) Then
                            li.Text = Trim(mds.Tables(0).Rows(i)("Room_No"))
                        Else
                            li.Text = " "
                        End If
                        l_string = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_BillState")) Then
                            ' Bill states 0 to 4 map to pre-arranged, reserved, checked-in,
                            ' checked-out and cancelled. Any other value leaves the cell blank.
                            Select Case mds.Tables(0).Rows(i)("Room_BillState")
                                Case 0
                                    l_string = "预排"
                                Case 1
                                    l_string = "预订"
                                Case 2
                                    l_string = "入住"
                                Case 3
                                    l_string = "退房"
                                Case 4
                                    l_string = "取消"
                            End Select
                        End If
                        li.SubItems.Add(l_string) 'ColumnHeader3
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SelectRoomTime")) Then
                            l_datWork = mds.Tables(0).Rows(i)("SelectRoomTime")
                            li.SubItems.Add(l_datWork.ToString("yyyy-MM-dd HH:mm")) 'ColumnHeader6
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Cancel_Date")) Then
                            l_datWork = mds.Tables(0).Rows(i)("Cancel_Date")
                            li.SubItems.Add(l_datWork.ToString("yyyy-MM-dd HH:mm")) 'ColumnHeader7
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_Days")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Sited_Days").ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        ' The rental type defaults to daily, and each later positive flag
                        ' overrides the earlier one. For example, LongFlag=1 with TimeFlag=1 shows
                        ' hourly, and FreeFlag=1 wins over both.
                        l_string = "日租"
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_LongFlag")) Then
                            If mds.Tables(0).Rows(i)("Sited_LongFlag") > 0 Then
                                l_string = "长包"
                            End If
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_TimeFlag")) Then
                            If mds.Tables(0).Rows(i)("Sited_TimeFlag") > 0 Then
                                l_string = "钟点"
                            End If
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_FreeFlag")) Then
                            If mds.Tables(0).Rows(i)("Sited_FreeFlag") > 0 Then
                                l_string = "免费"
                            End If
                        End If
                        li.SubItems.Add(l_string) 'ColumnHeader9
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Man_Name")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Man_Name"))) 'ColumnHeader11
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SubNo")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(i)("SubNo"))) 'ColumnHeader13
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("TradeTime")) Then
                            l_datWork = mds.Tables(0).Rows(i)("TradeTime")
                            li.SubItems.Add(l_datWork.ToString("yyyy-MM-dd HH:mm")) 'ColumnHeader14
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("SendTime")) Then
                            l_datWork = mds.Tables(0).Rows(i)("SendTime")
                            li.SubItems.Add(l_datWork.ToString("yyyy-MM-dd HH:mm")) 'ColumnHeader15
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SendCount")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(i)("SendCount").ToString)) 'ColumnHeader10
                        Else
                            li.SubItems.Add(" ")
                        End If
                        ' SendID 0, 1 and 2 map to check-room, cleaning and room-service labels. A
                        ' null or unknown value keeps the check-room label.
                        l_string = "查房请求"
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SendID")) Then
                            Select Case mds.Tables(0).Rows(i)("SendID")
                                Case 0
                                    l_string = "查房请求"
                                Case 1
                                    l_string = "房间清扫"
                                Case 2
                                    l_string = "客房服务"
                            End Select
                        End If
                        li.SubItems.Add(l_string)
                        l_string = " "
                        ' Only a positive ViewFlag shows the viewed mark. Zero or null leaves the
                        ' cell blank.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("ViewFlag")) Then
                            If mds.Tables(0).Rows(i)("ViewFlag") > 0 Then
                                l_string = "已看"
                            End If
                        End If
                        li.SubItems.Add(l_string) 'ColumnHeader16
                        If Not IsDBNull(mds.Tables(0).Rows(i)("ViewTime")) Then
                            l_timValue = CDate(mds.Tables(0).Rows(i)("ViewTime"))
                            ' A view time in year 1900 or earlier is shown blank and treated as
                            ' not yet viewed.
                            If l_timValue.Year > 1900 Then
                                li.SubItems.Add(l_timValue.ToString("yyyy-MM-dd HH:mm")) 'ColumnHeader17
                            Else
                                li.SubItems.Add(" ")
                            End If
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("ViewUser")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(i)("ViewUser"))) 'ColumnHeader18
                        Else
                            li.SubItems.Add(" ")
                        End If
                        ' The Tag carries ListNo as a string, with "0" when it is null.
                        ' Button4_Click passes it to the edit form to identify the notice.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("ListNo")) Then
                            li.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            li.Tag = "0"
                        End If
                        Me.ListView1.Items.Add(li)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' The saved index is reselected only if the new list is long enough. For example, a saved
        ' index of 5 with 3 new rows selects nothing.
        If Me.ListView1.Items.Count > i_ListViewIndex Then
            Me.ListView1.Items(i_ListViewIndex).Selected = True
        End If
        Me.UcWaiterFor1.Visible = False
        Exit Sub
err:
        ' The error path also hides the wait indicator so it is not left covering the form after a
        ' failed query.
        Me.UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err
        Dim frmListViewPrintSet1 As New frmListViewPrintSet
        frmListViewPrintSet1.m_objListView = Me.ListView1
        frmListViewPrintSet1.m_strReportTitle = Me.Text
        ' The subtitle records the active filters. The print time is the server time captured at
        ' load, not when printing.
        frmListViewPrintSet1.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 状态:" & Trim(Me.ComboBox1.Text) & ", 查找:" & Trim(Me.TextBox1.Text) & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        frmListViewPrintSet1.ShowDialog()
        ' If the print dialog saved a new column configuration, the header style is re-read so
        ' sorting matches it.
        If frmListViewPrintSet1.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmListViewPrintSet1.Dispose()
        frmListViewPrintSet1 = Nothing
        Exit Sub
err:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Pressing Enter in the search box runs the same refresh as Button1.
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err
        ' Changing the filter only moves focus to the search box. The list updates on the next
        ' refresh.
        Me.TextBox1.Focus()
        Exit Sub
err:
        Err.Clear()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err
        ' Unless long-range lookup is allowed, the start picker cannot go earlier than the report
        ' server day. It keeps its time of day, so a start of 08:00 on an earlier day becomes
        ' 08:00 on that day. DateTime2 is not limited here.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
err:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err
        ' Only the first selected item is edited. The list is reloaded only when the edit form
        ' reports an update, so the current view and selection stay otherwise.
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                Dim frmVIPRoomCancelListEdit1 As New frmVIPRoomCancelListEdit
                frmVIPRoomCancelListEdit1.m_strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
                frmVIPRoomCancelListEdit1.ShowDialog()
                If frmVIPRoomCancelListEdit1.m_blnUpdateFlag Then
                    Me.RefreshRoomChangeList()
                End If
                frmVIPRoomCancelListEdit1.Dispose()
                frmVIPRoomCancelListEdit1 = Nothing
            End If
        End If
        Exit Sub
err:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click opens the same edit dialog as Button4.
        Call Button4_Click(sender, e)
    End Sub
End Class
