''' <summary>
''' A window that lists agency payment records for the current chain within a chosen date-time
''' range, optionally narrowed to one company number. RefreshRoomChangeList does the querying and
''' filling: it runs on load, on the query button and on Enter in the number box, and appends a
''' tinted total row after the data rows. Other handlers read the keys that refresh stores in each
''' item's Tag and in SubItems(1).Tag, recognising the total row by its "合计:" text. The print-setup
''' and resize handlers act on the same ListView, and the shared dataset mds is cleared before and
''' after each query.
''' </summary>
Public Class frmAgencyPayList
    Public m_strBListNo, m_strCustomNo, m_strCustomName As String

    ''' <summary>
    ''' Escape closes the window through the same path as the close button.
    ''' </summary>
    Private Sub frmAgencyPayList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmAgencyPayList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure during load is cleared silently, so the window still opens even if the setup
        ' or the first query fails.
        On Error GoTo L0

        If Trim(m_strBListNo) = "" Then
            m_strBListNo = "0"
        End If

        Dim datCurrent As Date = Now

        ' The range defaults to today: 23.9999 hours is 86399.64 seconds, so the end is
        ' 23:59:59.64, which the query's seconds format sends as 23:59:59.
        Me.DateTime1.Value = datCurrent.Date
        Me.DateTime2.Value = datCurrent.Date.AddHours(23.9999)

        '检查是否需要自定义表格
        If ReadReportConfigSub(Me.ListView1) = True Then
            ' Headers are clickable, so ColumnClick sorting works, only when ReadReportConfigSub
            ' returns True.
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        Call RefreshRoomChangeList()

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.ColumnClickEventArgs) _
                                      Handles ListView1.ColumnClick
        On Error GoTo L0
        '设置排序列标志
        Call ListViewSetOrder(Me.ListView1, e.Column)

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo L0
        ' GroupBox1 stretches to the right edge, and GroupBox2 takes the same width and all the
        ' height below its top. For example, with an 800x600 client area, GroupBox1.Left 5 and
        ' GroupBox2.Top 80, the list becomes 791 by 510.
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
L0:
        Err.Clear()

    End Sub

    Private Sub frmAgencyPayList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Re-queries and rebuilds the list, then tries to reselect the row at the position that was
    ''' selected before.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo L0
        Dim intCurrentIndex As Integer
        Dim rowsCount, intL As Integer
        Dim aItem As ListViewItem
        Dim strNo As String
        Dim sumMoney, money As Double
        Dim roomCount As Long = 0
        Dim date1 As Date

        sumMoney = 0
        intCurrentIndex = 0
        ' The index must be read before Items.Clear drops the selection. It is restored by
        ' position rather than by record, so after a new query it may land on a different payment.
        If ListView1.SelectedItems.Count > 0 Then
            intCurrentIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        sqlstr = "SELECT b.ListNo,b.AListNo,a.Comp_No,a.Comp_Name,b.PayForType,b.PayForVal,b.RDCount,b.TradeMan,b.TradeTime,b.PayForMan,b.Remarks"
        ' The query joins agency info to its pay list on ListNo = AListNo, keeps both range ends
        ' inclusive, and limits rows to the current chain. Single quotes are doubled so that the
        ' values stay inside their string literals.
        sqlstr = sqlstr & " FROM TR_Agency_Inform a,TR_Agency_PayList b WHERE a.ListNo=b.AListNo AND b.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND b.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.Chain_No='" & Trim$(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
        strNo = Trim(Me.TextBox1.Text)
        ' A non-blank number box adds an exact match on Comp_No; a blank one lists every company.
        If strNo.Length > 0 Then
            sqlstr = sqlstr & " AND a.Comp_No='" & strNo.Replace("'", "''") & "'"
        End If
        sqlstr = sqlstr & " ORDER BY b.TradeTime ASC"

        ' mds is shared state, so any rows left from an earlier use are cleared before it is
        ' replaced.
        If Not mds Is Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                rowsCount = mds.Tables(0).Rows.Count
                If rowsCount > 0 Then
                    ' The count is turned into the last row index because the For loop includes
                    ' its upper bound.
                    rowsCount = rowsCount - 1
                    For intL = 0 To rowsCount
                        aItem = New ListViewItem
                        ' Every null column still adds a single-space cell, so each item always
                        ' has nine cells and the totals and Tag positions stay aligned.
                        If IsDBNull(mds.Tables(0).Rows(intL).Item("Comp_No")) = False Then
                            aItem.Text = Trim$(CStr(mds.Tables(0).Rows(intL).Item("Comp_No")))
                        Else
                            aItem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intL).Item("Comp_Name")) = False Then
                            aItem.SubItems.Add(mds.Tables(0).Rows(intL).Item("Comp_Name"))
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intL).Item("PayForType")) = False Then
                            aItem.SubItems.Add(mds.Tables(0).Rows(intL).Item("PayForType"))
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intL).Item("PayForVal")) = False Then
                            money = mds.Tables(0).Rows(intL).Item("PayForVal")
                            aItem.SubItems.Add(Trim(money.ToString))
                            ' Only non-null PayForVal values go into the total; a null amount
                            ' counts as nothing rather than zero.
                            sumMoney = sumMoney + money
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intL).Item("RDCount")) = False Then
                            aItem.SubItems.Add(Trim(mds.Tables(0).Rows(intL).Item("RDCount").ToString))
                            ' The RDCount value is converted implicitly to add into the Long room
                            ' count.
                            roomCount = roomCount + mds.Tables(0).Rows(intL).Item("RDCount")
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intL).Item("TradeMan")) = False Then
                            aItem.SubItems.Add(mds.Tables(0).Rows(intL).Item("TradeMan"))
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intL).Item("TradeTime")) = False Then
                            date1 = CDate(mds.Tables(0).Rows(intL).Item("TradeTime"))
                            aItem.SubItems.Add(date1.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intL).Item("PayForMan")) = False Then
                            aItem.SubItems.Add(mds.Tables(0).Rows(intL).Item("PayForMan"))
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intL).Item("Remarks")) = False Then
                            aItem.SubItems.Add(mds.Tables(0).Rows(intL).Item("Remarks"))
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        ' The item Tag holds the payment ListNo and SubItems(1).Tag holds the
                        ' agency AListNo. Button4_Click passes both to the room list.
                        aItem.Tag = Trim$(mds.Tables(0).Rows(intL).Item("ListNo").ToString)
                        aItem.SubItems(1).Tag = Trim$(mds.Tables(0).Rows(intL).Item("AListNo").ToString)
                        ListView1.Items.Add(aItem)
                    Next

                    ' The total row is added only when at least one data row came back, so an
                    ' empty result leaves the list empty. Its Tags are "0".
                    aItem = New ListViewItem
                    aItem.Text = "合计:"
                    aItem.SubItems.Add(" ")
                    aItem.SubItems.Add(" ")
                    ' For example, payments of 100.5 and 200 with room counts 2 and 3 give a total
                    ' row showing 300.5 and 5.
                    aItem.SubItems.Add(Trim(sumMoney.ToString))
                    aItem.SubItems.Add(Trim(roomCount.ToString))
                    aItem.SubItems.Add(" ")
                    aItem.SubItems.Add(" ")
                    aItem.SubItems.Add(" ")
                    aItem.SubItems.Add(" ")
                    aItem.Tag = "0"
                    aItem.SubItems(1).Tag = "0"
                    '设置所有Item的背景颜色
                    aItem.UseItemStyleForSubItems = True
                    aItem.BackColor = System.Drawing.Color.MistyRose

                    ListView1.Items.Add(aItem)
                End If
            End If
            ' The rows are cleared once copied into the list, so mds does not keep the result
            ' between refreshes.
            mds.Clear()
        End If

        ' Selection comes back only if the old index still exists. If row 5 was selected and the
        ' new result has 3 items, nothing is selected; an empty list selects nothing.
        If ListView1.Items.Count > intCurrentIndex Then
            ListView1.Items(intCurrentIndex).Selected = True
        End If

        Me.UcWaiterFor1.Visible = False

        Exit Sub
L0:
        ' On error the wait indicator is hidden first, so it is not left covering the list, and
        ' then the error text is shown.
        Me.UcWaiterFor1.Visible = False
        MsgBox("刷新数据失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()

    End Sub


    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        ' The print dialog gets the list itself, and its subtitle records the date range, the
        ' number filter, the print time and the current user.
        Dim frmsetsub As New frmListViewPrintSet
        frmsetsub.m_objListView = Me.ListView1
        frmsetsub.m_strReportTitle = Me.Text
        frmsetsub.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 编号:" & Trim(Me.TextBox1.Text) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim$(main_ParamList.m_strUserName)
        frmsetsub.ShowDialog()
        ' If the dialog saved a new column layout, the configuration is read again so that header
        ' clickability matches it.
        If frmsetsub.m_blnSaveConfitFlag = True Then
            '检查是否需要自定义表格
            If ReadReportConfigSub(Me.ListView1) = True Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmsetsub.Dispose()
        frmsetsub = Nothing

        Exit Sub
L0:
        Err.Clear()

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo L0
        Dim datCurrentDate As Date
        ' Unless long-range lookups are allowed, a start before the report server day is moved
        ' onto that day while keeping the chosen time of day, so earlier history cannot be
        ' queried.
        If main_ParamList.m_blnReportFindLongDay = False Then
            '历史时间
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                datCurrentDate = Me.DateTime1.Value
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & datCurrentDate.ToString("HH:mm:ss")
            End If
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo L0

        ' A double-click opens the room detail only when the detail button is enabled, so
        ' disabling the button also blocks this route.
        If Me.Button4.Enabled = True Then
            Call Button4_Click(sender, e)
        End If
        Exit Sub
L0:
        Err.Clear()

    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        On Error GoTo L0

        If Trim$(e.Item.SubItems(2).Tag) = "1" Then e.Item.Checked = False

        Exit Sub
L0:
        Err.Clear()
    End Sub


    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter runs the query the same way the query button does.
        If e.KeyCode = Keys.Enter Then
            ' Enter is ignored while the query button is disabled.
            If Me.Button0.Enabled = True Then
                Call Button0_Click(sender, e)
            End If
        End If
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo L0

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If Trim$(ListView1.SelectedItems(0).Text) = "合计:" Then
                    Exit Sub
                End If
                Dim strBusinessNo As String = Trim$(ListView1.SelectedItems(0).SubItems(1).Tag)
                If Trim(strBusinessNo) = "" Then strBusinessNo = "0"

                ShowCheckInEdit(Trim$(ListView1.SelectedItems(0).SubItems(10).Text), strBusinessNo, Trim$(ListView1.SelectedItems(0).Text), False, "", False, True, Nothing, False)
            End If
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        ' Runs the query again with the current range and number filter.
        Call RefreshRoomChangeList()
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L0
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' The total row has no real keys, so it is skipped.
                If Trim$(ListView1.SelectedItems(0).Text) = "合计:" Then
                    Exit Sub
                End If
                ' The room list opens as a read-only modal dialog for the selected payment. It
                ' takes the agency key from SubItems(1).Tag, the company number and name from the
                ' visible cells, and the payment key from the item Tag, and it is disposed once
                ' closed.
                Dim frmsub As New frmAgencyRoomList
                frmsub.m_strBListNo = Trim$(ListView1.SelectedItems(0).SubItems(1).Tag)
                frmsub.m_strCustomNo = Trim$(ListView1.SelectedItems(0).Text)
                frmsub.m_strCustomName = Trim$(ListView1.SelectedItems(0).SubItems(1).Text)
                frmsub.m_strPListNo = Trim$(ListView1.SelectedItems(0).Tag)
                frmsub.m_blnReadOnly = True
                frmsub.ShowDialog()

                frmsub.Dispose()
                frmsub = Nothing
            End If
        End If

        Exit Sub
L0:
        Err.Clear()

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
End Class
