' Builds a staying-guest report for the current chain and shows it in ListView1, one row per
' order, room or room stay, followed by a totals row. RefreshItemList picks one of three SQL
' queries from CheckBoxX3, CheckBoxX2 and CheckBoxX1, and filters it by the two date pickers and
' the two combo boxes. It then loads the result through GetDateSet into the form-level mds and
' converts each row into a ListViewItem with nine fixed columns. The previous selection index is
' saved before the list is cleared and restored afterwards, and the form-level sqlstr and mds are
' overwritten on every refresh.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Management

Partial Public Class frmReportUserJobTJ
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "报表"

    ''' <summary>
    ''' Rebuilds the list from scratch, choosing the row layout from the checkboxes. CheckBoxX3
    ''' gives day-report rows grouped by order and room. Otherwise, CheckBoxX2 gives one row per
    ''' room with its own consumption. With neither, each order gets a header row carrying its
    ''' money, followed by its room rows. CheckBoxX1 switches the last two modes to settled orders
    ''' filtered by settle time.
    ''' </summary>
    Private Sub RefreshItemList()
        ' Any failure jumps to ErrorHandler, which shows the error message, clears the error and returns.
        ' The list keeps whatever rows were already added.
        On Error GoTo ErrorHandler
        ' True when the current row begins a new Order_No group. Grouped modes use it to decide
        ' row colour and which columns a row fills.
        Dim NewGrp As Boolean

        Dim ItemX As ListViewItem

        ' Holds the order number of the previous row. Grouping only works because every query
        ' sorts by Order_No first, so rows of one order arrive together.
        Dim LastOrderNo As String
        Dim CurrentOrderNo As String

        ' Summed from SumScore and shown in the money column of the totals row.
        Dim dblTotalMoney As Double = 0.0 'moeny that be in guest room
        Dim dblItemValue As Double

        ' Stays 0 when nothing was selected, so after a refresh the first row gets selected
        ' whenever the list is non-empty.
        Dim iSelectedIndex As Int32 = 0

        Dim iRowCount As Int32
        ' First holds the row count, then is lowered by one so it can serve as the last index of
        ' the For loops.
        Dim iDataCount As Int32

        Dim strTempValue As String

        ' Set only in the CheckBoxX3 loop, to mark hourly rows whose count is converted into days.
        Dim logGetFlag As Boolean

        Dim dateTemp As DateTime

        ' Running total of stay days shown in column 3 of the totals row. Hourly counts are
        ' converted to days in CheckBoxX3 mode only.
        Dim dblSumTimeDays As Double = 0.0

        Dim iRoomState As Integer

        '获取选择的条目
        If Me.ListView1.SelectedItems.Count > 0 Then
            ' Read before Items.Clear, because clearing the list drops the selection.
            iSelectedIndex = Me.ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()
        Me.TabControl1.Tabs.Item(0).Tag = "1"

        ' Day-report mode reads TR_RepHotelDayList and groups by order, room and stay flags.
        ' Sited_Days is the number of day rows in range, so a room with three matching day rows
        ' shows 3. SumScore is the sum of TJ_SumVal, and Room_BillState is the constant 7.
        ' SelectRoomTime fills both MadeTime and CheckInTime.
        If Me.CheckBoxX3.Checked = True Then
            sqlstr = "SELECT Order_No,BListNo,CustomName AS Man_Name,SelectRoomTime AS MadeTime, SelectRoomTime AS CheckInTime,Cancel_Date AS CheckOutTime,MadeMan,"
            sqlstr = sqlstr & " CustomType AS Custom_Type,Room_No,COUNT(ListNo)AS Sited_Days,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,SUM(TJ_SumVal)AS SumScore,7 AS Room_BillState"
            sqlstr = sqlstr & " FROM TR_RepHotelDayList WHERE"
            sqlstr = sqlstr & " Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " And BListNo>0"
            ' Only the date part of each picker is used here. The upper bound gets 23:59:59
            ' appended so that every HotelDate on the end day is included.
            sqlstr = sqlstr & " And HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
            sqlstr = sqlstr & " AND HotelDate<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            ' "<所有>" is the combo entry that means no filter; any other text adds an equality
            ' test. Single quotes are doubled so that a value containing an apostrophe stays
            ' inside the SQL string literal.
            If Trim(Me.ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND CustomType='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(Me.ComboBox1.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND MadeMan='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
            End If
            ' Every non-aggregated column in the SELECT must also appear here, so a column added
            ' to the SELECT has to be added to this list too.
            sqlstr = sqlstr & " GROUP BY Order_No,BListNo,CustomName,SelectRoomTime,Cancel_Date,MadeMan,CustomType,Room_No,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag"
            sqlstr = sqlstr & " ORDER BY Order_No,Room_No ASC"
            ' Column 3 holds stay days in this mode, so its header is renamed. The other modes
            ' reset it to registration time on every refresh.
            Me.ListView1.Columns(3).Text = "入住天数"
        Else
            Me.ListView1.Columns(3).Text = "登记时间"
            If Me.CheckBoxX2.Checked = True Then
                ' Consume rows join on the order number and their room row (BListNo), so each
                ' room row gets only its own room's items.
                sqlstr = "SELECT a.Order_No,b.ListNo AS BListNo,b.Man_Name,a.MadeTime,b.SelectRoomTime AS CheckInTime,b.Cancel_Date AS CheckOutTime,b.TradeMan AS MadeMan,a.Custom_Type,b.Room_No,b.Sited_Days,b.Sited_LongFlag,"
                ' The three tables are joined in the WHERE clause, so a room with no consumption
                ' rows produces no row in this mode.
                sqlstr = sqlstr & " b.Sited_TimeFlag,b.Sited_FreeFlag,SUM(c.Item_Value)AS SumScore,b.Room_BillState FROM TR_Order_Inform a,TR_Order_Room_List b,TR_Consume_List c"

                ' CheckBoxX1 restricts the list to orders with Order_State 3 and filters on their
                ' ReckonTime. Otherwise any order whose state is not 2 is included, filtered on
                ' the room's SelectRoomTime. Both pickers are formatted with their time part here,
                ' unlike the date-only bounds of the day-report query.
                If Me.CheckBoxX1.Checked = True Then
                    sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No And c.Order_No=a.Order_No And c.BListNo=b.ListNo AND a.Order_State=3 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                    sqlstr = sqlstr & " AND a.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                    sqlstr = sqlstr & " AND a.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                Else
                    sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No And c.Order_No=a.Order_No And c.BListNo=b.ListNo AND a.Order_State<>2 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                    sqlstr = sqlstr & " AND b.SelectRoomTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                    sqlstr = sqlstr & " AND b.SelectRoomTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                End If

                If Trim(Me.ComboBox2.Text) <> "<所有>" Then
                    sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
                End If
                If Trim(Me.ComboBox1.Text) <> "<所有>" Then
                    sqlstr = sqlstr & " AND b.TradeMan='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
                End If
                ' Groups by every room column so that SUM(c.Item_Value) gives each room row its
                ' own total.
                sqlstr = sqlstr & " GROUP BY a.Order_No,b.ListNo,b.Man_Name,a.MadeTime,b.SelectRoomTime,b.Cancel_Date,b.TradeMan,a.Custom_Type,b.Room_No,b.Sited_Days,b.Sited_LongFlag,b.Sited_TimeFlag,b.Sited_FreeFlag,b.Room_BillState"
                ' Sorts rooms of one order together; this mode does not group the display, so the
                ' order only fixes the row sequence.
                sqlstr = sqlstr & " ORDER BY a.Order_No,b.Room_No,b.ListNo ASC"
            Else
                'first part
                sqlstr = "SELECT a.Order_No,0 AS BListNo,a.Custom_Name AS Man_Name,a.MadeTime,a.CheckInTime,a.CheckOutTime,a.MadeMan,a.Custom_Type,'' AS Room_No,0 AS Sited_Days,"
                ' First SELECT of a UNION: one row per order, with BListNo 0, an empty Room_No and
                ' zeroed stay fields. SumScore carries the order's whole consumption total, and
                ' because of the join an order with no consumption rows gets no header row.
                sqlstr = sqlstr & "0 AS Sited_LongFlag,0 AS Sited_TimeFlag,0 AS Sited_FreeFlag,SUM(b.Item_Value)AS SumScore,0 AS Room_BillState FROM TR_Order_Inform a,TR_Consume_List b"

                If Me.CheckBoxX1.Checked = True Then
                    sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.Order_State=3 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                    sqlstr = sqlstr & " AND a.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                    sqlstr = sqlstr & " AND a.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                Else
                    sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.Order_State<>2 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                    sqlstr = sqlstr & " AND a.CheckInTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                    sqlstr = sqlstr & " AND a.CheckInTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                End If

                If Trim(Me.ComboBox2.Text) <> "<所有>" Then
                    sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
                End If
                If Trim(Me.ComboBox1.Text) <> "<所有>" Then
                    sqlstr = sqlstr & " AND a.MadeMan='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
                End If
                sqlstr = sqlstr & " GROUP BY a.Order_No,a.Custom_Name,a.MadeTime,a.CheckInTime,a.CheckOutTime,a.MadeMan,a.Custom_Type"

                ' Second SELECT: one row per room of each order, with SumScore 0, so money appears
                ' only on the order header rows. Both SELECTs must return the same number of
                ' columns in the same order for the UNION to work.
                sqlstr = sqlstr & " UNION SELECT a.Order_No,b.ListNo AS BListNo,b.Man_Name,a.MadeTime,b.SelectRoomTime AS CheckInTime,b.Cancel_Date AS CheckOutTime,a.MadeMan,a.Custom_Type,b.Room_No,b.Sited_Days,"
                If Me.CheckBoxX1.Checked = True Then
                    sqlstr = sqlstr & "b.Sited_LongFlag,b.Sited_TimeFlag,b.Sited_FreeFlag,0 AS SumScore,b.Room_BillState FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND a.Order_State=3"
                    sqlstr = sqlstr & " AND a.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                    sqlstr = sqlstr & " AND a.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                Else
                    ' Without CheckBoxX1, room rows are limited to Room_BillState 2 or 3. In both
                    ' branches the date filter uses the order's CheckInTime, not the room's
                    ' SelectRoomTime.
                    sqlstr = sqlstr & "b.Sited_LongFlag,b.Sited_TimeFlag,b.Sited_FreeFlag,0 AS SumScore,b.Room_BillState FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND a.Order_State<>2 And (b.Room_BillState=2 OR b.Room_BillState=3)"
                    sqlstr = sqlstr & " AND a.CheckInTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                    sqlstr = sqlstr & " AND a.CheckInTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                End If

                If Trim(Me.ComboBox2.Text) <> "<所有>" Then
                    sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
                End If
                If Trim(Me.ComboBox1.Text) <> "<所有>" Then
                    sqlstr = sqlstr & " AND a.MadeMan='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
                End If
                ' The first SELECT already filters on chain inside its WHERE; this line adds the
                ' same filter to the second SELECT, which has no chain test of its own.
                sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' "
                ' Applies to the whole UNION. The header row's empty Room_No sorts ahead of any
                ' real room number, so within each order the header comes first, and the display
                ' loop treats that first row as the group start.
                sqlstr = sqlstr & " ORDER BY a.Order_No,Room_No,BListNo ASC"
            End If
        End If

        ' Empties the previous result before the reference is replaced.
        If Not mds Is Nothing Then
            mds.Clear()
        End If

        ' If mds comes back as Nothing, with no tables or with no rows, nothing is added, not even
        ' a totals row, and only the selection restore runs.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iDataCount = mds.Tables(0).Rows.Count
                If iDataCount > 0 Then

                    ' For example, 5 rows give indexes 0 to 4; the day-report totals row adds the
                    ' 1 back to show 5.
                    iDataCount = iDataCount - 1

                    If Me.CheckBoxX3.Checked = True Then

                        LastOrderNo = ""
                        ' Only the first row of each order shows the order number; later rows of
                        ' the same order show a single space. A null Order_No becomes "", which
                        ' matches the initial LastOrderNo, so a leading null row counts as a
                        ' continuation.
                        For iRowCount = 0 To iDataCount
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Order_No")) Then
                                CurrentOrderNo = Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("Order_No")))
                            Else
                                CurrentOrderNo = ""
                            End If

                            ItemX = New ListViewItem

                            If CurrentOrderNo = LastOrderNo Then
                                ItemX.Text = " "
                                NewGrp = False
                            Else
                                ItemX.Text = CurrentOrderNo
                                LastOrderNo = CurrentOrderNo
                                NewGrp = True
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Man_Name")) Then
                                strTempValue = Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("Man_Name")))
                                ' The trimmed guest name is passed through
                                ' main_ParamList.CreateGuestInformPSW with 0 before display, and
                                ' the returned text is what the list shows.
                                strTempValue = main_ParamList.CreateGuestInformPSW(0, strTempValue)
                                ItemX.SubItems.Add(strTempValue)
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Room_No")) Then
                                strTempValue = Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("Room_No")))    '房号
                                ' An empty room number is replaced by a space, the same
                                ' placeholder used for nulls. Each branch adds exactly one
                                ' sub-item, which keeps every later column in its fixed position.
                                If (strTempValue = "") Then
                                    strTempValue = " "
                                End If
                                ItemX.SubItems.Add(strTempValue)
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            '累计入住天次数
                            strTempValue = "日租"
                            ' The label starts as day rental. An hourly flag above 0 switches it
                            ' to "钟点" and sets logGetFlag. A free flag above 0 then overrides the
                            ' label, but logGetFlag keeps its value, so a row that is both free
                            ' and hourly still shows its count as "次".
                            logGetFlag = False
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Sited_TimeFlag")) Then
                                If mds.Tables(0).Rows(iRowCount).Item("Sited_TimeFlag") > 0 Then
                                    logGetFlag = True
                                    strTempValue = "钟点"
                                End If
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Sited_FreeFlag")) Then
                                If mds.Tables(0).Rows(iRowCount).Item("Sited_FreeFlag") > 0 Then
                                    strTempValue = "免费"
                                End If
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Sited_Days")) Then
                                ' Hourly counts are converted to days with m_fltTimeRoomIsDays and
                                ' rounded to one decimal, using Math.Round's default
                                ' round-half-to-even. For example, 3 with a factor of 0.5 shows
                                ' "钟点,3次" and adds 1.5 to the day total.
                                If (logGetFlag = True) Then
                                    strTempValue = strTempValue + "," + Trim(mds.Tables(0).Rows(iRowCount).Item("Sited_Days").ToString) + "次"
                                    dblSumTimeDays = dblSumTimeDays + Math.Round(mds.Tables(0).Rows(iRowCount).Item("Sited_Days") * main_ParamList.m_fltTimeRoomIsDays, 1)
                                Else
                                    strTempValue = strTempValue + "," + Trim(mds.Tables(0).Rows(iRowCount).Item("Sited_Days").ToString) + "天"
                                    dblSumTimeDays = dblSumTimeDays + mds.Tables(0).Rows(iRowCount).Item("Sited_Days")
                                End If
                            Else
                                ' A null Sited_Days keeps the label but adds nothing to the day
                                ' total.
                                strTempValue = strTempValue + ", 天"
                            End If
                            ItemX.SubItems.Add(strTempValue)

                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("CheckInTime")) Then
                                dateTemp = CDate(mds.Tables(0).Rows(iRowCount).Item("CheckInTime"))
                                ItemX.SubItems.Add(dateTemp.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                ItemX.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("CheckOutTime")) Then
                                dateTemp = CDate(mds.Tables(0).Rows(iRowCount).Item("CheckOutTime"))
                                ItemX.SubItems.Add(dateTemp.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            ' In this mode every row's SumScore is added to the money total.
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("SumScore")) Then
                                dblItemValue = CDbl(mds.Tables(0).Rows(iRowCount).Item("SumScore"))
                                dblTotalMoney = dblTotalMoney + dblItemValue
                                ItemX.SubItems.Add(Trim(dblItemValue.ToString))
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("MadeMan")) Then
                                ItemX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("MadeMan"))))
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Custom_Type")) Then
                                ItemX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("Custom_Type"))))
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            ' The order number is kept in Tag even on continuation rows whose
                            ' visible text is blank. SubItems(1).Tag holds the room row number as
                            ' a string, or "0" when it is null.
                            ItemX.Tag = Trim(CurrentOrderNo)
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("BListNo")) Then
                                ItemX.SubItems(1).Tag = Trim(mds.Tables(0).Rows(iRowCount).Item("BListNo").ToString)
                            Else
                                ItemX.SubItems(1).Tag = "0"
                            End If

                            If NewGrp = True Then
                                ' Needed so that BackColor colours the whole row, sub-items
                                ' included, for the first row of each order.
                                ItemX.UseItemStyleForSubItems = True
                                ItemX.BackColor = Color.SeaShell
                            End If

                            Me.ListView1.Items.Add(ItemX)
                        Next

                        ItemX = New ListViewItem
                        ' The totals row adds the same number of sub-items as the data rows, so
                        ' the day total lines up under column 3 and the money under column 6. Its
                        ' empty Tag and "0" sub-item tag mark it as belonging to no order or room.
                        ItemX.Text = "合计:" + Trim((iDataCount + 1).ToString) + "条"
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(Trim(dblSumTimeDays.ToString) + "天")
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(Trim(dblTotalMoney.ToString)) '总金额
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(" ")
                        ItemX.Tag = ""
                        ItemX.SubItems(1).Tag = "0"

                        ItemX.UseItemStyleForSubItems = True
                        ItemX.BackColor = Color.MistyRose   '设置行的风格
                        Me.ListView1.Items.Add(ItemX)
                    ElseIf Me.CheckBoxX2.Checked = True Then

                        ' Room mode does no grouping: each row shows its own order number and gets
                        ' the Linen colour.
                        For iRowCount = 0 To iDataCount
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Order_No")) Then
                                CurrentOrderNo = Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("Order_No")))
                            Else
                                CurrentOrderNo = ""
                            End If

                            ItemX = New ListViewItem

                            ItemX.Text = CurrentOrderNo
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Man_Name")) Then
                                strTempValue = Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("Man_Name")))
                                strTempValue = main_ParamList.CreateGuestInformPSW(0, strTempValue)
                                ItemX.SubItems.Add(strTempValue)
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Room_No")) Then
                                strTempValue = Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("Room_No")))  '房号
                                If (strTempValue = "") Then
                                    strTempValue = " "
                                End If
                                ItemX.SubItems.Add(strTempValue)
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            '累计入住天次数
                            strTempValue = "日租"
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Sited_TimeFlag")) Then
                                If mds.Tables(0).Rows(iRowCount).Item("Sited_TimeFlag") > 0 Then
                                    strTempValue = "钟点"
                                End If
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Sited_FreeFlag")) Then
                                If mds.Tables(0).Rows(iRowCount).Item("Sited_FreeFlag") > 0 Then
                                    strTempValue = "免费"
                                End If
                            End If
                            ' Unlike day-report mode, the suffix is always "天" and Sited_Days is
                            ' added unconverted, even for hourly rows.
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Sited_Days")) Then
                                strTempValue = strTempValue + "," + Trim(mds.Tables(0).Rows(iRowCount).Item("Sited_Days").ToString) + "天"
                                dblSumTimeDays = dblSumTimeDays + mds.Tables(0).Rows(iRowCount).Item("Sited_Days")
                            Else
                                strTempValue = strTempValue + ", 天"
                            End If
                            ' Room_BillState 2 appends "在住" and 7 appends "已住"; any other state
                            ' adds no suffix.
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Room_BillState")) Then
                                iRoomState = CInt(mds.Tables(0).Rows(iRowCount).Item("Room_BillState"))
                                If iRoomState = 2 Then
                                    strTempValue = strTempValue + "  在住"
                                ElseIf iRoomState = 7 Then
                                    strTempValue = strTempValue + "  已住"
                                End If
                            End If
                            ItemX.SubItems.Add(strTempValue)

                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("CheckInTime")) Then
                                dateTemp = CDate(mds.Tables(0).Rows(iRowCount).Item("CheckInTime"))
                                ItemX.SubItems.Add(dateTemp.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                ItemX.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("CheckOutTime")) Then
                                dateTemp = CDate(mds.Tables(0).Rows(iRowCount).Item("CheckOutTime"))
                                ItemX.SubItems.Add(dateTemp.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            ' Each room row carries its own consumption sum, so the money total is
                            ' the sum over all listed rooms.
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("SumScore")) Then
                                dblItemValue = CDbl(mds.Tables(0).Rows(iRowCount).Item("SumScore"))
                                dblTotalMoney = dblTotalMoney + dblItemValue
                                ItemX.SubItems.Add(Trim(dblItemValue.ToString))
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("MadeMan")) Then
                                ItemX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("MadeMan"))))
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Custom_Type")) Then
                                ItemX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("Custom_Type"))))
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            ItemX.UseItemStyleForSubItems = True
                            ItemX.BackColor = Color.Linen '设置行的风格

                            ItemX.Tag = Trim(CurrentOrderNo)
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("BListNo")) Then
                                ItemX.SubItems(1).Tag = Trim(mds.Tables(0).Rows(iRowCount).Item("BListNo").ToString)
                            Else
                                ItemX.SubItems(1).Tag = "0"
                            End If

                            Me.ListView1.Items.Add(ItemX)

                        Next

                        ItemX = New ListViewItem
                        ' The room-mode totals row shows no row count, only the day and money
                        ' totals.
                        ItemX.Text = "合计:"
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(Trim(dblSumTimeDays.ToString) + "天") '累计天数
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(Trim(dblTotalMoney.ToString)) '总金额
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(" ")
                        ItemX.Tag = ""
                        ItemX.SubItems(1).Tag = "0"

                        ItemX.UseItemStyleForSubItems = True
                        ItemX.BackColor = Color.MistyRose   '设置行的风格
                        Me.ListView1.Items.Add(ItemX)
                    Else

                        LastOrderNo = ""
                        ' Header-and-rooms mode: the first row of each order is normally the order
                        ' header produced by the first SELECT, and later rows are its rooms. When
                        ' an order has no header row because it has no consumption, its first room
                        ' row is treated as the header instead.
                        For iRowCount = 0 To iDataCount
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Order_No")) Then
                                CurrentOrderNo = Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("Order_No")))
                            Else
                                CurrentOrderNo = ""
                            End If

                            ItemX = New ListViewItem

                            If CurrentOrderNo = LastOrderNo Then
                                ItemX.Text = " "
                                NewGrp = False
                            Else
                                ItemX.Text = CurrentOrderNo
                                LastOrderNo = CurrentOrderNo
                                NewGrp = True
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Man_Name")) Then
                                strTempValue = Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("Man_Name")))
                                strTempValue = main_ParamList.CreateGuestInformPSW(0, strTempValue)
                                ItemX.SubItems.Add(strTempValue)
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Room_No")) Then
                                strTempValue = Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("Room_No")))   '房号
                                If (strTempValue = "") Then
                                    strTempValue = " "
                                End If
                                ItemX.SubItems.Add(strTempValue)
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            ' Header rows show the order's MadeTime in column 3, while room rows
                            ' show the stay label there. That is why this mode keeps the "登记时间"
                            ' column title.
                            If NewGrp = True Then
                                If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("MadeTime")) Then
                                    dateTemp = CDate(mds.Tables(0).Rows(iRowCount).Item("MadeTime"))
                                    ItemX.SubItems.Add(dateTemp.ToString("yyyy-MM-dd HH:mm"))
                                Else
                                    ItemX.SubItems.Add(" ")
                                End If
                            Else
                                '累计入住天次数
                                strTempValue = "日租"
                                If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Sited_TimeFlag")) Then
                                    If mds.Tables(0).Rows(iRowCount).Item("Sited_TimeFlag") > 0 Then
                                        strTempValue = "钟点"
                                    End If
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Sited_FreeFlag")) Then
                                    If mds.Tables(0).Rows(iRowCount).Item("Sited_FreeFlag") > 0 Then
                                        strTempValue = "免费"
                                    End If
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Sited_Days")) Then
                                    strTempValue = strTempValue + "," + Trim(mds.Tables(0).Rows(iRowCount).Item("Sited_Days").ToString) + "天"
                                    ' Only room rows add to the day total. Header rows carry 0
                                    ' stay days from the query anyway.
                                    dblSumTimeDays = dblSumTimeDays + mds.Tables(0).Rows(iRowCount).Item("Sited_Days")
                                Else
                                    strTempValue = strTempValue + ", 天"
                                End If
                                ItemX.SubItems.Add(strTempValue)

                                If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Room_BillState")) Then

                                    ' A room still in residence replaces the blank continuation
                                    ' text with an indented "在住". Other states leave the text as a
                                    ' single space.
                                    If (mds.Tables(0).Rows(iRowCount).Item("Room_BillState") = 2) Then
                                        ItemX.Text = "        在住"
                                    End If
                                End If
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("CheckInTime")) Then
                                dateTemp = CDate(mds.Tables(0).Rows(iRowCount).Item("CheckInTime"))
                                ItemX.SubItems.Add(dateTemp.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                ItemX.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("CheckOutTime")) Then
                                dateTemp = CDate(mds.Tables(0).Rows(iRowCount).Item("CheckOutTime"))
                                ItemX.SubItems.Add(dateTemp.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                ItemX.SubItems.Add(" ")
                            End If

                            ' Only header rows add SumScore to the money total and show customer
                            ' type. Room rows carry SumScore 0 from the query, so no money is
                            ' lost.
                            If NewGrp = True Then
                                If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("SumScore")) Then
                                    dblItemValue = CDbl(mds.Tables(0).Rows(iRowCount).Item("SumScore"))
                                    dblTotalMoney = dblTotalMoney + dblItemValue
                                    ItemX.SubItems.Add(Trim(dblItemValue.ToString))
                                Else
                                    ItemX.SubItems.Add(" ")
                                End If

                                If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("MadeMan")) Then
                                    ItemX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("MadeMan"))))
                                Else
                                    ItemX.SubItems.Add(" ")
                                End If

                                If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("Custom_Type")) Then
                                    ItemX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("Custom_Type"))))
                                Else
                                    ItemX.SubItems.Add(" ")
                                End If

                                ItemX.UseItemStyleForSubItems = True
                                ItemX.BackColor = Color.Linen '设置行的风格
                            Else
                                ' Room rows put a space in the money and customer-type columns but
                                ' still show MadeMan, so the column count matches header rows.
                                ItemX.SubItems.Add(" ")

                                If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("MadeMan")) Then
                                    ItemX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(iRowCount).Item("MadeMan"))))
                                Else
                                    ItemX.SubItems.Add(" ")
                                End If
                                ItemX.SubItems.Add(" ")
                            End If

                            ItemX.Tag = Trim(CurrentOrderNo)
                            If Not IsDBNull(mds.Tables(0).Rows(iRowCount).Item("BListNo")) Then
                                ItemX.SubItems(1).Tag = Trim(mds.Tables(0).Rows(iRowCount).Item("BListNo").ToString)
                            Else
                                ItemX.SubItems(1).Tag = "0"
                            End If

                            Me.ListView1.Items.Add(ItemX)
                        Next

                        ItemX = New ListViewItem
                        ItemX.Text = "合计:"
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(Trim(dblSumTimeDays.ToString) + "天")
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(Trim(dblTotalMoney.ToString)) '总金额
                        ItemX.SubItems.Add(" ")
                        ItemX.SubItems.Add(" ")
                        ItemX.Tag = ""
                        ItemX.SubItems(1).Tag = "0"

                        ItemX.UseItemStyleForSubItems = True
                        ItemX.BackColor = Color.MistyRose   '设置行的风格
                        Me.ListView1.Items.Add(ItemX)
                    End If
                End If
            End If
            ' The rows now live only in the list items, so the dataset is emptied once the list is
            ' built.
            mds.Clear()
        End If
        ' The saved index is restored only if it still exists. Because the count includes the
        ' totals row, the restored selection can land on that row, and when the list is shorter
        ' than before nothing is selected.
        If Me.ListView1.Items.Count > iSelectedIndex Then
            Me.ListView1.Items(iSelectedIndex).Selected = True
        End If
        ' Keeps the normal path from falling through into the error handler below.
        Exit Sub
ErrorHandler:
        MsgBox(Err.Description)
        Err.Clear()
    End Sub

#End Region
End Class
