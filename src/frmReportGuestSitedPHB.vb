' Builds a per-guest stay summary for the current chain from the TR_GetRoomSitedSumOrder function
' over a date range. The list can be filtered by customer-source type, search text and two
' checkboxes, and ordered by a chosen column. On load the form fills the filter and order combo
' boxes and then runs RefreshReport. RefreshReport reads those controls to build the SQL, puts one
' ListView row per guest plus a totals row, and remembers the selected row across refreshes. The
' shared mds dataset and sqlstr string are reused by each query and cleared after reading. The
' print button passes the same ListView to a print-settings dialog.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports DevComponents.DotNetBar

Public Class frmReportGuestSitedPHB
    ''' <summary>
    ''' The handler only sets up the error trap and exits, so closing is never cancelled or delayed
    ''' here.
    ''' </summary>
    Private Sub frmReportGuestSitedPHB_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrHand
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub frmReportGuestSitedPHB_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrHand
        ' Escape acts like the close button, but only while that button is enabled, so disabling
        ' ButtonX3 also blocks closing by keyboard.
        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled Then
                ButtonX3_Click(sender, e)
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub frmReportGuestSitedPHB_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHand
        SetFormIcon(Me)
        ' Assigning Value raises DateTime1_ValueChanged, which may move the start date forward to
        ' the server report day before DateTime2 is derived from it.
        Me.DateTime1.Value = Today
        ' Adding 23.9999 hours puts the end just before midnight of the same day (about
        ' 23:59:59.6). The query uses only DateTime2's date part with 23:59:59 appended anyway.
        Me.DateTime2.Value = Me.DateTime1.Value.AddHours(23.9999)
        ' InitBasicItem must run first, because RefreshReport reads ComboBox1 and ComboBox2 text
        ' for its filter and ORDER BY, and that text is set there.
        Call InitBasicItem()
        Call RefreshReport()
        ' Column-header clicks are allowed only when ReadReportConfigSub returns True for this
        ' ListView. The same check is repeated after the print dialog saves settings.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrHand
        ' The clicked column index goes to clsListViewSort, which does the actual item comparison.
        Dim objSort As New clsListViewSort(e.Column)
        ' bAscending records the direction before the toggle. For example, a list that was
        ' Ascending gives bAscending = True and is then switched to Descending.
        objSort.bAscending = (ListView1.Sorting = SortOrder.Ascending)
        If objSort.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ' Assigning ListViewItemSorter makes the ListView sort immediately with objSort. Setting
        ' it back to Nothing then keeps later item adds from being sorted again, while the rows
        ' stay in the sorted order. The totals row is an ordinary item and is sorted along with
        ' the guest rows.
        ListView1.ListViewItemSorter = objSort
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo ErrHand
        ' GroupBox1 stretches to the right edge of the client area, and GroupBox2 copies that
        ' width and fills down to the bottom. The ListView is inset 4 pixels in width and 10 in
        ' height inside GroupBox2. A too-small client area can give a negative size, which the
        ' error trap swallows.
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub frmReportGuestSitedPHB_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo ErrHand
        Dim i As Integer = 0
        Dim iCount As Integer = 0
        ' "<所有>" is the no-filter choice. RefreshReport compares ComboBox1 text against this exact
        ' string to decide whether to add a Custom_Type condition.
        Me.ComboBox1.Items.Add("<所有>")
        ' Each order label must match a Case in RefreshReport character for character. "默认..." and
        ' any unmatched text add no ORDER BY at all.
        Me.ComboBox2.Items.Add("默认...")
        Me.ComboBox2.Items.Add("姓名排序")
        Me.ComboBox2.Items.Add("证件排序")
        Me.ComboBox2.Items.Add("地区排序")
        Me.ComboBox2.Items.Add("地址排序")
        Me.ComboBox2.Items.Add("客源排序")
        Me.ComboBox2.Items.Add("会员排序")
        Me.ComboBox2.Items.Add("协议排序")
        Me.ComboBox2.Items.Add("电话排序")
        Me.ComboBox2.Items.Add("住店次数")
        Me.ComboBox2.Items.Add("住房数")
        Me.ComboBox2.Items.Add("房费消费")
        Me.ComboBox2.Items.Add("房吧消费")
        Me.ComboBox2.Items.Add("赔偿消费")
        Me.ComboBox2.Items.Add("消费金额")
        '首先添加客源类型
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        ' mds is form-level shared state, so it is cleared before being replaced and again after
        ' its rows are copied into the combo box.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    For i = 0 To iCount - 1
                        ' NULL item names are skipped, so the combo holds only the "<所有>" entry
                        ' plus non-null type names.
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) = False Then
                            Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Setting Text rather than SelectedIndex makes the start state independent of where the
        ' items sit in the list.
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "默认..."
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo ErrHand
        Dim blnNoSearchFlag As Boolean
        Dim datTimeSearchMax As Date
        Dim SumVal As Double
        Dim SumRoomVal As Double
        Dim SumFBVal As Double
        Dim SumPCVal As Double
        Dim VipVal As Double
        Dim RoomVal As Double
        Dim RowSumVal As Double
        Dim iSelectedIndex As Integer
        Dim iCount As Integer
        Dim iLoop As Integer
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后...", 0)
        Dim lngSumTimes As Long = 0
        Dim lngSumRoomCount As Long = 0
        SumVal = 0
        SumRoomVal = 0
        SumFBVal = 0
        SumPCVal = 0
        iSelectedIndex = 0
        ' The selected row index is saved before the list is cleared, so the same position can be
        ' selected again after reloading.
        If Me.ListView1.SelectedItems.Count > 0 Then iSelectedIndex = Me.ListView1.SelectedItems(0).Index
        Me.ListView1.Items.Clear()
        ' Sorting is reset to None so rows keep the order returned by the SQL ORDER BY instead of
        ' a leftover column sort.
        Me.ListView1.Sorting = SortOrder.None
        blnNoSearchFlag = False
        ' IntegerInput1 caps the row count through TOP. The function takes the chain number and
        ' the start and end dates as string arguments.
        sqlstr = "SELECT TOP " & Trim(Me.IntegerInput1.Value.ToString) & " * FROM dbo.TR_GetRoomSitedSumOrder('" & Trim(main_ParamList.m_strCurrentChainNo)
        ' Only the date part of DateTime1 is sent, so any time-of-day on the start is dropped. The
        ' end date is widened to 23:59:59 so that whole day is included.
        sqlstr = sqlstr & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59')"
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            ' blnNoSearchFlag records whether a WHERE has been written yet. Each later condition
            ' then joins with AND instead of opening a second WHERE. Single quotes are doubled so
            ' the text stays inside its SQL literal.
            sqlstr = sqlstr & " WHERE Custom_Type='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
            blnNoSearchFlag = True
        End If
        Dim strFind As String = Trim(Me.TextBox1.Text)
        If strFind.Length > 0 Then
            Dim strFindSql As String = Replace(strFind, "'", "''")
            If blnNoSearchFlag Then
                sqlstr = sqlstr & " AND"
            Else
                sqlstr = sqlstr & " WHERE"
                blnNoSearchFlag = True
            End If
            ' The name, area and address fields match on a substring through LIKE. ID number,
            ' nation, nationality, phone, agreement number and VIP number must match the whole
            ' text exactly.
            sqlstr = sqlstr & " (Man_Name LIKE '%" & strFindSql & "%' OR Man_IDNo='" & strFindSql & "' OR Man_Nation='" & strFindSql & "' OR Man_Nationality='" & strFindSql & "'"
            sqlstr = sqlstr & " OR Man_Area LIKE '%" & strFindSql & "%' OR Man_Address LIKE '%" & strFindSql & "%' OR Man_TelNo='" & strFindSql & "' OR Custom_No='" & strFindSql & "'"
            sqlstr = sqlstr & " OR Vip_SubNo='" & strFindSql & "')"
        End If
        If Me.CheckBox1.Checked Then
            If blnNoSearchFlag Then
                ' CheckBox1 keeps only guests with no VIP sub number, treating empty and NULL
                ' alike.
                sqlstr = sqlstr & " AND (Vip_SubNo='' OR Vip_SubNo IS NULL)"
            Else
                sqlstr = sqlstr & " WHERE (Vip_SubNo='' OR Vip_SubNo IS NULL)"
                blnNoSearchFlag = True
            End If
        End If
        If Me.CheckBox2.Checked Then
            If blnNoSearchFlag Then
                ' CheckBox2 keeps only guests with no Custom_No, again treating empty and NULL
                ' alike.
                sqlstr = sqlstr & " AND (Custom_No='' OR Custom_No IS NULL)"
            Else
                sqlstr = sqlstr & " WHERE (Custom_No='' OR Custom_No IS NULL)"
                blnNoSearchFlag = True
            End If
        End If
        strFind = Trim(Me.ComboBox2.Text)
        Select Case strFind
            Case "姓名排序"
                ' In SQL a direction keyword applies only to the column just before it. Here the
                ' chosen key sorts as given, the middle tie-break columns sort ascending, and only
                ' the last column sorts descending.
                sqlstr = sqlstr & " ORDER BY Man_Name ASC,SumValue,SumTimes,SumRoomCount,SumRoomVal,SumFBVal,SumPCVal DESC"
            Case "证件排序"
                sqlstr = sqlstr & " ORDER BY Man_IDNo ASC,SumValue,SumTimes,SumRoomCount,SumRoomVal,SumFBVal,SumPCVal DESC"
            Case "地区排序"
                sqlstr = sqlstr & " ORDER BY Man_Area ASC,SumValue,SumTimes,SumRoomCount,SumRoomVal,SumFBVal,SumPCVal DESC"
            Case "地址排序"
                sqlstr = sqlstr & " ORDER BY Man_Address ASC,SumValue,SumTimes,SumRoomCount,SumRoomVal,SumFBVal,SumPCVal DESC"
            Case "客源排序"
                sqlstr = sqlstr & " ORDER BY Custom_Type ASC,SumValue,SumTimes,SumRoomCount,SumRoomVal,SumFBVal,SumPCVal DESC"
            Case "会员排序"
                sqlstr = sqlstr & " ORDER BY Vip_SubNo ASC,SumValue,SumTimes,SumRoomCount,SumRoomVal,SumFBVal,SumPCVal DESC"
            Case "协议排序"
                sqlstr = sqlstr & " ORDER BY Custom_No ASC,SumValue,SumTimes,SumRoomCount,SumRoomVal,SumFBVal,SumPCVal DESC"
            Case "电话排序"
                sqlstr = sqlstr & " ORDER BY Man_TelNo ASC,SumValue,SumTimes,SumRoomCount,SumRoomVal,SumFBVal,SumPCVal DESC"
            Case "住店次数"
                sqlstr = sqlstr & " ORDER BY SumTimes DESC,SumRoomCount,SumRoomVal,SumFBVal,SumPCVal,SumValue DESC"
            Case "住房数"
                sqlstr = sqlstr & " ORDER BY SumRoomCount DESC,SumTimes,SumRoomVal,SumFBVal,SumPCVal,SumValue DESC"
            Case "房费消费"
                sqlstr = sqlstr & " ORDER BY SumRoomVal DESC,SumTimes,SumRoomCount,SumFBVal,SumPCVal,SumValue DESC"
            Case "房吧消费"
                sqlstr = sqlstr & " ORDER BY SumFBVal DESC,SumTimes,SumRoomCount,SumRoomVal,SumPCVal,SumValue DESC"
            Case "赔偿消费"
                sqlstr = sqlstr & " ORDER BY SumPCVal DESC,SumTimes,SumRoomCount,SumRoomVal,SumFBVal,SumValue DESC"
            Case "消费金额"
                sqlstr = sqlstr & " ORDER BY SumValue DESC,SumTimes,SumRoomCount,SumRoomVal,SumFBVal,SumPCVal DESC"
        End Select
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim NewItem As ListViewItem
                If mds.Tables(0).Rows.Count > 0 Then
                    iCount = mds.Tables(0).Rows.Count
                    For iLoop = 0 To iCount - 1
                        NewItem = New ListViewItem
                        ' The first column is a 1-based sequence number in result order, not a
                        ' database value.
                        NewItem.Text = Trim((iLoop + 1).ToString())
                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Man_Name")) = False Then
                            strFind = Trim(mds.Tables(0).Rows(iLoop)("Man_Name"))
                            ' The name, ID number, telephone and address pass through
                            ' CreateGuestInformPSW with codes 0, 1, 2 and 3 before display. The
                            ' other text columns are shown as stored, trimmed.
                            strFind = main_ParamList.CreateGuestInformPSW(0, strFind)
                            NewItem.SubItems.Add(strFind)
                        Else
                            ' A single space is added for a NULL field, so each sub-item stays
                            ' under its own column header. The totals row relies on that fixed
                            ' column count.
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Man_Sex")) = False Then
                            NewItem.SubItems.Add(Trim(mds.Tables(0).Rows(iLoop)("Man_Sex")))
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Man_IDType")) = False Then
                            NewItem.SubItems.Add(Trim(mds.Tables(0).Rows(iLoop)("Man_IDType")))
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Man_IDNo")) = False Then
                            strFind = Trim(mds.Tables(0).Rows(iLoop)("Man_IDNo"))
                            strFind = main_ParamList.CreateGuestInformPSW(1, strFind)
                            NewItem.SubItems.Add(strFind)
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Man_Borth")) = False Then
                            ' The birth date is converted with CDate and shown as yyyy-MM-dd,
                            ' dropping any time part.
                            datTimeSearchMax = CDate(mds.Tables(0).Rows(iLoop)("Man_Borth"))
                            NewItem.SubItems.Add(datTimeSearchMax.ToString("yyyy-MM-dd"))
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Man_Nation")) = False Then
                            NewItem.SubItems.Add(Trim(mds.Tables(0).Rows(iLoop)("Man_Nation")))
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Man_Nationality")) = False Then
                            NewItem.SubItems.Add(Trim(mds.Tables(0).Rows(iLoop)("Man_Nationality")))
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Man_Area")) = False Then
                            NewItem.SubItems.Add(Trim(mds.Tables(0).Rows(iLoop)("Man_Area")))
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Man_Address")) = False Then
                            strFind = Trim(mds.Tables(0).Rows(iLoop)("Man_Address"))
                            strFind = main_ParamList.CreateGuestInformPSW(3, strFind)
                            NewItem.SubItems.Add(strFind)
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Man_TelNo")) = False Then
                            strFind = Trim(mds.Tables(0).Rows(iLoop)("Man_TelNo"))
                            strFind = main_ParamList.CreateGuestInformPSW(2, strFind)
                            NewItem.SubItems.Add(strFind)
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Custom_Type")) = False Then
                            NewItem.SubItems.Add(Trim(mds.Tables(0).Rows(iLoop)("Custom_Type")))
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Vip_SubNo")) = False Then
                            NewItem.SubItems.Add(Trim(mds.Tables(0).Rows(iLoop)("Vip_SubNo")))
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("Custom_No")) = False Then
                            NewItem.SubItems.Add(Trim(mds.Tables(0).Rows(iLoop)("Custom_No")))
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("SumTimes")) = False Then
                            ' A zero or NULL count shows as blank. Only non-zero counts are added
                            ' to the long totals shown in the totals row.
                            If mds.Tables(0).Rows(iLoop)("SumTimes") = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(mds.Tables(0).Rows(iLoop)("SumTimes").ToString))
                                lngSumTimes = lngSumTimes + mds.Tables(0).Rows(iLoop)("SumTimes")
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("SumRoomCount")) = False Then
                            If mds.Tables(0).Rows(iLoop)("SumRoomCount") = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(mds.Tables(0).Rows(iLoop)("SumRoomCount").ToString))
                                lngSumRoomCount = lngSumRoomCount + mds.Tables(0).Rows(iLoop)("SumRoomCount")
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("SumValue")) = False Then
                            ' VipVal starts as the row's overall SumValue, and each non-zero room,
                            ' room-bar and compensation amount is then subtracted from it. A NULL
                            ' SumValue counts as 0 for this row.
                            VipVal = mds.Tables(0).Rows(iLoop)("SumValue")
                            SumVal = SumVal + VipVal
                        Else
                            VipVal = 0
                        End If
                        ' RowSumVal keeps the untouched overall amount for the last column, since
                        ' VipVal is reduced below.
                        RowSumVal = VipVal

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("SumRoomVal")) = False Then
                            RoomVal = mds.Tables(0).Rows(iLoop)("SumRoomVal")
                            ' RoomVal is reused as a scratch holder for each of the three amount
                            ' columns in turn.
                            If RoomVal = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(RoomVal.ToString()))
                                SumRoomVal += RoomVal
                                VipVal -= RoomVal
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("SumFBVal")) = False Then
                            RoomVal = mds.Tables(0).Rows(iLoop)("SumFBVal")
                            If RoomVal = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(RoomVal.ToString()))
                                SumFBVal += RoomVal
                                VipVal -= RoomVal
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(iLoop)("SumPCVal")) = False Then
                            RoomVal = mds.Tables(0).Rows(iLoop)("SumPCVal")
                            If RoomVal = 0 Then
                                NewItem.SubItems.Add(" ")
                            Else
                                NewItem.SubItems.Add(Trim(RoomVal.ToString))
                                SumPCVal += RoomVal
                                VipVal -= RoomVal
                            End If
                        Else
                            NewItem.SubItems.Add(" ")
                        End If

                        ' What remains in VipVal is the part of SumValue not covered by the three
                        ' listed amounts. For example, SumValue 500 with room 300, bar 50 and
                        ' compensation 0 shows 300, 50, blank, 150 and 500.
                        If VipVal = 0 Then
                            NewItem.SubItems.Add(" ")
                        Else
                            NewItem.SubItems.Add(Trim(VipVal.ToString))
                        End If
                        NewItem.SubItems.Add(Trim(RowSumVal.ToString))

                        Me.ListView1.Items.Add(NewItem)
                    Next

                    '添加合计
                    NewItem = New ListViewItem
                    ' The totals row is added only when the query returned at least one row. It is
                    ' labelled in the sequence column.
                    NewItem.Text = "合计:"
                    ' Thirteen blanks fill the name-through-Custom_No columns, so the totals line
                    ' up under the count and amount columns.
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(" ")
                    NewItem.SubItems.Add(Trim(lngSumTimes.ToString))
                    NewItem.SubItems.Add(Trim(lngSumRoomCount.ToString))
                    NewItem.SubItems.Add(Trim(SumRoomVal.ToString))
                    NewItem.SubItems.Add(Trim(SumFBVal.ToString))
                    NewItem.SubItems.Add(Trim(SumPCVal.ToString))
                    ' The totals row finds its remainder from the summed columns and rounds it to
                    ' 2 decimals. Per-row remainders are shown without rounding.
                    RoomVal = Math.Round(SumVal - SumRoomVal - SumFBVal - SumPCVal, 2)
                    NewItem.SubItems.Add(Trim(RoomVal.ToString))
                    NewItem.SubItems.Add(Trim(SumVal.ToString))
                    Me.ListView1.Items.Add(NewItem)
                End If
            End If
            mds.Clear()
        End If
        ' The saved index is selected again only if the new list still has that many rows. It can
        ' land on the totals row when the list has shrunk.
        If Me.ListView1.Items.Count > iSelectedIndex Then Me.ListView1.Items(iSelectedIndex).Selected = True
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
ErrHand:
        ' On any failure the wait indicator is closed and the list emptied, so a partly filled
        ' report is never left on screen. The error text is shown to the user.
        UcWaiterFor1.CloseWaitFor()
        Me.ListView1.Items.Clear()
        MessageBox.Show("刷新数据失败:" & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(sender As Object, e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrHand
        Dim objListViewPrintSet As New frmListViewPrintSet
        ' The print dialog receives the live ListView itself along with the form caption as report
        ' title.
        objListViewPrintSet.m_objListView = Me.ListView1
        objListViewPrintSet.m_strReportTitle = Me.Text
        ' The subtitle shows DateTime1 with hours and minutes and DateTime2 as a date followed by
        ' a fixed 23:59, plus the source-type filter text.
        objListViewPrintSet.m_strReportSubTitle = "接待时间:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59, 客源:" & Trim(Me.ComboBox1.Text)
        objListViewPrintSet.ShowDialog()
        ' Header clickability is re-read only when the dialog reports that settings were saved,
        ' because those settings decide what ReadReportConfigSub returns.
        If objListViewPrintSet.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        ' The dialog is disposed here because ShowDialog does not dispose a modal form when it
        ' closes.
        objListViewPrintSet.Dispose()
        objListViewPrintSet = Nothing
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(sender As Object, e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(sender As Object, e As System.EventArgs) Handles ButtonX1.Click
        ' Refreshing uses whatever the filters, dates and order currently hold. Changing a filter
        ' alone does not reload the list.
        Call RefreshReport()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ErrHand
        ' Picking a source type only moves focus to the list. The new filter takes effect on the
        ' next refresh.
        Me.ListView1.Focus()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(sender As Object, e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrHand
        ' When long-range lookups are not allowed, the start cannot be earlier than the server
        ' report day. An earlier value is moved to that day with its time of day kept.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' The date string and time string are joined and implicitly converted back to a
                ' Date. Assigning it raises this handler again, and the new value then passes the
                ' check.
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

End Class
