' Lists the stays active in a one-day window, adds how many breakfasts each room used in that
' window, and lets the user print or edit a stay. On load the pickers are set from the server date
' and the night-check time, the filter boxes are filled, and the list is refreshed. Each refresh
' first loads breakfast counts per order and room into m_mds, then builds the room rows from a
' second query, using GetHaveOnBreakCount against m_mds for each row. The form shares the mds
' dataset and the sqlstr text between InitBasicItem and RefreshRoomChangeList. A pink totals row
' closes the list.
Option Strict Off
Option Explicit On
Public Class frmBreakFastTJ

    ''' <summary>
    ''' Breakfast usage counts from the first query of each refresh, one row per order and room; it
    ''' is read only by GetHaveOnBreakCount and is replaced on every refresh.
    ''' </summary>
    Private m_mds As New DataSet
    ''' <summary>
    ''' Server time captured once at load; it also serves as the print time in the report subtitle,
    ''' so it does not advance while the form stays open.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmBreakFastTJ_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Any error while releasing the dataset is cleared so closing the form goes on regardless.
        On Error GoTo err_Renamed
        If m_mds IsNot Nothing Then
            m_mds.Clear()
        End If
        m_mds.Dispose()
        m_mds = Nothing
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmBreakFastTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_Renamed
        Dim l_datTime As Date
        TextBox1.Text = ""

        m_datServerTime = GetServerDate()
        ' Keeps the server's date but takes the time of day from the night-check setting, e.g. a
        ' night-check time of 04:00:00 makes the window start at 04:00:00 on the server date.
        l_datTime = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))

        DateTime1.Value = l_datTime
        DateTime2.Value = l_datTime
        ' The header is made clickable only when a saved column setup was read; ColumnClick, and
        ' so sorting, fires only with a clickable header.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        InitBasicItem()
        RefreshRoomChangeList()
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_Renamed
        ' Errors from sorting are cleared, leaving the list in its current order.
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    Private Sub ReSizeForm()
        On Error GoTo err_Renamed
        ' The group boxes are stretched to the client area and the list is inset 4 pixels in width
        ' and 10 in height, so the list follows the window size.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width

        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmBreakFastTJ_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo err_Renamed
        Dim l_intRecordCount As Integer
        Dim i As Integer
        ' "<所有>" means all; RefreshRoomChangeList skips the source-type filter when this entry is
        ' chosen.
        ComboBox1.Items.Add("<所有>")

        ' These texts must match the Case labels in RefreshRoomChangeList exactly, or the
        ' stay-kind filter adds nothing.
        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("日租房")
        ComboBox2.Items.Add("钟点房")
        ComboBox2.Items.Add("免费房")
        ComboBox2.Items.Add("长包房")

        ' Source types come from the basic-item table, both those of the current chain and those
        ' whose chain number is empty, so shared items also appear.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item" & _
                       " WHERE Item_Type='客源类型' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='" & "')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        If mds IsNot Nothing Then
            ' The shared dataset is cleared before it is replaced and again after the items are
            ' copied, so no rows carry over into the next query that uses it.
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                l_intRecordCount = mds.Tables(0).Rows.Count
                If l_intRecordCount > 0 Then

                    For i = 0 To l_intRecordCount - 1
                        ' Null names are skipped rather than added as blank entries.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                            ComboBox1.Items.Add(Trim(CType(mds.Tables(0).Rows(i)("Item_Name"), String)))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Both boxes start on the all entry, so the first refresh applies no source or kind
        ' filter.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    Private Sub RefreshRoomChangeList()
        On Error GoTo err_Renamed
        Dim l_datTime As Date
        Dim l_strQueryBeginTime As String
        Dim l_strQueryEndTime As String
        Dim l_lngTimeFlag As Long
        Dim l_lngFreeFlag As Long
        Dim l_lngLongFlag As Long
        Dim l_lngDayFlag As Long
        Dim l_lngBreakFastCount As Integer
        Dim l_lngManCount As Integer
        Dim l_lngHaveBreakCount As Integer

        Dim l_lngHaveOnBreakCount As Integer

        Dim l_lngRecordCount As Integer
        Dim i As Integer

        Dim l_lngListIndex As Integer
        Dim l_lngCount As Integer
        Dim l_strRoomNo As String
        Dim l_sinPrice As Double

        Dim l_itmX As ListViewItem
        Dim l_strOrderNo As String
        Dim l_strListNo As String
        Dim l_strSql As String

        l_lngTimeFlag = 0
        l_lngFreeFlag = 0
        l_lngLongFlag = 0
        l_lngDayFlag = 0

        l_lngBreakFastCount = 0
        l_lngManCount = 0
        l_lngHaveBreakCount = 0
        l_lngListIndex = 0

        ' The selected position is remembered and reapplied after the reload, provided the new
        ' list is long enough; otherwise nothing is selected.
        If ListView1.SelectedItems.Count > 0 Then
            l_lngListIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        ' The wait panel is hidden both on normal exit and in the error handler, so it does not
        ' stay on screen after a failure.
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)


        l_datTime = DateTime1.Value
        l_strQueryBeginTime = l_datTime.ToString("yyyy-MM-dd HH:mm:ss")
        ' Adding 23.9999 hours gives 23:59:59.64, and the "ss" format drops the fraction, so a
        ' 04:00:00 start yields an end of 03:59:59 on the next day.
        l_datTime = DateTime1.Value.AddHours(23.9999)
        l_strQueryEndTime = l_datTime.ToString("yyyy-MM-dd HH:mm:ss")

        ' Counts breakfast list entries with UsedFlag=1 strictly inside the window for the current
        ' chain; grouping by order and room gives one count per pair for GetHaveOnBreakCount.
        l_strSql = "SELECT Order_No,Room_No,COUNT(ListNo)AS BCount" & _
                   " FROM TR_Room_BreakFast_List WHERE UsedTime>'" & l_strQueryBeginTime & "' AND UsedTime<'" & l_strQueryEndTime & "'"

        l_strSql = l_strSql & " AND UsedFlag=1 AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' GROUP BY Order_No,Room_No ORDER BY Order_No,Room_No ASC"


        If m_mds IsNot Nothing Then
            m_mds.Clear()
        End If
        ' m_mds must be loaded before the room rows are built, since each row looks up its
        ' breakfast count in it.
        m_mds = GetDateSet(l_strSql, True, False)

        sqlstr = "SELECT a.Order_No,a.ListNo,a.Room_No,a.Room_Type,a.RoomPrice,a.Man_Name,a.SelectRoomTime,a.Cancel_Date,a.Sited_Days,a.Sited_TimeFlag,a.Sited_FreeFlag,a.Breakfast,a.Man_Count,"

        ' Only room lines with bill state 2 or 3 are listed; state 3 is later shown as checked out
        ' and any other state as checked in.
        sqlstr = sqlstr & "a.Sited_LongFlag,a.Room_BillState,b.Custom_Type FROM TR_Order_Room_List a,TR_Order_Inform b" & _
                 " WHERE a.Order_No=b.Order_No AND (a.Room_BillState =2 OR a.Room_BillState=3)"

        ' Unchecked: a stay qualifies if it started before the window and ends at or after its
        ' end, or if its start falls after the window start and no later than its end. Checked:
        ' only stays started before the end and not ended by it.
        If Not CheckBoxX1.Checked Then
            sqlstr = sqlstr & " AND ((a.SelectRoomTime<'" & l_strQueryBeginTime & "' And a.Cancel_Date>='" & l_strQueryEndTime & "') OR (a.SelectRoomTime>'" & l_strQueryBeginTime & "' And a.SelectRoomTime<='" & l_strQueryEndTime & "'))"

        Else
            sqlstr = sqlstr & " AND (a.SelectRoomTime<'" & l_strQueryEndTime & "' And a.Cancel_Date>='" & l_strQueryEndTime & "')"

        End If

        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        ' Single quotes in the source type are doubled so the text stays inside the SQL literal.
        If Trim(ComboBox1.Text) <> "<所有>" Then sqlstr = sqlstr & " AND b.Custom_Type='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"

        Select Case Trim(ComboBox2.Text)
            Case "日租房"
                ' A day stay means neither hourly, free nor long-stay.
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=0 AND a.Sited_FreeFlag=0 AND ISNULL(a.Sited_LongFlag,0)=0"
            Case "钟点房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=1"
            Case "免费房"
                sqlstr = sqlstr & " AND a.Sited_FreeFlag=1"
            Case "长包房"
                sqlstr = sqlstr & " AND a.Sited_LongFlag=1"
        End Select

        ' The search text is matched exactly against order number, room number, ID type, ID number
        ' and room type, and as a substring against name and address, with quotes doubled as
        ' above.
        If Trim(TextBox1.Text).Length > 0 Then
            l_strOrderNo = Trim(TextBox1.Text).Replace("'", "''")

            sqlstr = sqlstr & " AND (a.Order_No='" & l_strOrderNo & "' OR a.Room_No='" & l_strOrderNo & "' OR a.Man_Name LIKE '%" & l_strOrderNo & "%' OR a.Man_IDType='" & l_strOrderNo & "'"
            sqlstr = sqlstr & " OR a.Man_IDNo='" & l_strOrderNo & "' OR Room_Type='" & l_strOrderNo & "' OR Man_Address LIKE '%" & l_strOrderNo & "%')"

        End If

        sqlstr = sqlstr & " Order By a.Order_No,a.Room_No ASC"

        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngRecordCount = mds.Tables(0).Rows.Count

                If l_lngRecordCount > 0 Then
                    l_lngRecordCount = l_lngRecordCount - 1
                    ' Each row gives the order number as item text and 13 sub-items; a null field
                    ' becomes a single space so later values stay under their own column headers.
                    For l_lngCount = 0 To l_lngRecordCount

                        l_itmX = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Order_No")) Then
                            l_strOrderNo = Trim(CType(mds.Tables(0).Rows(l_lngCount)("Order_No"), String))
                            l_itmX.Text = l_strOrderNo
                        Else
                            l_strOrderNo = ""
                            l_itmX.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Room_No")) Then
                            l_strRoomNo = Trim(CType(mds.Tables(0).Rows(l_lngCount)("Room_No"), String))
                            l_itmX.SubItems.Add(l_strRoomNo)
                        Else
                            l_strRoomNo = ""
                            l_itmX.SubItems.Add(" ")
                        End If

                        ' The SQL variable is reused here to hold the state label, and again below
                        ' for the stay-kind label.
                        l_strSql = "入住"
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Room_BillState")) Then
                            If mds.Tables(0).Rows(l_lngCount)("Room_BillState") = 3 Then    '结帐
                                l_strSql = "退房"
                            End If
                        End If

                        l_itmX.SubItems.Add(l_strSql)
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("RoomPrice")) Then
                            l_sinPrice = CDbl(mds.Tables(0).Rows(l_lngCount)("RoomPrice"))
                            l_itmX.SubItems.Add(Trim(l_sinPrice.ToString))
                        Else
                            l_itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("SelectRoomTime")) Then
                            l_datTime = CDate(mds.Tables(0).Rows(l_lngCount)("SelectRoomTime"))

                            l_itmX.SubItems.Add(l_datTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            l_itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Cancel_Date")) Then
                            l_datTime = CDate(mds.Tables(0).Rows(l_lngCount)("Cancel_Date"))

                            l_itmX.SubItems.Add(l_datTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            l_itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Sited_Days")) Then
                            l_itmX.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngCount)("Sited_Days").ToString))

                        Else
                            l_itmX.SubItems.Add(" ")
                        End If

                        ' The kind starts as day rent and the long, hourly and free flags are
                        ' checked in that order, so the last set flag names the row; each set flag
                        ' is still counted, e.g. a row with both long and free flags shows free
                        ' but adds to both totals.
                        l_strSql = "日租"

                        l_lngDayFlag = l_lngDayFlag + 1
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Sited_LongFlag")) Then
                            If mds.Tables(0).Rows(l_lngCount)("Sited_LongFlag") > 0 Then
                                l_strSql = "长包"
                                l_lngLongFlag = l_lngLongFlag + 1
                            End If
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Sited_TimeFlag")) Then
                            If mds.Tables(0).Rows(l_lngCount)("Sited_TimeFlag") > 0 Then
                                l_strSql = "钟点"
                                l_lngTimeFlag = l_lngTimeFlag + 1
                            End If
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Sited_FreeFlag")) Then
                            If mds.Tables(0).Rows(l_lngCount)("Sited_FreeFlag") > 0 Then
                                l_strSql = "免费"
                                l_lngFreeFlag = l_lngFreeFlag + 1
                            End If
                        End If

                        l_itmX.SubItems.Add(l_strSql)
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Custom_Type")) Then
                            l_itmX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(l_lngCount)("Custom_Type"), String)))
                        Else
                            l_itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Man_Name")) Then
                            l_itmX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(l_lngCount)("Man_Name"), String)))
                        Else
                            l_itmX.SubItems.Add(" ")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Room_Type")) Then
                            l_itmX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(l_lngCount)("Room_Type"), String)))
                        Else
                            l_itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Breakfast")) Then
                            l_itmX.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngCount)("Breakfast").ToString))
                            ' The breakfast value is added to the running total by late-bound
                            ' conversion, which Option Strict Off allows.
                            l_lngBreakFastCount = l_lngBreakFastCount + mds.Tables(0).Rows(l_lngCount)("Breakfast")
                        Else
                            l_itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("Man_Count")) Then
                            l_itmX.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngCount)("Man_Count").ToString))
                            l_lngManCount = l_lngManCount + mds.Tables(0).Rows(l_lngCount)("Man_Count")
                        Else
                            l_itmX.SubItems.Add(" ")
                        End If

                        ' A zero count is shown as blank but adds nothing either way to the
                        ' used-breakfast total.
                        l_lngHaveOnBreakCount = GetHaveOnBreakCount(l_strOrderNo, l_strRoomNo)

                        If l_lngHaveOnBreakCount = 0 Then
                            l_itmX.SubItems.Add(" ")
                        Else
                            l_itmX.SubItems.Add(Trim(l_lngHaveOnBreakCount.ToString))
                            l_lngHaveBreakCount = l_lngHaveBreakCount + l_lngHaveOnBreakCount
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_lngCount)("ListNo")) Then
                            ' The tag holds the room line number that Button4 passes to the
                            ' check-in editor; "0" stands in when it is null.
                            l_itmX.Tag = Trim(mds.Tables(0).Rows(l_lngCount)("ListNo").ToString)
                        Else
                            l_itmX.Tag = "0"
                        End If
                        ListView1.Items.Add(l_itmX)

                    Next

                    ' The totals row lines its sums up with the breakfast, guest-count and used
                    ' columns, while the hourly, free and long-stay counts sit under the check-in
                    ' time, check-out time and source-type columns.
                    l_itmX = New ListViewItem

                    ' Button4 recognises the totals row by this exact label and will not open it
                    ' for editing.
                    l_itmX.Text = "合计:"
                    l_itmX.SubItems.Add(" ")
                    l_itmX.SubItems.Add(" ")
                    l_itmX.SubItems.Add(" ")
                    l_itmX.SubItems.Add("钟点房:" & Trim(l_lngTimeFlag.ToString))
                    l_itmX.SubItems.Add("免费房:" & Trim(l_lngFreeFlag.ToString))
                    l_itmX.SubItems.Add(" ")
                    l_itmX.SubItems.Add(" ")
                    l_itmX.SubItems.Add("长包房:" & Trim(l_lngLongFlag.ToString))

                    l_itmX.SubItems.Add(" ")
                    l_itmX.SubItems.Add(" ")
                    l_itmX.SubItems.Add(Trim(l_lngBreakFastCount.ToString))
                    l_itmX.SubItems.Add(Trim(l_lngManCount.ToString))
                    l_itmX.SubItems.Add(Trim(l_lngHaveBreakCount.ToString))

                    ' With the item style used for sub-items, the MistyRose background fills the
                    ' whole row, not only the first cell.
                    l_itmX.UseItemStyleForSubItems = True

                    l_itmX.BackColor = System.Drawing.Color.MistyRose
                    ListView1.Items.Add(l_itmX)
                End If
            End If
            ' The shared dataset is cleared after the rows are built; m_mds is kept, as it is only
            ' replaced on the next refresh.
            mds.Clear()

        End If

        If ListView1.Items.Count > l_lngListIndex Then
            ListView1.Items(l_lngListIndex).Selected = True
        End If
        UcWaiterFor1.Visible = False
        Exit Sub
err_Renamed:
        UcWaiterFor1.Visible = False
        ' Unlike the other handlers here, a failed refresh shows the error text to the user.
        MsgBox(Err.Description)
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_Renamed
        Dim l_frmSet As New frmListViewPrintSet
        l_frmSet.m_objListView = ListView1
        l_frmSet.m_strReportTitle = Me.Text
        ' The period is worked out with the same 23.9999-hour offset as the query, so a 04:00
        ' start prints as running to 03:59 the next day; all filter values and the print user are
        ' included.
        l_frmSet.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime1.Value.AddHours(23.9999).ToString("yyyy-MM-dd HH:mm") & ", 客源类型:" & Trim(ComboBox1.Text) & ", 方式:" & Trim(ComboBox2.Text) & ", 查找:" & Trim(TextBox1.Text) & ", 打印:" & _
              m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        l_frmSet.ShowDialog()

        ' Only when the print setup saved a column layout is it read back and the header
        ' clickability set again.
        If l_frmSet.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If


        ' The dialog is disposed here, on the normal path; an error before this point goes
        ' straight to the handler.
        l_frmSet.Dispose()
        l_frmSet = Nothing
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the same refresh as Button1.
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_Renamed

        ' The selected row's item text is its order number and its tag the room line number, which
        ' together identify the stay for the editor.
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then
                Exit Sub
            End If

            ' The list is reloaded only when the editor returns True.
            If ShowCheckInEdit(Trim(ListView1.SelectedItems(0).Text), Trim(CType(ListView1.SelectedItems(0).Tag, String)), "", False, "", False, False, Nothing, False) Then
                RefreshRoomChangeList()
            End If


        End If

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err_Renamed
        ' Picking a source type moves focus to the search box without refreshing; the new filter
        ' takes effect on the next refresh.
        TextBox1.Focus()
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Button4_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_Renamed

        ' Unless long-range searching is allowed, a start date before the report server day is
        ' moved up to that day, keeping the chosen time of day; the string is converted to a date
        ' implicitly under Option Strict Off.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss")
            End If

        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Scans m_mds for the first row whose trimmed order and room numbers equal the given ones and
    ''' returns its BCount; a null order or room is compared as an empty string on both sides. It
    ''' returns 0 if there is no data, no match, a null count, or an error.
    ''' </summary>
    Private Function GetHaveOnBreakCount(ByVal p_strOrderNo As String, ByVal p_strRoomNo As String) As Integer
        On Error GoTo err_Renamed
        Dim l_lngRecordCount As Integer
        Dim i As Integer
        Dim l_strOrderNo As String
        Dim l_strRoomNo As String

        GetHaveOnBreakCount = 0
        If m_mds IsNot Nothing AndAlso m_mds.Tables.Count > 0 AndAlso m_mds.Tables(0).Rows.Count > 0 Then
            l_lngRecordCount = m_mds.Tables(0).Rows.Count - 1
            For i = 0 To l_lngRecordCount
                If Not IsDBNull(m_mds.Tables(0).Rows(i).Item("Order_No")) Then
                    l_strOrderNo = Trim(CType(m_mds.Tables(0).Rows(i)("Order_No"), String))
                Else
                    l_strOrderNo = ""
                End If
                If Not IsDBNull(m_mds.Tables(0).Rows(i)("Room_No")) Then
                    l_strRoomNo = Trim(CType(m_mds.Tables(0).Rows(i)("Room_No"), String))
                Else
                    l_strRoomNo = ""
                End If

                If p_strOrderNo = l_strOrderNo And l_strRoomNo = p_strRoomNo Then
                    If Not IsDBNull(m_mds.Tables(0).Rows(i)("BCount")) Then
                        GetHaveOnBreakCount = m_mds.Tables(0).Rows(i)("BCount")
                        Exit Function
                    End If
                End If

            Next

        End If

        Exit Function
err_Renamed:
        Err.Clear()
    End Function
End Class
