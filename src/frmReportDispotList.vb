''' <summary>
''' Shows a report of advance payments and deposits for the current chain in a list, with a total
''' row, and lets the user filter it, sort it and send it to a print dialog. On load, the form fills
''' the operator and payment-type lists through InitBasicItem, then builds the list once through
''' RefreshReport. RefreshReport runs again from the query button, from Enter in the search box, and
''' each time it runs, its results depend on the date pickers, combo boxes, state check boxes and
''' sort options. InitBasicItem and RefreshReport both reuse the shared sqlstr and mds, and clear
''' the data set once its rows have been read.
''' </summary>
Public Class frmReportDispotList

    Private Sub frmReportDispotList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo errElse


        Exit Sub
errElse:
        Err.Clear()
    End Sub

    Private Sub frmReportDispotList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo errElse

        ' Escape acts like the close button, but only while that button is enabled, so disabling
        ' it also blocks closing by keyboard.
        If e.KeyCode = Keys.Escape AndAlso ButtonX3.Enabled Then
            ButtonX3_Click(sender, e)
        End If

        Exit Sub
errElse:
        Err.Clear()
    End Sub

    Private Sub frmReportDispotList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error GoTo errElse

        SetFormIcon(Me)

        ' Setting the start value also runs DateTime1_ValueChanged, so the start can be pushed
        ' forward to the stored server day before the first query.
        DateTime1.Value = Today
        ' 23.9999 hours is 23 h 59 min 59.64 s, so the default end time is just before midnight of
        ' the same day and the range covers the whole of today.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)

        ' The two entries choose which column the date range filters on in RefreshReport: 入账时间
        ' filters on the entry's trade time, and 结账时间 filters on the order's checkout time.
        ComboBox0.Items.Add("入账时间")
        ComboBox0.Items.Add("结账时间")
        ComboBox0.Text = "入账时间"

        ' The combo boxes must be filled and set to <所有> before the first query, because
        ' RefreshReport reads their text as filters.
        InitBasicItem()
        RefreshReport()
        ' Column headers can only be clicked for sorting when ReadReportConfigSub returns True for
        ' this list.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        Exit Sub
errElse:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick

        '排序
        On Error GoTo errElse

        Dim objTmp As clsListViewSort

        ' The sorter is created for the clicked column, and its flag records whether the list was
        ' ascending before this click. Sorting is then toggled, so each click passes the opposite
        ' flag. For example, just after a refresh Sorting is None, so the first click passes False
        ' and sets Ascending, and the second click passes True and sets Descending.
        objTmp = New clsListViewSort(e.Column)

        objTmp.bAscending = (ListView1.Sorting = Windows.Forms.SortOrder.Ascending)

        If objTmp.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If

        ' Assigning the comparer sorts the rows once. Clearing it right after keeps the list from
        ' re-sorting through that comparer when RefreshReport later adds rows.
        ListView1.ListViewItemSorter = objTmp
        ListView1.ListViewItemSorter = Nothing

        Exit Sub
errElse:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo errElse

        ' The group boxes stretch to the right and bottom edges of the form, and the list sits
        ' inside the lower one with 4 pixels of margin in width and 10 in height.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
errElse:
        Err.Clear()
    End Sub

    Private Sub frmReportDispotList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo errElse
        '初始化下拉列表

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ' One UNION query returns both lists, tagging operator names with RMID 1 and payment types
        ' with RMID 2. It takes operators from groups of the current chain or <所有>, and payment
        ' types of the current chain or with an empty chain.
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,Item_Name FROM TR_Basic_Item WHERE Item_Type='付款方式' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' OR Chain_No='')"
        ' Ordering by RMID first means all operator names come before all payment types, and each
        ' group is sorted by name.
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim iIndex As Integer
                Dim iCol As Integer

                iIndex = mds.Tables(0).Rows.Count
                If iIndex > 0 Then
                    Dim iMBH As Integer

                    For iCol = 0 To iIndex - 1
                        ' A null RMID becomes 0, and any row whose RMID is not 1 or 2 is skipped,
                        ' as are rows with a null name.
                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("RMID")) Then
                            iMBH = mds.Tables(0).Rows(iCol).Item("RMID")
                        Else
                            iMBH = 0
                        End If

                        If iMBH = 1 Then
                            If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("Item_Name")) Then ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(iCol).Item("Item_Name")))
                        ElseIf iMBH = 2 Then
                            If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("Item_Name")) Then ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(iCol).Item("Item_Name")))
                        End If
                    Next
                End If
            End If
            mds.Clear()

        End If

        ' <所有> is the "no filter" value that RefreshReport checks for, so both lists start
        ' unfiltered.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        Exit Sub
errElse:
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo errElse

        Dim iIndex As Integer
        Dim iCol As Integer
        Dim iSelectedIndex As Integer
        Dim oneResult As ListViewItem
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' Only the position of the selected row is kept, not its identity. The default of 0 means
        ' the first row is selected after the refresh whenever the new list is not empty.
        If ListView1.SelectedItems.Count > 0 Then iSelectedIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()
        ' Turning off automatic sorting before adding rows keeps them in the SQL order, with the
        ' total row last.
        ListView1.Sorting = Windows.Forms.SortOrder.None

        Dim strRecordValue As String
        Dim strRecordText As String
        Dim datTmp As Date
        Dim dbPayFor As Double
        Dim dbCash As Double

        '初始房费和押金拆开后查询
        sqlstr = "SELECT a.Order_No,a.Room_No,a.TradeTime,a.TradeUser,a.PayFor_Type,a.PayFor_Value,a.Remarks,a.Item_State,a.Credit_Flag,b.Man_Name,"
        sqlstr = sqlstr & "b.Room_BillState,b.SelectRoomTime,b.Cancel_Date,c.Order_State FROM TR_Consume_List a,TR_Order_Room_List b,TR_Order_Inform c"
        sqlstr = sqlstr & " WHERE a.Order_No=c.Order_No AND a.BListNo=b.ListNo AND b.Order_No=c.Order_No AND (a.Item_Name='预付款' OR a.Item_Name='预订金') AND c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"

        ' Each filter below is repeated in the second half of the UNION, so any change to one
        ' filter must be made in both halves, or the two halves will return different sets of
        ' rows.
        If Trim(ComboBox0.Text) = "结账时间" Then
            '以结账标准查询
            sqlstr = sqlstr + " AND c.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND c.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sqlstr = sqlstr + " AND a.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If

        strRecordText = Trim(ComboBox1.Text)
        ' <所有> or an empty box means no operator filter. Any other text must match TradeUser
        ' exactly after trimming.
        If strRecordText = "<所有>" Then strRecordText = ""
        If strRecordText.Length > 0 Then sqlstr = sqlstr + " AND a.TradeUser='" & Trim(strRecordText).Replace("'", "''") & "'"

        strRecordText = Trim(ComboBox2.Text)
        If strRecordText = "<所有>" Then strRecordText = ""
        If strRecordText.Length > 0 Then sqlstr = sqlstr + " AND a.PayFor_Type='" & Trim(strRecordText).Replace("'", "''") & "'"

        strRecordText = Trim(TextBox1.Text).Replace("'", "''")
        If strRecordText.Length > 0 Then
            ' The search text matches order number or room number exactly, and remarks or guest
            ' name as a substring.
            sqlstr = sqlstr + " AND (a.Order_No='" & strRecordText & "' OR a.Room_No='" & strRecordText & "' OR a.Remarks LIKE '%" & strRecordText & "%' OR b.Man_Name LIKE '%" & strRecordText & "%')"
        End If

        ' CheckBox2 takes precedence over CheckBox3: if both are checked, only order states 0 and
        ' 1 are returned.
        If CheckBox2.Checked Then
            sqlstr = sqlstr & " AND (c.Order_State=0 OR c.Order_State=1)"
        ElseIf CheckBox3.Checked Then
            sqlstr = sqlstr & " AND c.Order_State=3"
        End If

        '然后查询属于预付款消费帐
        sqlstr = sqlstr & " UNION SELECT a.Order_No,a.Room_No,a.TradeTime,a.TradeUser,a.PayFor_Type,a.PayFor_Value,a.Remarks,a.Item_State,a.Credit_Flag,"
        ' The second half covers entries with BListNo 0, which have no room line, so the guest
        ' name and times come from the order itself. Room_BillState is fixed at 9 so that these
        ' rows show a blank room state.
        sqlstr = sqlstr & "c.Custom_Name AS Man_Name,9 AS Room_BillState,c.CheckInTime AS SelectRoomTime,c.CheckOutTime AS Cancel_Date,c.Order_State "
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform c WHERE a.Order_No=c.Order_No AND a.BListNo=0 AND (a.Item_Name='预付款' OR a.Item_Name='预订金') AND c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"

        If Trim(ComboBox0.Text) = "结账时间" Then
            '以结账标准查询
            sqlstr = sqlstr + " AND c.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND c.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sqlstr = sqlstr + " AND a.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If

        strRecordText = Trim(ComboBox1.Text)
        If strRecordText = "<所有>" Then strRecordText = ""
        If strRecordText.Length > 0 Then sqlstr = sqlstr + " AND a.TradeUser='" & Trim(strRecordText).Replace("'", "''") & "'"

        strRecordText = Trim(ComboBox2.Text)
        If strRecordText = "<所有>" Then strRecordText = ""
        If strRecordText.Length > 0 Then sqlstr = sqlstr + " AND a.PayFor_Type='" & Trim(strRecordText).Replace("'", "''") & "'"

        strRecordText = Trim(TextBox1.Text).Replace("'", "''")
        If strRecordText.Length > 0 Then
            sqlstr = sqlstr + " AND (a.Order_No='" & strRecordText & "' OR a.Room_No='" & strRecordText & "' OR a.Remarks LIKE '%" & strRecordText & "%' OR c.Custom_Name LIKE '%" & strRecordText & "%')"
        End If

        If CheckBox2.Checked Then
            '仅未结帐预付款
            sqlstr = sqlstr & " AND (c.Order_State=0 OR c.Order_State=1)"
        ElseIf CheckBox3.Checked Then
            '仅已结帐预付款
            sqlstr = sqlstr & " AND c.Order_State=3"
        End If

        ' The ORDER BY applies to the whole UNION. If no option is checked, no order is requested
        ' and the rows come back in whatever order the database returns.
        If Option1.Checked Then
            '按时间排序
            sqlstr = sqlstr & " ORDER BY a.TradeTime ASC"
        ElseIf Option2.Checked Then
            '按订单号
            sqlstr = sqlstr & " ORDER BY a.Order_No,a.Room_No,a.TradeTime ASC"
        ElseIf Option3.Checked Then
            '按房号排序
            sqlstr = sqlstr & " ORDER BY a.Room_No,a.TradeTime ASC"
        ElseIf Option4.Checked Then
            '按付款单号排序
            sqlstr = sqlstr & " ORDER BY a.Item_State,a.TradeTime ASC"
        End If

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iIndex = mds.Tables(0).Rows.Count
                If iIndex > 0 Then
                    iIndex = iIndex - 1
                    ' Each row becomes one list item with 14 columns in a fixed order: trade time,
                    ' operator, order, room, guest, room state, order state, room-selection time,
                    ' cancel time, payment type, amount, Item_State, credit mark and remarks. Null
                    ' values show as a single space.
                    For iCol = 0 To iIndex
                        oneResult = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("TradeTime")) Then
                            datTmp = mds.Tables(0).Rows(iCol).Item("TradeTime")
                            oneResult.Text = datTmp.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            oneResult.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("TradeUser")) Then
                            oneResult.SubItems.Add(Trim(mds.Tables(0).Rows(iCol).Item("TradeUser")))
                        Else
                            oneResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("Order_No")) Then
                            oneResult.SubItems.Add(Trim(mds.Tables(0).Rows(iCol).Item("Order_No")))
                        Else
                            oneResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("Room_No")) Then
                            oneResult.SubItems.Add(Trim(mds.Tables(0).Rows(iCol).Item("Room_No")))
                        Else
                            oneResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("Man_Name")) Then
                            strRecordValue = Trim(mds.Tables(0).Rows(iCol).Item("Man_Name"))
                            ' The guest name is not shown as stored: the list displays whatever
                            ' CreateGuestInformPSW returns for it with mode 0.
                            strRecordValue = main_ParamList.CreateGuestInformPSW(0, strRecordValue)
                            oneResult.SubItems.Add(strRecordValue)
                        Else
                            oneResult.SubItems.Add(" ")
                        End If

                        strRecordValue = " "
                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("Room_BillState")) Then
                            ' State 3 rows are tinted for the whole row, because
                            ' UseItemStyleForSubItems applies the item's back color to every
                            ' column. The value 9 from the second query half and any other
                            ' unlisted value leave the cell blank.
                            Select Case mds.Tables(0).Rows(iCol).Item("Room_BillState")
                                Case 0
                                    strRecordValue = "预排"
                                Case 1
                                    strRecordValue = "预订"
                                Case 2
                                    strRecordValue = "入住"
                                Case 3
                                    strRecordValue = "退房"
                                    oneResult.BackColor = Color.OldLace
                                    oneResult.UseItemStyleForSubItems = True
                                Case 4
                                    strRecordValue = "取消"
                                Case Else

                            End Select
                        End If
                        oneResult.SubItems.Add(strRecordValue)

                        strRecordValue = " "
                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("Order_State")) Then
                            Select Case mds.Tables(0).Rows(iCol).Item("Order_State")
                                Case 0
                                    strRecordValue = "预订"
                                Case 1
                                    strRecordValue = "入住"
                                Case 2
                                    strRecordValue = "取消"
                                Case 3
                                    strRecordValue = "完成"
                                Case Else
                            End Select
                        End If
                        oneResult.SubItems.Add(strRecordValue)

                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("SelectRoomTime")) Then
                            datTmp = mds.Tables(0).Rows(iCol).Item("SelectRoomTime")
                            oneResult.SubItems.Add(datTmp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            oneResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("Cancel_Date")) Then
                            datTmp = mds.Tables(0).Rows(iCol).Item("Cancel_Date")
                            oneResult.SubItems.Add(datTmp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            oneResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("PayFor_Type")) Then
                            oneResult.SubItems.Add(Trim(mds.Tables(0).Rows(iCol).Item("PayFor_Type")))
                        Else
                            oneResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("PayFor_Value")) Then
                            dbPayFor = mds.Tables(0).Rows(iCol).Item("PayFor_Value")
                            ' Only non-null amounts are added to the running total, so entries
                            ' with a null amount are left out of the total.
                            dbCash = dbCash + dbPayFor
                            oneResult.SubItems.Add(Trim(dbPayFor.ToString()))
                        Else
                            oneResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("Item_State")) Then
                            oneResult.SubItems.Add(Trim(mds.Tables(0).Rows(iCol).Item("Item_State")))
                        Else
                            oneResult.SubItems.Add(" ")
                        End If

                        strRecordValue = " "
                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("Credit_Flag")) Then
                            ' Any positive Credit_Flag shows a check mark, and zero, negative or
                            ' null shows nothing.
                            If mds.Tables(0).Rows(iCol).Item("Credit_Flag") > 0 Then
                                strRecordValue = "√"
                            End If
                        End If
                        oneResult.SubItems.Add(strRecordValue)

                        If Not IsDBNull(mds.Tables(0).Rows(iCol).Item("Remarks")) Then
                            oneResult.SubItems.Add(Trim(mds.Tables(0).Rows(iCol).Item("Remarks")))
                        Else
                            oneResult.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(oneResult)
                    Next

                    '加一行计算值
                    oneResult = New ListViewItem
                    ' The total row is added only when at least one row was returned. It has the
                    ' label in column 0 and nine blanks in columns 1 to 9, which puts the sum in
                    ' column 10, under the amount column of the data rows.
                    oneResult.Text = "合计:"
                    oneResult.SubItems.Add(" ")
                    oneResult.SubItems.Add(" ")
                    oneResult.SubItems.Add(" ")
                    oneResult.SubItems.Add(" ")
                    oneResult.SubItems.Add(" ")
                    oneResult.SubItems.Add(" ")
                    oneResult.SubItems.Add(" ")
                    oneResult.SubItems.Add(" ")
                    oneResult.SubItems.Add(" ")
                    oneResult.SubItems.Add(Trim(dbCash.ToString()))
                    oneResult.SubItems.Add(" ")
                    oneResult.SubItems.Add(" ")
                    oneResult.SubItems.Add(" ")
                    oneResult.UseItemStyleForSubItems = True
                    oneResult.BackColor = Color.MistyRose
                    ListView1.Items.Add(oneResult)
                End If
            End If

            mds.Clear()
        End If
        ' If the earlier selected position is beyond the new row count, nothing is selected. For
        ' example, if row 5 was selected and the new query returns 3 rows, no row is selected.
        If ListView1.Items.Count > iSelectedIndex Then
            ListView1.Items.Item(iSelectedIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
errElse:
        ' The wait indicator is closed on both the normal and the error path. Any new early exit
        ' added to this method must also close it, or the indicator stays on screen.
        UcWaiterFor1.CloseWaitFor()
        MsgBox("查询失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo errElse

        Dim strHeader As String

        ' The subtitle repeats the filters as they now stand on the form: which time column was
        ' used, the date range to the minute, the operator and the payment type.
        If Trim(ComboBox0.Text) = "结账时间" Then
            strHeader = "结账时间:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 操作员:" & Trim(ComboBox1.Text) & ", 付款方式:" & Trim(ComboBox2.Text)
        Else
            strHeader = "入账时间:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 操作员:" & Trim(ComboBox1.Text) & ", 付款方式:" & Trim(ComboBox2.Text)
        End If

        Dim objPrint As New frmListViewPrintSet

        ' The print dialog gets the list itself and is shown modally, so the code below runs only
        ' after it closes.
        objPrint.m_objListView = ListView1
        objPrint.m_strReportTitle = Me.Text
        objPrint.m_strReportSubTitle = strHeader
        objPrint.ShowDialog()
        ' If the dialog reports that its settings were saved, the column configuration is read
        ' again and header clicking is set by the same rule as on load.
        If objPrint.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        objPrint.Dispose()
        objPrint = Nothing
        Exit Sub
errElse:
        Err.Clear()

    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box runs the query right away, with the same filters as the query
        ' button.
        If e.KeyCode = Keys.Enter Then
            RefreshReport()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo errElse

        ' After a combo box selection, focus moves to the search box so the user can type and
        ' press Enter to run the query.
        TextBox1.Focus()
        Exit Sub
errElse:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo errElse

        TextBox1.Focus()
        Exit Sub
errElse:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        '开始时间不能早于服务器上存储的上一次日结时间,否则客人已结账离店的单据将被查询到
        On Error GoTo errElse

        ' Unless long-range queries are allowed, a start earlier than the stored server day is
        ' moved forward to that day, keeping the chosen time of day. For example, an earlier day
        ' at 08:00:00 becomes the server day at 08:00:00.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If

        Exit Sub
errElse:
        Err.Clear()
    End Sub

End Class
