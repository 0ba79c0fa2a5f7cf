''' <summary>
''' A WinForms list of deposited-goods records. Load sets a default date range and enables TimerRF,
''' whose first tick stops the timer and runs RefreshReport once. RefreshReport builds a SQL query
''' from the date pickers, the current chain number, the status combo and the search box, then fills
''' ListView1 with one row per record, keeping each record's ListNo in the row's Tag. The edit and
''' new buttons open frmGoodCheckEdit and reload the list only when that dialog reports a change.
''' The print button hands ListView1 to frmListViewPrintSet and re-reads the saved column layout
''' afterwards.
''' </summary>
Public Class frmGoodCheckList

    Private Sub frmGoodCheckList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo err_err
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    
    Private Sub frmGoodCheckList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_err
        If e.KeyCode = Keys.Escape Then
            ' Escape runs the same close handler as ButtonX3, but only while that button is
            ' enabled.
            If ButtonX3.Enabled = True Then ButtonX3_Click(sender, e)
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub

    Private Sub frmGoodCheckList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_err
        Call SetFormIcon(Me)
        DateTime1.Value = Today
        ' The end time is set while DateTime1 still holds midnight today: 23.9999 hours is about
        ' 23:59:59.6, so the range ends just before tomorrow.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        ' The start then moves back three days, giving a default range of the three days before
        ' today plus today. DateTime1_ValueChanged may still clamp this start.
        DateTime1.Value = DateTime1.Value.AddDays(-3)
        Call InitBasicItem()
        ' The query is not run here. The timer's tick is handled by the message loop after Load
        ' returns, so the form can appear before the data arrives.
        TimerRF.Enabled = True  '启动加载线程
        '恢复默认列
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub

    Private Sub TimerRF_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo err_err
        ' The timer is switched off before the refresh so the query runs once per enable, not on
        ' every interval.
        TimerRF.Enabled = False '停止加载线程
        Call RefreshReport()
        Exit Sub
err_err:
        Err.Clear()
    End Sub


    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_err
        Dim objColumnSort As New clsListViewSort(e.Column)

        ' The sort direction is read from the list's current Sorting and then flipped. Repeated
        ' clicks therefore alternate ascending and descending, and the first click after a refresh
        ' (Sorting None) gives ascending.
        objColumnSort.bAscending = (ListView1.Sorting = SortOrder.Ascending)

        If objColumnSort.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If

        ' Assigning the comparer sorts the items by the clicked column. Clearing it right after
        ' means rows added later, as in RefreshReport, are not run through this comparer.
        ListView1.ListViewItemSorter = objColumnSort
        ListView1.ListViewItemSorter = Nothing

        Exit Sub
err_err:
        Err.Clear()
    End Sub

    Private Sub frmGoodCheckList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo err_err
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        ' GroupBox2 stretches to the bottom of the client area. ListView1 is inset by 4 pixels of
        ' width and 10 of height so it stays inside the group box border.
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
err_err:
        Err.Clear()
    End Sub


    Private Sub InitBasicItem()
        On Error GoTo err_err
        ' The two status texts must match the strings RefreshReport compares against, or the
        ' status filter is skipped and all records are listed.
        ComboBoxX1.Items.Add("<所有>")
        ComboBoxX1.Items.Add("未取回")
        ComboBoxX1.Items.Add("已取回")
        ComboBoxX1.Text = "<所有>"
        Exit Sub
err_err:
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        Dim intLoop As Integer
        Dim intCount As Integer
        Dim ts As ListViewItem
        Dim strTempt As String
        Dim datShow As Date
        Dim intFocusRow As Integer
        On Error GoTo err_err
        '显示等待指示
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' The selected row's index is remembered so the selection can be restored after the
        ' reload. If the list has fewer rows afterwards, no row is selected.
        intFocusRow = 0
        If ListView1.SelectedItems.Count > 0 Then
            intFocusRow = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Sorting is reset so rows keep the query's ORDER BY ListNo DESC order as they are added.
        ListView1.Sorting = SortOrder.None
        '物品寄存
        sqlstr = "SELECT * FROM TR_Goods_Check WHERE TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        '其他条件
        sqlstr = sqlstr & " AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' "<所有>" or any other text adds no GetOutFlag condition, so both collected and uncollected
        ' records are listed.
        strTempt = Trim(ComboBoxX1.Text)
        If strTempt = "已取回" Then
            sqlstr = sqlstr & " AND GetOutFlag=1"
        ElseIf strTempt = "未取回" Then
            sqlstr = sqlstr & " AND GetOutFlag=0"
        End If
        If Trim(TextBoxX1.Text) <> "" Then
            ' Doubling single quotes keeps the search text inside one SQL string literal. The text
            ' must match exact staff, room and goods numbers, but only needs to appear somewhere
            ' within the guest name or remarks.
            strTempt = Replace(Trim(TextBoxX1.Text), "'", "''")
            sqlstr = sqlstr & " AND (TradeMan='" & strTempt & "' OR GetOutMan='" & strTempt & "' OR RoomNo='" & strTempt & "'"
            sqlstr = sqlstr & " OR GoodsNo='" & strTempt & "' OR GuestName LIKE '%" & strTempt & "%' OR Remarks LIKE '%" & strTempt & "%')"
        End If
        sqlstr = sqlstr & " ORDER BY ListNo DESC"
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intLoop = 0 To intCount
                        ts = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("GoodsNo")) Then
                            ts.Text = Trim(mds.Tables(0).Rows(intLoop)("GoodsNo"))
                        Else
                            ' A single space is added for each NULL column so every row has the
                            ' same number of subitems in the same column order.
                            ts.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("GuestName")) Then
                            ts.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop)("GuestName")))
                        Else
                            ts.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("RoomNo")) Then
                            ts.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop)("RoomNo")))
                        Else
                            ts.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("TradeTime")) Then
                            datShow = mds.Tables(0).Rows(intLoop)("TradeTime")
                            ts.SubItems.Add(datShow.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            ts.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("TradeMan")) Then
                            ts.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop)("TradeMan")))
                        Else
                            ts.SubItems.Add(" ")
                        End If
                        strTempt = " "
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("GetOutFlag")) Then
                            ' Flags other than 0 or 1 leave the status as a blank, so that row
                            ' gets no status text and no highlight.
                            Select Case mds.Tables(0).Rows(intLoop)("GetOutFlag")
                                Case 0
                                    strTempt = "未取回"
                                Case 1
                                    strTempt = "已取回"
                            End Select
                        End If
                        If strTempt = "已取回" Then
                            ts.BackColor = Color.OldLace
                            ' Collected rows are shaded OldLace across all columns because the
                            ' item style is applied to its subitems.
                            ts.UseItemStyleForSubItems = True
                        End If
                        ts.SubItems.Add(strTempt)
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("GetOutTime")) Then
                            datShow = mds.Tables(0).Rows(intLoop)("GetOutTime")
                            ts.SubItems.Add(datShow.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            ts.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("GetOutMan")) Then
                            ts.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop)("GetOutMan")))
                        Else
                            ts.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("Remarks")) Then
                            ts.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop)("Remarks")))
                        Else
                            ts.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("ListNo")) Then
                            ' ListNo is kept in the Tag so ButtonX4 can open the selected record.
                            ' A NULL ListNo becomes "0".
                            ts.Tag = Trim(mds.Tables(0).Rows(intLoop)("ListNo").ToString)
                        Else
                            ts.Tag = "0"
                        End If
                        ListView1.Items.Add(ts)
                    Next
                End If
            End If
            ' The dataset is emptied after copying because the list holds its own copies of the
            ' values.
            mds.Clear()
        End If
        '恢复聚焦行
        If ListView1.Items.Count > intFocusRow Then
            ListView1.Items(intFocusRow).Selected = True
        End If
        ' The wait indicator is closed on both the normal path and the error path, so a failed
        ' query does not leave it showing.
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_err:
        ' The error text is saved before the wait indicator is closed, so that call cannot replace
        ' Err before the message box shows it.
        strTempt = Err.Description
        UcWaiterFor1.CloseWaitFor()
        MsgBox(strTempt, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo err_err
        Dim tfrm As New frmListViewPrintSet
        tfrm.m_objListView = ListView1
        tfrm.m_strReportTitle = Me.Text
        ' The subtitle repeats the current date range and status filter, so a printout shows which
        ' records it covers.
        tfrm.m_strReportSubTitle = "登记时间:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 状态:" & Trim(ComboBoxX1.Text)
        tfrm.ShowDialog()
        '有保存布局
        If tfrm.m_blnSaveConfitFlag Then
            '恢复默认列
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        tfrm.Dispose()
        tfrm = Nothing
        Exit Sub
err_err:
        Err.Clear()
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

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo err_err
        ' Editing needs a selected row, and uses the first selected row's ListNo from its Tag.
        If ListView1.Items.Count = 0 Then Exit Sub
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        '编辑物品寄存
        Dim tfrm As New frmGoodCheckEdit
        tfrm.m_blnNewFlag = False
        tfrm.m_strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
        tfrm.ShowDialog()
        ' The list is reloaded only when the edit dialog reports an update. This avoids a needless
        ' query and keeps the current selection when nothing changed.
        If tfrm.m_blnUpdateFlag Then
            Call RefreshReport()
        End If
        tfrm.Dispose()
        tfrm = Nothing
        Exit Sub
err_err:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click edits only while ButtonX4 is enabled, matching what the button itself
        ' allows.
        If ButtonX4.Enabled Then
            Call ButtonX4_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo err_err
        '物品寄存
        Dim tfrm As New frmGoodCheckEdit
        tfrm.m_blnNewFlag = True
        ' A new record is opened with an empty ListNo and the new flag set.
        tfrm.m_strListNo = ""  '新增
        tfrm.ShowDialog()
        If tfrm.m_blnUpdateFlag Then
            Call RefreshReport()
        End If
        tfrm.Dispose()
        tfrm = Nothing
        Exit Sub
err_err:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        '日期限制
        On Error GoTo err_err
        ' The start date is limited only when long-range searches are not allowed. An earlier
        ' start is moved to the server report day, keeping its time of day.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' Setting Value here raises ValueChanged again, but the new value is no longer
                ' below the limit, so the second pass changes nothing.
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub

End Class
