''' <summary>
''' Shows a report of room rows whose room-selection time falls in a one-day window that starts at a
''' chosen date and time, for the current chain. The rows can be filtered by customer source type,
''' maker, rental kind and free-text search. Load fills the filter combo boxes through InitBasicItem
''' and then builds the list through RefreshRoomChangeList, which appends a highlighted totals row.
''' The query button, Enter in the search box and a successful edit all rerun that same refresh,
''' reusing the mds dataset and the sqlstr string and clearing the dataset after each read. Most
''' handlers catch any error with On Error GoTo and drop the rest of that handler.
''' </summary>
Public Class frmReportDayComeIn
    ''' <summary>
    ''' Server date-time read once at load; only its date part is used, to seed the report day
    ''' picker.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmReportDayComeIn_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo LocalErr

        TextBox1.Text = ""
        ' The report day starts on the server's date, and the time of day comes from the
        ' night-check time parameter, so the window begins at that cutoff rather than at midnight.
        m_datServerTime = GetServerDate()
        DateTime1.Value = m_datServerTime.Date
        DateTime2.Value = main_ParamList.m_datNightCheckTime

        ' Column layout comes from the saved report configuration; sorting by header click is
        ' enabled only when that load returns True.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' Order matters: InitBasicItem sets each filter combo to the all entry, and
        ' RefreshRoomChangeList skips a filter only when its text equals that entry, so refreshing
        ' first would filter on empty text.
        Call InitBasicItem()
        Call RefreshRoomChangeList()
        Exit Sub
LocalErr:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo LocalErr

        ' Sorting is delegated to ListViewSetOrder with the index of the clicked column.
        Call ListViewSetOrder(ListView1, e.Column)
        Exit Sub
LocalErr:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo LocalErr

        ' Both group boxes stretch to the client area's right edge and the lower one to its
        ' bottom; the list keeps a 4-pixel width inset and a 10-pixel height inset inside it.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
LocalErr:
        Err.Clear()
    End Sub

    Private Sub frmReportDayComeIn_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills the three filter combo boxes, each starting with the all entry: the rental-kind box
    ''' from fixed entries, and the customer-source and maker boxes from one database query.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo LocalErr

        Dim iRMID, iCount, i As Integer
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")
        ComboBox2.Items.Add("日租房")
        ComboBox2.Items.Add("钟点房")
        ComboBox2.Items.Add("免费房")
        ComboBox2.Items.Add("长包房")
        ' One UNION query returns two lists tagged by the constant RMID: 1 for user names from the
        ' permission tables and 2 for customer-source items. Both are limited to the current chain
        ' or a chain-wide value, and ORDER BY RMID,Item_Name keeps each list sorted.
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    For i = 0 To iCount - 1 Step 1
                        ' A null RMID becomes 0, which matches neither branch, so that row is
                        ' skipped; rows with a null name are skipped as well.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("RMID")) = False Then
                            iRMID = mds.Tables(0).Rows(i).Item("RMID")
                        Else
                            iRMID = 0
                        End If

                        ' Tag 2 feeds the customer-source box (ComboBox1) and tag 1 the maker box
                        ' (ComboBox3), matching the Custom_Type and MadeMan columns that
                        ' RefreshRoomChangeList filters them against.
                        If iRMID = 2 Then
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                                ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                            End If
                        ElseIf iRMID = 1 Then
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                                ComboBox3.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                            End If
                        End If
                    Next i
                End If
            End If
            mds.Clear()
        End If

        ' Setting the text to the all entry is what makes the first refresh apply no filter for
        ' these boxes.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"

        Exit Sub
LocalErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from a query built from the current filter controls, appends a totals
    ''' row, and reselects the previously selected index if it still exists.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo LocalErr

        Dim m_datCheckOut As Date
        Dim items As ListViewItem
        Dim iCount, iData, i As Integer
        Dim m_sngRoomPrice, m_sngPrice As Double
        Dim m_lngShiJinRoom, m_lngMianFeiRoom, m_lngLongTermRoom As Long
        Dim m_lngTotalRoom As Long

        m_lngShiJinRoom = 0
        m_lngMianFeiRoom = 0
        m_lngLongTermRoom = 0
        m_lngTotalRoom = 0
        m_sngRoomPrice = 0
        iData = 0
        ' Only the index of the selection is kept, not its order number, so after the list changes
        ' the same position may point at a different row or at the totals row.
        If ListView1.SelectedItems.Count > 0 Then iData = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()

        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        Dim m_datExpire As Date
        ' The window starts at the picked day plus the picked time of day and ends exactly one day
        ' later. For example, day D at 06:00 selects rows with SelectRoomTime from D 06:00 up to,
        ' but not including, D+1 06:00.
        Dim m_strDate As String = DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm:ss")
        m_datExpire = CDate(m_strDate)
        m_datExpire = m_datExpire.AddDays(1)
        sqlstr = "SELECT a.Order_No,a.ListNo,a.Room_No,a.Room_BillState,a.Room_Price,a.RoomPrice,a.SelectRoomTime,a.Cancel_Date,a.Sited_Days,a.Sited_TimeFlag,a.Sited_FreeFlag,"
        sqlstr = sqlstr & "a.Sited_LongFlag,b.Custom_Type,a.Man_Name,a.Man_Sex,a.Man_Count,a.Man_IDType,a.Man_IDNo,a.Man_Address,b.MadeMan,b.SalerName FROM TR_Order_Room_List a,TR_Order_Inform b"
        ' Only orders in states 0, 1 or 3 and room rows in bill states 1, 2 or 3 are included.
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1 OR b.Order_State=3) AND (a.Room_BillState=1 OR a.Room_BillState=2 OR a.Room_BillState=3)"
        sqlstr = sqlstr & " AND a.SelectRoomTime>='" & m_strDate & "' AND a.SelectRoomTime<'" & m_datExpire.ToString("yyyy-MM-dd HH:mm:ss") & "' AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' A filter box is ignored only when its trimmed text is exactly the all entry; embedded
        ' single quotes are doubled so the typed text stays inside the SQL literal.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If

        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.MadeMan='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If

        ' Day rental means neither the hourly flag nor the free flag is set, while each other kind
        ' tests a single flag, so a row with several flags can match more than one choice. Any
        ' text not listed, including the all entry, adds no condition.
        Select Case Trim(ComboBox2.Text)
            Case "日租房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=0 AND a.Sited_FreeFlag=0"
            Case "钟点房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=1"
            Case "免费房"
                sqlstr = sqlstr & " AND a.Sited_FreeFlag=1"
            Case "长包房"
                sqlstr = sqlstr & " AND a.Sited_LongFlag=1"
        End Select

        ' Search text is matched exactly against order number, room number, ID type, ID number and
        ' sex, and as a substring of guest name and address. m_strDate serves here only as a
        ' scratch string holding the escaped text.
        If Trim(TextBox1.Text).Length > 0 Then
            m_strDate = Replace(Trim(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & m_strDate & "' OR a.Room_No='" & m_strDate & "' OR a.Man_Name LIKE '%" & m_strDate & "%' OR a.Man_IDType='" & m_strDate & "'"
            sqlstr = sqlstr & " OR a.Man_IDNo='" & m_strDate & "' OR Man_Address LIKE '%" & m_strDate & "%' OR a.Man_Sex='" & m_strDate & "')"
        End If

        sqlstr = sqlstr & " ORDER BY a.Room_No ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount = iCount - 1
                    For i = 0 To iCount Step 1
                        items = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) = False Then
                            items.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        Else
                            items.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                            items.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_No")))
                        Else
                            items.SubItems.Add(" ")
                        End If

                        ' Status defaults to the check-in label when bill state is 2 or null; 3
                        ' shows checked out, 1 shows reserved, and 0 shows the pre-arranged label.
                        m_strDate = "入住"
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_BillState")) = False Then
                            If mds.Tables(0).Rows(i).Item("Room_BillState") = 3 Then
                                m_strDate = "退房"
                            ElseIf mds.Tables(0).Rows(i).Item("Room_BillState") = 1 Then
                                m_strDate = "预订"
                            ElseIf mds.Tables(0).Rows(i).Item("Room_BillState") = 0 Then
                                m_strDate = "预排"
                            End If
                        End If
                        items.SubItems.Add(m_strDate)

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_Price")) = False Then
                            m_sngPrice = mds.Tables(0).Rows(i).Item("Room_Price")
                            items.SubItems.Add(Trim(m_sngPrice.ToString))
                        Else
                            items.SubItems.Add(" ")
                        End If

                        ' Only RoomPrice is added into the total; Room_Price is displayed but
                        ' never accumulated.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("RoomPrice")) = False Then
                            m_sngPrice = mds.Tables(0).Rows(i).Item("RoomPrice")
                            items.SubItems.Add(Trim(m_sngPrice.ToString))

                            m_sngRoomPrice = m_sngRoomPrice + m_sngPrice
                        Else
                            items.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("SelectRoomTime")) = False Then
                            m_datCheckOut = mds.Tables(0).Rows(i).Item("SelectRoomTime")
                            items.SubItems.Add(m_datCheckOut.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            items.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Cancel_Date")) = False Then
                            m_datCheckOut = mds.Tables(0).Rows(i).Item("Cancel_Date")
                            items.SubItems.Add(m_datCheckOut.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            items.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sited_Days")) = False Then
                            items.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sited_Days").ToString))
                        Else
                            items.SubItems.Add(" ")
                        End If

                        ' Every row counts toward the room total. Label precedence is free over
                        ' hourly over long-term, because later checks overwrite the label, yet
                        ' each counter is raised on its own. With three rows, one flagged both
                        ' long-term and hourly, that row is labelled hourly and the totals read
                        ' long-term 1, hourly 1, total 3.
                        m_strDate = "日租"
                        m_lngTotalRoom = m_lngTotalRoom + 1
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sited_LongFlag")) = False Then
                            If mds.Tables(0).Rows(i).Item("Sited_LongFlag") > 0 Then
                                m_strDate = "长包"
                                m_lngLongTermRoom = m_lngLongTermRoom + 1
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sited_TimeFlag")) = False Then
                            If mds.Tables(0).Rows(i).Item("Sited_TimeFlag") > 0 Then
                                m_strDate = "钟点"
                                m_lngShiJinRoom = m_lngShiJinRoom + 1
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Sited_FreeFlag")) = False Then
                            If mds.Tables(0).Rows(i).Item("Sited_FreeFlag") > 0 Then
                                m_strDate = "免费"
                                m_lngMianFeiRoom = m_lngMianFeiRoom + 1
                            End If
                        End If
                        items.SubItems.Add(m_strDate)

                        If IsDBNull(mds.Tables(0).Rows(i).Item("MadeMan")) = False Then
                            items.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("MadeMan")))
                        Else
                            items.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SalerName")) = False Then
                            items.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("SalerName")))
                        Else
                            items.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) = False Then
                            items.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Type")))
                        Else
                            items.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Man_Name")) = False Then
                            m_strDate = Trim(mds.Tables(0).Rows(i).Item("Man_Name"))
                            ' Guest name here, and ID number and address below, each go through
                            ' CreateGuestInformPSW with modes 0, 1 and 3 before display, so the
                            ' list shows what that routine returns rather than the raw column.
                            m_strDate = main_ParamList.CreateGuestInformPSW(0, m_strDate)
                            items.SubItems.Add(m_strDate)
                        Else
                            items.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Man_Sex")) = False Then
                            items.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Man_Sex")))
                        Else
                            items.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Man_Count")) = False Then
                            items.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Man_Count").ToString))
                        Else
                            items.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Man_IDType")) = False Then
                            items.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Man_IDType")))
                        Else
                            items.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Man_IDNo")) = False Then
                            m_strDate = Trim(mds.Tables(0).Rows(i).Item("Man_IDNo"))
                            m_strDate = main_ParamList.CreateGuestInformPSW(1, m_strDate)
                            items.SubItems.Add(m_strDate)
                        Else
                            items.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Man_Address")) = False Then
                            m_strDate = Trim(mds.Tables(0).Rows(i).Item("Man_Address"))
                            m_strDate = main_ParamList.CreateGuestInformPSW(3, m_strDate)
                            items.SubItems.Add(m_strDate)
                        Else
                            items.SubItems.Add(" ")
                        End If

                        ' Tag holds the room row's ListNo as text, or "0" when it is null;
                        ' Button4_Click passes it along with the order number to the edit form.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                            items.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            items.Tag = "0"
                        End If

                        ListView1.Items.Add(items)
                    Next

                    ' The totals row is added only when the query returned rows. Its 17 subitems
                    ' line up with the data columns: the RoomPrice sum sits under the RoomPrice
                    ' column and the category counts fill otherwise blank cells, so its cell count
                    ' must change whenever a data column is added.
                    items = New ListViewItem
                    items.Text = "合计:"
                    items.SubItems.Add(" ")
                    items.SubItems.Add(" ")
                    items.SubItems.Add(" ")
                    items.SubItems.Add(Trim(m_sngRoomPrice.ToString))
                    items.SubItems.Add("钟点房:" & Trim(m_lngShiJinRoom.ToString))
                    items.SubItems.Add("免费房:" & Trim(m_lngMianFeiRoom.ToString))
                    items.SubItems.Add(" ")
                    items.SubItems.Add(" ")
                    items.SubItems.Add(" ")
                    items.SubItems.Add(" ")
                    items.SubItems.Add("长包房:" & Trim(m_lngLongTermRoom.ToString))
                    items.SubItems.Add("总房数:" & Trim(m_lngTotalRoom.ToString))
                    items.SubItems.Add(" ")
                    items.SubItems.Add(" ")
                    items.SubItems.Add(" ")
                    items.SubItems.Add(" ")
                    items.SubItems.Add(" ")
                    ' The totals row is marked by its first-cell text and its background colour;
                    ' Button4_Click relies on that text to refuse to edit it.
                    items.UseItemStyleForSubItems = True
                    items.BackColor = Color.MistyRose
                    ListView1.Items.Add(items)
                End If
            End If
            mds.Clear()
        End If
        ' Reselects the saved index; when the list is now empty or shorter than that index,
        ' nothing is selected.
        If ListView1.Items.Count > iData Then ListView1.Items.Item(iData).Selected = True
        UcWaiterFor1.Visible = False
        Exit Sub
LocalErr:
        ' The error path still hides the wait indicator so it does not stay on screen after a
        ' failed query.
        UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        On Error GoTo LocalErr

        ' The print-setup form receives the list itself plus a subtitle summarising day, time,
        ' source-type filter, rental kind, search text, print time and printing user.
        Dim frmPrintSet As New frmListViewPrintSet
        frmPrintSet.m_objListView = ListView1
        frmPrintSet.m_strReportTitle = Me.Text
        With frmPrintSet
            .m_strReportSubTitle = "酒店日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm") & _
                ", 客源类型:" & Trim(ComboBox1.Text) & _
                ", 方式:" & Trim(ComboBox2.Text) & _
                ", 查找:" & Trim(TextBox1.Text) & _
                ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & _
                ", 打印人:" & Trim(main_ParamList.m_strUserName)
        End With
        Call frmPrintSet.ShowDialog()

        ' When the print-setup form saved a new column configuration, the layout and header
        ' clickability are reloaded so the list reflects it.
        If frmPrintSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        frmPrintSet.Dispose()
        frmPrintSet = Nothing
        Exit Sub
LocalErr:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Pressing Enter in the search box runs the same refresh as the query button.
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        On Error GoTo LocalErr

        ' Editing needs a selected data row; the totals row is recognised by its first-cell text
        ' and ignored.
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub

        ' Order number and the ListNo tag identify the room row for the edit form; a True return
        ' is taken to mean data changed, so the list is reloaded.
        If ShowCheckInEdit(Trim(ListView1.SelectedItems(0).Text), Trim(ListView1.SelectedItems(0).Tag), "", False, "", False, False, Nothing, False) Then
            Call RefreshRoomChangeList()
        End If

        Exit Sub
LocalErr:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo LocalErr

        ' Choosing a filter only moves focus to the search box; the list is not refreshed until
        ' the query button is pressed or Enter is hit.
        TextBox1.Focus()
        Exit Sub
LocalErr:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo LocalErr

        TextBox1.Focus()
        Exit Sub
LocalErr:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click goes through the same checks and edit flow as the edit button.
        Call Button4_Click(sender, e)
    End Sub

    Private Sub Button3_Click(sender As Object, e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(sender As Object, e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo LocalErr

        ' Unless long-range lookup is allowed, a day earlier than m_datReportServerDay is pulled
        ' forward to that day while keeping the chosen time of day. The assignment raises this
        ' event again, but the new value is no longer earlier, so it does not loop.
        If main_ParamList.m_blnReportFindLongDay = False AndAlso DateTime1.Value < main_ParamList.m_datReportServerDay Then
            DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
        End If

        Exit Sub
LocalErr:
        Err.Clear()
    End Sub
End Class
