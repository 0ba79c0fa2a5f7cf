''' <summary>
''' Shows, for the current chain, the room cancellation-check records whose SendTime falls in a
''' chosen range, optionally filtered by view state and a search text, and lets the user print the
''' list or open one record for editing. Load sets the default range from the server date and the
''' night-check time, fills the view-state combo and starts TimerRF, whose first tick runs the first
''' query through RefreshRoomChangeList. That method builds the SQL, loads it into the shared mds
''' dataset, turns each row into a ListViewItem whose Tag holds ListNo, and reselects the row
''' position that was selected before. Button4 and a double-click pass that Tag to the edit form and
''' reload only when the edit form reports a change. Most handlers clear errors without telling the
''' user; the refresh shows the error text instead.
''' </summary>
Public Class frmCancelRoomCheckOkList
    ''' <summary>
    ''' Server time read once in Load; it sets the default start day and is also the print time
    ''' shown in the report subtitle, so it does not advance while the form stays open.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmCancelRoomCheckOkList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        Dim datStartTime As Date

        Me.TextBox1.Text = ""

        Me.m_datServerTime = GetServerDate()

        ' Takes the date part of the server time and the clock part of the night-check time, e.g.
        ' a night-check time of 04:00:00 gives a start of 04:00:00 on the server's current day.
        datStartTime = CDate(Me.m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))

        Me.DateTime1.Value = datStartTime
        ' 23.9999 hours is 23 h 59 min 59.64 s, so the end is just before midnight of the start
        ' day; the SQL formats it to seconds as 23:59:59.
        Me.DateTime2.Value = datStartTime.Date.AddHours(23.9999)

        ' When the saved column configuration loads, headers become clickable so
        ' ListView1_ColumnClick can sort; otherwise sorting by header is turned off.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        Call InitBasicItem()

        ' The first list load runs on the timer's first tick after Load has finished, not inside
        ' Load itself.
        TimerRF.Enabled = True

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TimerRF_Tick(sender As Object, e As EventArgs) Handles TimerRF.Tick
        On Error GoTo ErrorHandler

        ' Disabled before refreshing so the timer fires only once and does not reload the list
        ' again.
        Me.TimerRF.Enabled = False

        Call RefreshRoomChangeList()

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler

        ' e.Column is the zero-based index of the clicked header, passed on to ListViewSetOrder to
        ' order the rows by that column.
        Call ListViewSetOrder(ListView1, e.Column)

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo ErrorHandler

        ' GroupBox1 keeps its left offset and stretches to the right edge; GroupBox2 takes the
        ' same width and fills the remaining height below its top.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left

        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ' The list is inset by 4 pixels in width and 10 in height so it stays inside GroupBox2's
        ' border.
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmCancelRoomCheckOkList_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo ErrorHandler

        ' The first entry matches neither Case in RefreshRoomChangeList, so choosing it adds no
        ' ViewFlag condition; the other two filter on ViewFlag 0 and 1.
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox1.Items.Add("未查看")
        Me.ComboBox1.Items.Add("已查看")

        Me.ComboBox1.Text = "<所有>"

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub RefreshRoomChangeList()
        On Error GoTo ErrorHandler

        Dim datTime As Date

        Dim intIndex As Integer
        Dim intRecNo As Integer, i As Integer
        Dim objListItemX As ListViewItem
        Dim strTemp As String, strType As String

        intIndex = 0
        ' The selection is remembered by position, not by ListNo, so after a reload the row that
        ' lands at the same index is selected, which may be a different record.
        If ListView1.SelectedItems.Count > 0 Then
            intIndex = ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()
        ' The wait indicator is hidden again both at the normal end and in the error handler.
        Me.UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        sqlstr = "SELECT c.ListNo,c.BListNo,b.Room_No,b.Room_BillState,b.SelectRoomTime,b.Cancel_Date,b.Sited_Days,b.Sited_LongFlag,b.Sited_TimeFlag,b.Sited_FreeFlag,b.Man_Name,"
        sqlstr = sqlstr & "c.TradeTime,c.ViewFlag,c.ViewTime,c.ViewUser,c.SendTime,c.SendUser,c.SendCount FROM TR_Order_Inform a,TR_Order_Room_List b,TR_RoomCancelOkList c"

        ' Single quotes in the chain number and search text are doubled so that each value stays
        ' inside its SQL string literal.
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.ListNo=c.BListNo AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        ' Both ends of the SendTime range are inclusive and compared as text formatted to the
        ' second.
        sqlstr = sqlstr & " AND c.SendTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'" & _
                             " AND c.SendTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        Select Case Trim(Me.ComboBox1.Text)
            Case "未查看"
                sqlstr = sqlstr & " AND c.ViewFlag=0"
            Case "已查看"
                sqlstr = sqlstr & " AND c.ViewFlag=1"
        End Select

        If Trim(Me.TextBox1.Text).Length > 0 Then
            strTemp = Replace(Trim(Me.TextBox1.Text), "'", "''")

            ' The search text must equal the order number, room number or viewing user exactly,
            ' but only needs to appear somewhere inside the customer name.
            sqlstr = sqlstr & " AND (a.Order_No='" & strTemp & "' OR b.Room_No='" & strTemp & "'" & _
                                           " OR b.Man_Name LIKE '%" & strTemp & "%' OR c.ViewUser='" & strTemp & "')"
        End If

        sqlstr = sqlstr & " Order By c.ListNo ASC"

        ' mds is shared outside this method; it is emptied before the query and again after the
        ' rows are copied, so no result stays held between refreshes.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then

                intRecNo = mds.Tables(0).Rows.Count
                If intRecNo > 0 Then
                    ' Count is turned into the last row index, so with 5 rows the loop runs i = 0
                    ' to 4.
                    intRecNo = intRecNo - 1

                    For i = 0 To intRecNo
                        objListItemX = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                            objListItemX.Text = Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                        Else
                            objListItemX.Text = " "
                        End If

                        strType = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_BillState")) Then
                            ' States 0 to 4 map to the five labels; any other value keeps the
                            ' single-space placeholder.
                            Select Case mds.Tables(0).Rows(i).Item("Room_BillState")
                                Case 0
                                    strType = "预排"
                                Case 1
                                    strType = "预订"
                                Case 2
                                    strType = "入住"
                                Case 3
                                    strType = "退房"
                                Case 4
                                    strType = "取消"
                            End Select
                        End If

                        objListItemX.SubItems.Add(strType)

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelectRoomTime")) Then
                            datTime = CDate(mds.Tables(0).Rows(i).Item("SelectRoomTime"))
                            objListItemX.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objListItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Cancel_Date")) Then
                            datTime = CDate(mds.Tables(0).Rows(i).Item("Cancel_Date"))
                            objListItemX.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objListItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_Days")) Then
                            objListItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sited_Days").ToString))
                        Else
                            objListItemX.SubItems.Add(" ")
                        End If

                        ' The flags are checked in order and each later match overwrites the
                        ' earlier one, so free beats hourly, which beats long-stay, and a row with
                        ' no flag set stays "日租"; e.g. LongFlag=1 and TimeFlag=1 gives "钟点".
                        strTemp = "日租"
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_LongFlag")) AndAlso mds.Tables(0).Rows(i).Item("Sited_LongFlag") > 0 Then
                            strTemp = "长包"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_TimeFlag")) AndAlso mds.Tables(0).Rows(i).Item("Sited_TimeFlag") > 0 Then
                            strTemp = "钟点"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_FreeFlag")) AndAlso mds.Tables(0).Rows(i).Item("Sited_FreeFlag") > 0 Then
                            strTemp = "免费"
                        End If

                        objListItemX.SubItems.Add(strTemp)

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_Name")) Then
                            objListItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Man_Name")))
                        Else
                            objListItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) Then
                            datTime = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                            objListItemX.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objListItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SendTime")) Then
                            datTime = CDate(mds.Tables(0).Rows(i).Item("SendTime"))
                            objListItemX.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objListItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SendUser")) Then
                            objListItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("SendUser")))
                        Else
                            objListItemX.SubItems.Add(" ")
                        End If

                        strTemp = " "
                        ' A null or zero send count is shown as a blank cell instead of 0.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SendCount")) AndAlso mds.Tables(0).Rows(i).Item("SendCount") > 0 Then
                            strTemp = Trim(mds.Tables(0).Rows(i).Item("SendCount").ToString)
                        End If

                        objListItemX.SubItems.Add(strTemp)


                        strTemp = " "
                        ' Only a ViewFlag above zero shows "已看"; null or zero leaves the cell
                        ' blank.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ViewFlag")) AndAlso mds.Tables(0).Rows(i).Item("ViewFlag") > 0 Then
                            strTemp = "已看"
                        End If

                        objListItemX.SubItems.Add(strTemp)

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ViewTime")) Then
                            datTime = CDate(mds.Tables(0).Rows(i).Item("ViewTime"))
                            ' A ViewTime in year 1900 or earlier is shown blank, the same as a
                            ' null value.
                            If datTime.Year > 1900 Then
                                objListItemX.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                objListItemX.SubItems.Add(" ")
                            End If
                        Else
                            objListItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ViewUser")) Then
                            objListItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ViewUser")))
                        Else
                            objListItemX.SubItems.Add(" ")
                        End If

                        ' The Tag carries ListNo for Button4_Click, which passes it on to the edit
                        ' form; a null ListNo becomes "0".
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            objListItemX.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            objListItemX.Tag = "0"
                        End If

                        Me.ListView1.Items.Add(objListItemX)

                    Next i
                End If
            End If
            mds.Clear()
        End If

        ' If the reload returns fewer rows than the remembered index, nothing is selected.
        If Me.ListView1.Items.Count > intIndex Then
            Me.ListView1.Items(intIndex).Selected = True
        End If

        Me.UcWaiterFor1.Visible = False

        Exit Sub
ErrorHandler:
        Me.UcWaiterFor1.Visible = False
        ' Unlike the other handlers, a refresh failure is shown to the user; rows added before the
        ' error stay in the list.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandler
        Dim frmPrintSet As New frmListViewPrintSet

        frmPrintSet.m_objListView = ListView1
        frmPrintSet.m_strReportTitle = Me.Text
        ' The subtitle repeats the current filters; its print time is the server time read in
        ' Load, not the moment of printing.
        frmPrintSet.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
                                                    ", 状态:" & Trim(Me.ComboBox1.Text) & ", 查找:" & Trim(Me.TextBox1.Text) & _
                                                    ", 打印:" & Me.m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        frmPrintSet.ShowDialog()

        ' If the print dialog saved a new column configuration, it is read again so the headers
        ' and clickability match it.
        If frmPrintSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        Call frmPrintSet.Dispose()
        frmPrintSet = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the same refresh as Button1.
            Call Button1_Click(sender, e)
        End If
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ErrorHandler

        ' Changing the view filter only moves focus to the search box; the list is reloaded only
        ' by Button1 or Enter.
        Me.TextBox1.Focus()

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Call Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(sender As Object, e As EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHandler

        ' Unless long-range searching is allowed, a start before the report server day is moved
        ' onto that day with its clock time kept; setting Value here raises this event once more
        ' with the new value.
        If main_ParamList.m_blnReportFindLongDay = True OrElse DateTime1.Value >= main_ParamList.m_datReportServerDay Then

        Else
            Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        On Error GoTo ErrorHandler
        Dim frmChild As frmCancelRoomCheckOkEdit

        ' Nothing happens without a selected row; the edit form gets the selected row's ListNo
        ' from its Tag.
        If Me.ListView1.Items.Count > 0 AndAlso Me.ListView1.SelectedItems.Count > 0 Then
            frmChild = New frmCancelRoomCheckOkEdit
            frmChild.m_strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
            frmChild.ShowDialog()

            ' The list is reloaded only when the edit form reports a change, which keeps the
            ' current selection and filters otherwise.
            If frmChild.m_blnUpdateFlag = True Then
                RefreshRoomChangeList()
            End If

            frmChild.Dispose()
            frmChild = Nothing
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        ' A double-click on a row does the same as Button4, opening the selected record for
        ' editing.
        Call Me.Button4_Click(sender, e)
    End Sub
End Class
