' Builds a day report of room rows whose Cancel_Date falls in a 24-hour window starting at the
' chosen date plus the night-check time, and lists them in ListView1 with a closing totals row.
' Load fills the filter combo boxes before the first refresh, and every later refresh (button,
' Enter key, or a successful edit) rebuilds the SQL from the current filter controls. The shared
' sqlstr string and mds data set are reused by both queries and cleared around each one. Each
' handler swallows its own errors through On Error, so a failure leaves the form as it was rather
' than closing it. Only the refresh shows a message on failure.
Imports DevComponents.DotNetBar
Public Class frmReportDayCheckOut
    ''' <summary>
    ''' Server clock read once at load; only its date part seeds the day picker.
    ''' </summary>
    Private m_datServerTime As DateTime

    Private Sub frmReportDayCheckOut_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error GoTo Error_Handle

        TextBox1.Text = ""
        ' DateTime1 takes the server date and DateTime2 the configured night-check time, so the
        ' first refresh covers the current business day as the server sees it.
        m_datServerTime = GetServerDate()
        DateTime1.Value = m_datServerTime.Date
        DateTime2.Value = main_ParamList.m_datNightCheckTime

        ' Column headers become clickable for sorting only when ReadReportConfigSub returns True;
        ' otherwise ColumnClick is not offered.
        If ReadReportConfigSub(ListView1) Then ListView1.HeaderStyle = ColumnHeaderStyle.Clickable _
        Else ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        ' InitBasicItem must run before RefreshRoomChangeList, because the refresh reads the combo
        ' texts. With an empty ComboBox1 the text would not equal "<所有>" and the query would
        ' filter on an empty Custom_Type.
        InitBasicItem()
        RefreshRoomChangeList()
        GoTo EndLine

Error_Handle:
        Err.Clear()
EndLine:

    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Error_Handle

        ' ListViewSetOrder receives the clicked column index; a sort error is cleared and the list
        ' stays as it was.
        ListViewSetOrder(ListView1, e.Column)
        GoTo EndLine

Error_Handle:
        Err.Clear()
EndLine:

    End Sub


    Private Sub ReSizeForm()
        On Error GoTo Error_Handle

        ' GroupBox1 stretches to the right edge of the client area. GroupBox2 copies that width
        ' and fills the remaining height, and the list keeps a 4 px horizontal and 10 px vertical
        ' margin inside it.
        GroupBox1.Width = ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        GoTo EndLine
Error_Handle:
        Err.Clear()
EndLine:
    End Sub

    Private Sub frmReportDayCheckOut_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        ' Runs on every resize, including during load.
        ReSizeForm()
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo Error_Handle

        ' "<所有>" is the first entry in each combo box and is the value the refresh treats as no
        ' filter.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")
        ' These four labels must match the Case strings in RefreshRoomChangeList exactly, or
        ' choosing one adds no condition.
        ComboBox2.Items.Add("日租房")
        ComboBox2.Items.Add("钟点房")
        ComboBox2.Items.Add("免费房")
        ComboBox2.Items.Add("长包房")
        ' ComboBox3 chooses between Room_BillState 2 and 3 in the refresh.
        ComboBox3.Items.Add("在住")
        ComboBox3.Items.Add("退房")

        ' Customer types are read for the current chain, plus rows with an empty Chain_No that all
        ' chains share.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" + Trim(main_ParamList.m_strCurrentChainNo) + "' OR Chain_No='')"
        sqlstr += " ORDER BY Item_Name ASC"
        ' mds is shared form-level state, so it is emptied before being replaced by the new
        ' result.
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing AndAlso mds.Tables.Count > 0 Then
            Dim RowsCount As Integer = mds.Tables(0).Rows.Count
            If RowsCount > 0 Then
                For i As Integer = 0 To RowsCount - 1
                    ' Null names are skipped, so the combo box holds only real type names after
                    ' "<所有>".
                    If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                        ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                    End If
                Next
            End If
        End If

        If mds IsNot Nothing Then mds.Clear()

        ' Each box is reset to "<所有>" so the first refresh applies no type, rental-mode or state
        ' filter.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"

        GoTo EndLine

Error_Handle:
        Err.Clear()
EndLine:

    End Sub

    Private Sub RefreshRoomChangeList()
        On Error GoTo Error_Handle

        Dim li As ListViewItem
        Dim dblTotal As Double, dblPrice As Double, datTime As DateTime, strTime As String
        Dim intListIndex As Integer, intCount As Integer, intIndex As Integer
        ' These four counters hold the long-stay, free, hourly and total room counts for the
        ' totals row.
        Dim lngLong As Long, lngFreebie As Long, lngTime As Long, lngTotal As Long

        lngTime = 0 : lngFreebie = 0 : lngLong = 0 : lngTotal = 0
        dblTotal = 0
        intListIndex = 0
        ' The selected row index is saved before the list is cleared so the same position can be
        ' reselected after reloading. Index 0 is the default when nothing is selected.
        If ListView1.SelectedItems.Count > 0 Then intListIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        ' Window start is the date from DateTime1 joined with the time from DateTime2. With
        ' DateTime2 at 06:00:00, the range runs from 06:00:00 on the chosen day up to, but not
        ' including, 06:00:00 on the next day.
        strTime = DateTime1.Value.ToString("yyyy-MM-dd") + " " + DateTime2.Value.ToString("HH:mm:ss")
        ' The string is converted back to a DateTime so one day can be added to give the exclusive
        ' end of the window.
        datTime = strTime
        datTime = datTime.AddDays(1)

        sqlstr = "SELECT a.Order_No,a.ListNo,a.Room_No,a.Room_BillState,a.Room_Price,a.RoomPrice,a.SelectRoomTime,a.Cancel_Date,a.Sited_Days,a.Sited_TimeFlag,a.Sited_FreeFlag,"
        sqlstr += "a.Sited_LongFlag,b.Custom_Type,a.Man_Name,a.Man_Sex,a.Man_Count,a.Man_IDType,a.Man_IDNo,a.Man_Address FROM TR_Order_Room_List a,TR_Order_Inform b"
        ' Only orders in state 0, 1 or 3 and rooms in bill state 1, 2 or 3 are listed. ComboBox3
        ' can narrow the bill state further to 2 or 3.
        sqlstr += " WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1 OR b.Order_State=3) AND (a.Room_BillState=1 OR a.Room_BillState=2 OR a.Room_BillState=3)"
        sqlstr += " AND a.Cancel_Date>='" + strTime + "' AND a.Cancel_Date<'" + datTime.ToString("yyyy-MM-dd HH:mm:ss") + "' AND b.Chain_No='" + Trim(main_ParamList.m_strCurrentChainNo) + "'"
        If Trim(ComboBox1.Text) <> "<所有>" Then
            ' Single quotes are doubled so the chosen text stays inside the SQL string literal.
            sqlstr += " AND b.Custom_Type='" + Replace(Trim(ComboBox1.Text), "'", "''") + "'"
        End If

        ' "<所有>" or any unmatched text adds no rental-mode condition.
        Select Case Trim(ComboBox2.Text)
            Case "日租房"
                ' Daily rooms are rows with none of the hourly, free and long-stay flags set.
                sqlstr += " AND a.Sited_TimeFlag=0 AND a.Sited_FreeFlag=0 AND a.Sited_LongFlag=0"
            Case "钟点房"
                sqlstr += " AND a.Sited_TimeFlag=1"
            Case "免费房"
                sqlstr += " AND a.Sited_FreeFlag=1"
            Case "长包房"
                sqlstr += " AND a.Sited_LongFlag=1"
        End Select

        Select Case Trim(ComboBox3.Text)
            Case "在住"
                sqlstr += " AND a.Room_BillState=2"
            Case "退房"
                sqlstr += " AND a.Room_BillState=3"
        End Select

        ' One search text is matched exactly against order number, room number, ID type, ID number
        ' and sex, and as a substring against name and address.
        If Trim(TextBox1.Text).Length > 0 Then
            strTime = Trim(TextBox1.Text)
            strTime = Replace(strTime, "'", "''")
            sqlstr += " AND (a.Order_No='" + strTime + "' OR a.Room_No='" + strTime + "' OR a.Man_Name LIKE '%" + strTime + "%' OR a.Man_IDType='" + strTime + "'"
            sqlstr += " OR a.Man_IDNo='" + strTime + "' OR Man_Address LIKE '%" + strTime + "%' OR a.Man_Sex='" + strTime + "')"
        End If
        sqlstr += " ORDER BY a.Room_No ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing AndAlso mds.Tables.Count > 0 Then
            intCount = mds.Tables(0).Rows.Count
            If intCount > 0 Then
                ' The row count is reduced by one so the For loop's inclusive upper bound stops at
                ' the last row.
                intCount -= 1
                For intIndex = 0 To intCount
                    li = New ListViewItem
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Order_No")) Then
                        li.Text = Trim(mds.Tables(0).Rows(intIndex).Item("Order_No"))
                    Else
                        li.Text = " "
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Room_No")) Then
                        li.SubItems.Add(Trim(mds.Tables(0).Rows(intIndex).Item("Room_No")))
                    Else
                        li.SubItems.Add(" ")
                    End If
                    ' Bill states 1 and 2 both display as "入住"; only state 3 displays as "退房". A
                    ' null state also shows "入住".
                    strTime = "入住"
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Room_BillState")) Then
                        If mds.Tables(0).Rows(intIndex).Item("Room_BillState") = 3 Then
                            strTime = "退房"
                        End If
                    End If
                    li.SubItems.Add(strTime)
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Room_Price")) Then
                        ' Room_Price is shown as-is. Only the RoomPrice column below feeds the
                        ' total.
                        dblPrice = mds.Tables(0).Rows(intIndex).Item("Room_Price")
                        li.SubItems.Add(Trim(dblPrice.ToString))

                    Else
                        li.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("RoomPrice")) Then
                        dblPrice = mds.Tables(0).Rows(intIndex).Item("RoomPrice")
                        li.SubItems.Add(Trim(dblPrice.ToString))
                        ' Null RoomPrice values are skipped, so the total covers only rows with a
                        ' value.
                        dblTotal += dblPrice
                    Else
                        li.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("SelectRoomTime")) Then
                        datTime = mds.Tables(0).Rows(intIndex).Item("SelectRoomTime")
                        li.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                    Else
                        li.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Cancel_Date")) Then
                        datTime = mds.Tables(0).Rows(intIndex).Item("Cancel_Date")
                        li.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                    Else
                        li.SubItems.Add(" ")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Sited_Days")) Then
                        li.SubItems.Add(Trim(mds.Tables(0).Rows(intIndex).Item("Sited_Days").ToString))
                    Else
                        li.SubItems.Add(" ")
                    End If
                    ' The type label is overwritten in order long-stay, hourly, free, so with
                    ' several flags set the last matching one wins. Each counter is incremented
                    ' separately, though. A row with both the hourly and free flags shows "免费" yet
                    ' adds 1 to both lngTime and lngFreebie, while lngTotal rises by 1 for every
                    ' row.
                    strTime = "日租"
                    lngTotal += 1
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Sited_LongFlag")) AndAlso mds.Tables(0).Rows(intIndex).Item("Sited_LongFlag") > 0 Then
                        strTime = "长包"
                        lngLong += 1
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Sited_TimeFlag")) AndAlso mds.Tables(0).Rows(intIndex).Item("Sited_TimeFlag") > 0 Then
                        strTime = "钟点"
                        lngTime += 1
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Sited_FreeFlag")) AndAlso mds.Tables(0).Rows(intIndex).Item("Sited_FreeFlag") > 0 Then
                        strTime = "免费"
                        lngFreebie += 1
                    End If
                    li.SubItems.Add(strTime)
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Custom_Type")) Then
                        li.SubItems.Add(Trim(mds.Tables(0).Rows(intIndex).Item("Custom_Type")))
                    Else
                        li.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Man_Name")) Then
                        strTime = Trim(mds.Tables(0).Rows(intIndex).Item("Man_Name"))
                        ' The name is passed through CreateGuestInformPSW with mode 0 before
                        ' display. The ID number uses mode 1 and the address uses mode 3.
                        strTime = main_ParamList.CreateGuestInformPSW(0, strTime)
                        li.SubItems.Add(strTime)
                    Else
                        li.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Man_Sex")) Then
                        li.SubItems.Add(Trim(mds.Tables(0).Rows(intIndex).Item("Man_Sex")))
                    Else
                        li.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Man_Count")) Then
                        li.SubItems.Add(Trim(mds.Tables(0).Rows(intIndex).Item("Man_Count").ToString))
                    Else
                        li.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Man_IDType")) Then
                        li.SubItems.Add(Trim(mds.Tables(0).Rows(intIndex).Item("Man_IDType")))
                    Else
                        li.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Man_IDNo")) Then
                        strTime = Trim(mds.Tables(0).Rows(intIndex).Item("Man_IDNo"))
                        strTime = main_ParamList.CreateGuestInformPSW(1, strTime)
                        li.SubItems.Add(strTime)
                    Else
                        li.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("Man_Address")) Then
                        strTime = Trim(mds.Tables(0).Rows(intIndex).Item("Man_Address"))
                        strTime = main_ParamList.CreateGuestInformPSW(3, strTime)
                        li.SubItems.Add(strTime)
                    Else
                        li.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intIndex).Item("ListNo")) Then
                        ' ListNo is kept in Tag because Button4_Click passes it, with the order
                        ' number, to ShowCheckInEdit. A null ListNo becomes "0".
                        li.Tag = Trim(mds.Tables(0).Rows(intIndex).Item("ListNo").ToString)
                    Else
                        li.Tag = "0"
                    End If
                    ListView1.Items.Add(li)
                Next
                ' The totals row is added only when the query returned rows. Its cells line up
                ' with the data columns: the price sum sits under the RoomPrice column, and the
                ' hourly, free, long-stay and total counts sit under later columns. It has 15
                ' sub-items like a data row.
                li = New ListViewItem
                li.Text = "合计:"
                li.SubItems.Add(" ")
                li.SubItems.Add(" ")
                li.SubItems.Add(" ")
                li.SubItems.Add(Trim(dblTotal.ToString))
                li.SubItems.Add("钟点房:" + Trim(lngTime.ToString))
                li.SubItems.Add("免费房:" + Trim(lngFreebie.ToString))
                li.SubItems.Add(" ")
                li.SubItems.Add(" ")
                li.SubItems.Add("长包房:" + Trim(lngLong.ToString))
                li.SubItems.Add("总房数:" + Trim(lngTotal.ToString))
                li.SubItems.Add(" ")
                li.SubItems.Add(" ")
                li.SubItems.Add(" ")
                li.SubItems.Add(" ")
                li.SubItems.Add(" ")
                ' With item style applied to sub-items, the MistyRose background covers the whole
                ' row and marks it as the totals row.
                li.UseItemStyleForSubItems = True
                li.BackColor = Color.MistyRose
                ListView1.Items.Add(li)
            End If
        End If
        If mds IsNot Nothing Then mds.Clear()

        ' Reselects the saved position only if the new list is long enough. Otherwise nothing is
        ' selected.
        If ListView1.Items.Count > intListIndex Then ListView1.Items(intListIndex).Selected = True
        UcWaiterFor1.Visible = False

        GoTo EndLine

Error_Handle:
        ' The wait indicator is hidden on failure as well, so a failed query does not leave it
        ' showing.
        UcWaiterFor1.Visible = False
        MsgBox("刷新数据出错:" + Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
EndLine:

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error GoTo Error_Handle

        Dim m_frmSet As New frmListViewPrintSet

        ' The print-settings form gets the live ListView and the window title. The subtitle
        ' records the date, time, customer type, rental mode, search text, print time and user.
        m_frmSet.m_objListView = ListView1
        m_frmSet.m_strReportTitle = Me.Text
        With m_frmSet
            .m_strReportSubTitle = "酒店日期:" + DateTime1.Value.ToString("yyyy-MM-dd") + " " + DateTime2.Value.ToString("HH:mm") _
            + ", 客源类型:" + Trim(ComboBox1.Text) + ", 方式:" + Trim(ComboBox2.Text) + ", 查找:" + Trim(TextBox1.Text) _
            + ", 打印:" + Now.ToString("yyyy-MM-dd HH:mm") + ", 打印人:" + Trim(main_ParamList.m_strUserName)
        End With
        m_frmSet.ShowDialog()
        ' When the dialog reports that column settings were saved, the column layout and header
        ' clickability are reloaded from the report configuration.
        If m_frmSet.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then ListView1.HeaderStyle = ColumnHeaderStyle.Clickable _
            Else ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        m_frmSet.Dispose()
        m_frmSet = Nothing

        GoTo EndLine
Error_Handle:
        Err.Clear()
EndLine:

    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        ' Pressing Enter in the search box runs the same refresh as Button1.
        If e.KeyCode = Keys.Enter Then Button1_Click(sender, e)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        On Error GoTo Error_Handle

        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            ' The totals row is recognised only by its "合计:" text and is never opened for editing.
            If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
            ' The list is reloaded only when ShowCheckInEdit returns True, so cancelling the edit
            ' leaves the rows and selection untouched.
            If ShowCheckInEdit(Trim(ListView1.SelectedItems(0).Text), Trim(ListView1.SelectedItems(0).Tag), "", False, "", False, False, Nothing, False) Then
                RefreshRoomChangeList()
            End If
        End If

        GoTo EndLine
Error_Handle:
        Err.Clear()
EndLine:

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo Error_Handle
        ' Changing a filter only moves focus to the search box. The list is not refreshed until
        ' Button1 or Enter.
        TextBox1.Focus()
        GoTo EndLine
Error_Handle:
        Err.Clear()
EndLine:

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo Error_Handle
        TextBox1.Focus()
        GoTo EndLine
Error_Handle:
        Err.Clear()
EndLine:

    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        ' A double-click opens the selected row exactly as Button4 does, including skipping the
        ' totals row.
        Button4_Click(sender, e)
    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(sender As Object, e As EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo Error_Handle
        ' Unless m_blnReportFindLongDay is set, the picker cannot go earlier than
        ' m_datReportServerDay. An earlier pick is moved to that day, keeping the picker's own
        ' time of day.
        If main_ParamList.m_blnReportFindLongDay = False AndAlso DateTime1.Value < main_ParamList.m_datReportServerDay Then
            DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") + " " + DateTime1.Value.ToString("HH:mm:ss")
        End If
        GoTo EndLine
Error_Handle:
        Err.Clear()
EndLine:
    End Sub

End Class
