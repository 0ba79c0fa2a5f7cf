''' <summary>
''' Shows room repair records for the current chain from TR_Room_Fault_List in a ListView, filtered
''' by bill state, a registration-time range and an optional search text. RefreshReport builds the
''' SQL, fills one row per record and reselects the row at the previously selected position. It runs
''' on load, from the refresh button, on Enter in the search box, and after the edit dialog reports
''' a change. The query text and dataset live in shared module-level variables, sqlstr and mds.
''' m_blnIsFristRef keeps the state combo's handler from acting until Load has finished.
''' </summary>
Public Class frmRoomFaultList

    Private Sub frmRoomFaultList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo ErrorHand

        Exit Sub
ErrorHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Escape acts like the close button, but only while that button is enabled.
    ''' </summary>
    Private Sub frmRoomFaultList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo ErrorHand

        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If ButtonX3.Enabled = True Then
                ButtonX3_Click(sender, e)
            End If
        End If

        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stays True until Load ends, so combo changes made while the form initialises are ignored by
    ''' ComboBoxX1_SelectedIndexChanged.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True

    Private Sub frmRoomFaultList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHand

        Call SetFormIcon(Me)

        ' The order matters: DateTime2 is taken from today before DateTime1 is moved back. For
        ' today D, 23.9999 hours is 23:59:59.64, so the default range is D-3 00:00 to D
        ' 23:59:59.64.
        DateTime1.Value = Today
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        ' Setting DateTime1 raises DateTime1_ValueChanged, which may clamp this earlier date to
        ' the server report day.
        DateTime1.Value = DateTime1.Value.AddDays(-3)

        ' The states are all, pending, repaired OK and cancelled. Their text is matched exactly in
        ' RefreshReport and in the combo handler.
        ComboBoxX1.Items.Add("<所有>")
        ComboBoxX1.Items.Add("待处理")
        ComboBoxX1.Items.Add("维修OK")
        ComboBoxX1.Items.Add("已取消")
        ComboBoxX1.Text = "<所有>"

        Call RefreshReport()

        ' Column headers are clickable for sorting only when a saved column configuration was read
        ' successfully.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        m_blnIsFristRef = False
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The group boxes span the client width, and GroupBox2 stretches to the bottom edge. The
    ''' ListView sits 4 px narrower and 10 px shorter than GroupBox2 so it stays inside its frame.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo ErrorHand

        GroupBox1.Width = Me.ClientSize.Width
        GroupBox2.Width = GroupBox1.Width

        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub frmRoomFaultList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo ErrorHand
        Dim item As System.Windows.Forms.ListViewItem
        Dim i As Integer, j As Integer
        Dim tmpTime As Date
        Dim tmpState As String
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0L)
        ' The selection is remembered by position, not by ListNo. If a selected row at index 5 is
        ' refreshed into a list of 3 rows, nothing is reselected.
        Dim LastIndex As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            LastIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Sorting is turned off so rows keep the query's ListNo DESC order as they are added,
        ' instead of being sorted by room text.
        ListView1.Sorting = SortOrder.None

        ' Single quotes in the chain number are doubled so they stay inside the SQL string
        ' literal.
        sqlstr = "SELECT * FROM TR_Room_Fault_List" & " WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        Select Case Trim(ComboBoxX1.Text)
            ' Pending records are listed regardless of date. Every other choice limits TradeTime
            ' to the picker range, inclusive at both ends.
            Case "待处理"
                sqlstr = sqlstr & " AND BillState=0"
            Case "维修OK"
                sqlstr = sqlstr & " AND TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                sqlstr = sqlstr & " AND BillState=1"
            Case "已取消"
                sqlstr = sqlstr & " AND TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                sqlstr = sqlstr & " AND BillState=2"
            Case Else
                sqlstr = sqlstr & " AND TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End Select

        ' The search text must match TradeMan or Room_No exactly, or appear anywhere in Remarks.
        ' Its quotes are doubled in each of the three places it is used.
        If Trim(TextBoxX1.Text) <> "" Then
            sqlstr = sqlstr & " AND (TradeMan='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "' OR Room_No='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "' OR Remarks Like '%" & Replace(Trim(TextBoxX1.Text), "'", "''") & "%')"
        End If
        sqlstr = sqlstr & " ORDER BY ListNo DESC"
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count

                ' i becomes the last row index, so j runs from 0 to count-1. An empty result adds
                ' no rows.
                If i > 0 Then
                    i = i - 1

                    For j = 0 To i
                        item = New System.Windows.Forms.ListViewItem

                        ' Each null column is shown as a single space so every row keeps the same
                        ' number of subitems and column positions.
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Room_No")) Then
                            item.Text = Trim(CStr(mds.Tables(0).Rows(j).Item("Room_No")))
                        Else
                            item.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("TradeTime")) Then
                            tmpTime = CDate(mds.Tables(0).Rows(j).Item("TradeTime"))
                            item.SubItems.Add(tmpTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("TradeMan")) Then
                            item.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("TradeMan"))))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        ' A BillState outside 0 to 2 leaves the blank placeholder.
                        tmpState = " "
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("BillState")) Then
                            Select Case mds.Tables(0).Rows(j).Item("BillState")
                                Case 0
                                    tmpState = "待处理"
                                Case 1
                                    tmpState = "维修OK"
                                Case 2
                                    tmpState = "已取消"
                            End Select
                        End If
                        item.SubItems.Add(tmpState)

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("StartTime")) Then
                            tmpTime = CDate(mds.Tables(0).Rows(j).Item("StartTime"))
                            item.SubItems.Add(tmpTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("EndTime")) Then
                            tmpTime = CDate(mds.Tables(0).Rows(j).Item("EndTime"))
                            item.SubItems.Add(tmpTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        '原房间状态
                        tmpState = " "
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("OldRoomState")) Then
                            Select Case mds.Tables(0).Rows(j).Item("OldRoomState")
                                Case 0
                                    tmpState = "空房"
                                Case 1
                                    tmpState = "预订房"
                                Case 2
                                    tmpState = "在住房"
                                Case 3
                                    tmpState = "钟点房"
                                Case 4
                                    tmpState = "自用房"
                                Case 5
                                    tmpState = "退客房"
                                Case 6
                                    tmpState = "维修房"
                                Case 7
                                    tmpState = "锁房"
                            End Select
                        End If
                        item.SubItems.Add(tmpState)

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Remarks")) Then
                            item.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Remarks"))))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        ' The Tag carries ListNo for the edit dialog. A null ListNo becomes "0".
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("ListNo")) Then
                            item.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                        Else
                            item.Tag = "0"
                        End If

                        ListView1.Items.Add(item)
                    Next
                End If
            End If
            ' The dataset is cleared once its values have been copied into the ListView items.
            mds.Clear()
        End If

        ' Reselects by index only if the refreshed list is long enough.
        If ListView1.Items.Count > LastIndex Then
            ListView1.Items(LastIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On any error the wait indicator is closed first so it does not stay on screen, and then the
' message is shown.
ErrorHand:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes the ListView itself to the print-setup dialog, with a title and a subtitle built from
    ''' the date range and state.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim F As New frmListViewPrintSet
        F.m_objListView = ListView1
        F.m_strReportTitle = "客房维修信息"
        F.m_strReportSubTitle = "登记时间:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 状态:" & Trim(ComboBoxX1.Text)
        F.ShowDialog()

        ' The column configuration is re-read only when the dialog saved it, and header
        ' clickability is set again from the result.
        If F.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        F.Dispose()
        F = Nothing
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the first selected row, passing the ListNo from its Tag and the
    ''' room number from its text. The list is reloaded only when the dialog sets its update flag.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo ErrorHand

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                Dim F As New frmRoomFaultEdit
                F.m_strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
                F.m_strRoomNo = Trim(ListView1.SelectedItems(0).Text)
                F.ShowDialog()

                If F.m_blnUpdateFlag = True Then
                    Call RefreshReport()
                End If

                F.Dispose()
                F = Nothing
            End If
        End If
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHand

        ' The sorter receives the clicked column index.
        Dim lvwColumnSorter As clsListViewSort
        lvwColumnSorter = New clsListViewSort(e.Column)

        ' bAscending is True when the list is currently ascending. Sorting is then flipped, so
        ' repeated clicks alternate between ascending and descending.
        lvwColumnSorter.bAscending = ListView1.Sorting = SortOrder.Ascending

        If lvwColumnSorter.bAscending = True Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If

        ' The sorter is assigned to apply the sort and then detached again.
        ListView1.ListViewItemSorter = lvwColumnSorter
        ListView1.ListViewItemSorter = Nothing

        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo ErrorHand
        ' A double-click edits the row, but only while the edit button is enabled.
        If ButtonX4.Enabled = True Then
            Call ButtonX4_Click(sender, e)
        End If
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub ComboBoxX1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxX1.SelectedIndexChanged
        On Error GoTo ErrorHand
        If m_blnIsFristRef = True Then Exit Sub

        ' The date pickers are disabled for pending because that filter ignores dates.
        If Trim(ComboBoxX1.Text) = "待处理" Then
            DateTime1.Enabled = False
            DateTime2.Enabled = False
        Else
            DateTime1.Enabled = True
            DateTime2.Enabled = True
        End If

        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHand

        ' Unless long-range searches are allowed, a start date earlier than the server report day
        ' is moved to that day with its time kept. A start of three days earlier at 08:30 becomes
        ' the server day at 08:30.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If

        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub
End Class
