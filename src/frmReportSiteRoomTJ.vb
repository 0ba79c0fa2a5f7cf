''' <summary>
''' Builds a per-room report for the current chain over a date range, listing stays, room and bar
''' amounts, the remainder and the grand total. Load sets the default range from the server date and
''' the night-check time, then loads the column layout, fills the two filter combos and runs the
''' first refresh. RefreshRoomChangeList runs two queries. The first groups results from
''' TR_RoomCountSum per room; the second adds every remaining room of the chain with blank figures.
''' A totals row closes the list. The SQL text and the result set are held in the shared sqlstr and
''' mds, which each query clears and replaces, so the refresh steps must run one after another.
''' Error handlers clear the error and return silently.
''' </summary>
Public Class frmReportSiteRoomTJ
    Private m_datServerTime As Date
    '刷新
    Private Sub frmReportSiteRoomTJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo errHand
        '获取系统时间
        m_datServerTime = GetServerDate()
        ' The string joins today's server date with the night-check time-of-day, and Visual Basic
        ' converts it implicitly into a Date, so the report day starts at the night check rather
        ' than at midnight.
        Dim nowTime As Date = m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss")
        DateTime1.Value = nowTime '今日时间
        ' 23.9999 hours falls 0.36 seconds short of a full day, so the range ends just before the
        ' next day's night check.
        DateTime2.Value = nowTime.AddHours(23.9999)
        '初始化表头
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        InitBasicItem()
        RefreshRoomChangeList()
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    '序号排序
    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo errHand
        ' The clicked column index is passed to the shared sort helper.
        Call ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo errHand
        ' GroupBox1 stretches to the right edge and GroupBox2 also fills the remaining height; the
        ' list is inset 4 and 10 pixels inside it.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub frmReportSiteRoomTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo errHand

        ' "<所有>" means "all". RefreshRoomChangeList compares the combo text against this exact
        ' string, and the ComboBox2 entries must match its Case labels, so any rename must be made
        ' in both places.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("日租房")
        ComboBox2.Items.Add("钟点房")
        ComboBox2.Items.Add("免费房")
        ComboBox2.Items.Add("长包房")

        Dim i As Integer
        ' Customer-source types are read for the current chain and also for rows whose chain
        ' number is empty. Single quotes are doubled so the chain number cannot break the literal.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' " & _
            "AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"

        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    For r As Integer = 0 To i - 1
                        ' Null names are skipped and the rest are trimmed, so the combo holds
                        ' "<所有>" followed by the names in alphabetical order.
                        If Not IsDBNull(mds.Tables(0).Rows(r).Item("Item_Name")) Then
                            ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(r).Item("Item_Name")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Setting Text after loading makes "all" the starting filter for both combos.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    '刷新房间变更列表
    Private Sub RefreshRoomChangeList()
        On Error GoTo errHand
        Dim strRoomNo, strRoomNo1, strRoomType As String
        Dim strFilter As String = ""
        Dim i, j As Integer
        Dim iNumber, iRoomCount As Long
        Dim dblMoneyCost, dblMoneyTotal As Double
        Dim dblSRoomVal, dblSBarVal As Double
        Dim dblRVal, dblBarVal, dblAllVal As Double
        Dim nowIndex As Integer = 0

        ' The selected row index is saved before the list is cleared, so the selection can be
        ' restored by position after the rebuild.
        If ListView1.SelectedItems.Count > 0 Then
            nowIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        '显示等待状态
        Me.UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        Dim ListUnit As ListViewItem = Nothing

        iNumber = 0
        iRoomCount = 0
        dblMoneyCost = 0
        dblMoneyTotal = 0
        dblSRoomVal = 0
        dblSBarVal = 0
        strRoomNo = ""

        ' strRoomNo temporarily holds the WHERE condition rather than a room number; it stays
        ' empty when "all" is chosen.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            strRoomNo = " Custom_Type='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If

        strFilter = ""
        Select Case Trim(ComboBox2.Text)
            Case "日租房"
                ' Day-rent means neither hourly, free nor long-stay.
                strFilter = "(Sited_TimeFlag=0 AND Sited_FreeFlag=0 AND ISNULL(Sited_LongFlag,0)=0)"
            Case "钟点房"
                strFilter = "Sited_TimeFlag=1"
            Case "免费房"
                strFilter = "Sited_FreeFlag=1"
            Case "长包房"
                strFilter = "Sited_LongFlag=1"
        End Select
        ' The mode condition is joined with AND only when a customer-type condition already
        ' exists; otherwise it stands alone with a leading space.
        If strFilter.Length > 0 Then
            If strRoomNo.Length > 0 Then
                strRoomNo = strRoomNo & " AND " & strFilter
            Else
                strRoomNo = strRoomNo & " " & strFilter
            End If
        End If
        ' strFilter is reused to hold a timestamp: the end date combined with the half-day time,
        ' passed as the function's fourth argument.
        strFilter = DateTime2.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datHalfDayNoAddTime2.ToString("HH:mm:ss")

        sqlstr = "SELECT Room_No,Room_Type,SUM(SitedCount)AS SAllCount,SUM(RoomScoreSum)AS SumRVal,SUM(RoomBarSum)AS SumRBarVal,SUM(AllScoreSum)AS SumAllVal"
        ' The table function receives the chain, the start, the end and that timestamp, each
        ' formatted as yyyy-MM-dd HH:mm:ss text.
        sqlstr = sqlstr & " FROM dbo.TR_RoomCountSum('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & strFilter & "')"
        If strRoomNo.Length > 0 Then
            ' Rooms with the most stays come first; ties are broken by room type and then room
            ' number, both descending.
            sqlstr = sqlstr & " WHERE " & strRoomNo & " GROUP BY Room_No,Room_Type ORDER BY SAllCount DESC,Room_Type DESC,Room_No DESC"
        Else
            sqlstr = sqlstr & " GROUP BY Room_No,Room_Type ORDER BY SAllCount DESC,Room_Type DESC,Room_No DESC"
        End If

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        ' strRoomNo is reset and now collects one " AND Room_No<>'x'" clause for each room
        ' returned, so the second query can exclude those rooms.
        strRoomNo = ""
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                j = mds.Tables(0).Rows.Count
                If j > 0 Then
                    j = j - 1
                    For i = 0 To j
                        ListUnit = New ListViewItem
                        iNumber = iNumber + 1
                        ListUnit.Text = Trim(iNumber.ToString)
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                            strRoomNo1 = Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                            ListUnit.SubItems.Add(strRoomNo1)
                            strRoomNo = strRoomNo & " AND Room_No<>'" & Replace(strRoomNo1, "'", "''") & "'"
                        Else
                            ListUnit.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) Then
                            strRoomType = Trim(mds.Tables(0).Rows(i).Item("Room_Type"))
                            ListUnit.SubItems.Add(strRoomType)
                        Else
                            ListUnit.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SAllCount")) Then
                            ' SAllCount is converted implicitly and added to the running count
                            ' shown in the totals row.
                            iRoomCount = iRoomCount + mds.Tables(0).Rows(i).Item("SAllCount")
                            ListUnit.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("SAllCount").ToString))
                        Else
                            ListUnit.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumRVal")) Then
                            dblMoneyCost = CDbl(mds.Tables(0).Rows(i).Item("SumRVal"))
                            ListUnit.SubItems.Add(Trim(dblMoneyCost.ToString))
                            dblSRoomVal = dblSRoomVal + dblMoneyCost
                        Else
                            ' Zeroing the value keeps the previous row's amount out of this row's
                            ' remainder calculation.
                            dblMoneyCost = 0
                            ListUnit.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumRBarVal")) Then
                            dblBarVal = CDbl(mds.Tables(0).Rows(i).Item("SumRBarVal"))
                            ListUnit.SubItems.Add(Trim(dblBarVal.ToString))
                            dblSBarVal = dblSBarVal + dblBarVal
                        Else
                            dblBarVal = 0
                            ListUnit.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumAllVal")) Then
                            dblAllVal = CDbl(mds.Tables(0).Rows(i).Item("SumAllVal"))
                            dblMoneyTotal = dblMoneyTotal + dblAllVal
                        Else
                            dblAllVal = 0
                        End If

                        ' The remainder is the total minus room and bar amounts. For example,
                        ' total 500, room 380 and bar 70 give 50, while a zero result is shown
                        ' blank.
                        dblRVal = dblAllVal - dblMoneyCost - dblBarVal
                        If dblRVal = 0 Then
                            ListUnit.SubItems.Add(" ")
                        Else
                            ListUnit.SubItems.Add(Trim(dblRVal.ToString))
                        End If
                        If dblAllVal = 0 Then
                            ListUnit.SubItems.Add(" ")
                        Else
                            ListUnit.SubItems.Add(Trim(dblAllVal.ToString))
                        End If

                        ' Sub-items 4 to 7 are the money columns. Their Linen colour only shows
                        ' because UseItemStyleForSubItems is turned off.
                        ListUnit.SubItems(4).BackColor = Color.Linen
                        ListUnit.SubItems(5).BackColor = Color.Linen
                        ListUnit.SubItems(6).BackColor = Color.Linen
                        ListUnit.SubItems(7).BackColor = Color.Linen
                        ListUnit.UseItemStyleForSubItems = False

                        Me.ListView1.Items.Add(ListUnit)
                    Next
                End If
            End If
            mds.Clear()
        End If

        sqlstr = "SELECT a.Room_No,b.Room_Type FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo" & _
          " AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        ' Any appended clause is longer than five characters, so the check means at least one room
        ' was returned. The second query applies neither the customer-type nor the mode filter, so
        ' every other room of the chain is listed.
        If strRoomNo.Length > 5 Then sqlstr = sqlstr & strRoomNo
        sqlstr = sqlstr & " ORDER BY b.Room_Type,a.Room_No ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                j = mds.Tables(0).Rows.Count
                ' iNumber keeps counting from the first query, so the serial numbers run on
                ' without a break.
                For i = 0 To j - 1
                    ListUnit = New ListViewItem
                    iNumber = iNumber + 1
                    ListUnit.Text = Trim(iNumber.ToString)
                    If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                        ListUnit.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_No")))
                    Else
                        ListUnit.SubItems.Add(" ")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) Then
                        ListUnit.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_Type")))
                    Else
                        ListUnit.SubItems.Add(" ")
                    End If

                    ' Five blanks fill columns 3 to 7 so that SubItems(4) through SubItems(7)
                    ' exist for the colouring below.
                    ListUnit.SubItems.Add(" ")
                    ListUnit.SubItems.Add(" ")
                    ListUnit.SubItems.Add(" ")
                    ListUnit.SubItems.Add(" ")
                    ListUnit.SubItems.Add(" ")

                    ListUnit.SubItems(4).BackColor = Color.Linen
                    ListUnit.SubItems(5).BackColor = Color.Linen
                    ListUnit.SubItems(6).BackColor = Color.Linen
                    ListUnit.SubItems(7).BackColor = Color.Linen
                    ListUnit.UseItemStyleForSubItems = False

                    Me.ListView1.Items.Add(ListUnit)
                Next
            End If
            mds.Clear()
        End If
        '增加
        ListUnit = New ListViewItem
        ' The totals row sums only the first query's rows. Its remainder is rounded to 2 decimals,
        ' while the per-row values are shown unrounded.
        ListUnit.Text = "合计:"
        ListUnit.SubItems.Add(" ")
        ListUnit.SubItems.Add(" ")
        ListUnit.SubItems.Add(Trim(iRoomCount.ToString))
        ListUnit.SubItems.Add(Trim(dblSRoomVal.ToString))
        ListUnit.SubItems.Add(Trim(dblSBarVal.ToString))
        ListUnit.SubItems.Add(Trim(Math.Round(dblMoneyTotal - dblSRoomVal - dblSBarVal, 2).ToString))
        ListUnit.SubItems.Add(Trim(dblMoneyTotal.ToString))
        ' Item style applies here, so the whole totals row is MistyRose.
        ListUnit.UseItemStyleForSubItems = True
        ListUnit.BackColor = Color.MistyRose
        Me.ListView1.Items.Add(ListUnit)

        ' After the rebuild the saved index may point at a different room; if the list is now
        ' shorter, nothing is selected.
        If Me.ListView1.Items.Count > nowIndex Then
            Me.ListView1.Items(nowIndex).Selected = True
        End If

        Me.UcWaiterFor1.Visible = False
        Exit Sub
errHand:
        ' The wait indicator is hidden on failure as well, so it does not stay over the list.
        Me.UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshRoomChangeList()
    End Sub
    '打印
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errHand
        ' The print dialog receives the live ListView together with a subtitle summarising the
        ' range and filters. The print time shown is the server time read at load, not the time of
        ' the click.
        Dim objPrint As New frmListViewPrintSet
        objPrint.m_objListView = ListView1
        objPrint.m_strReportTitle = Me.Text
        objPrint.m_strReportSubTitle = "日期:" & (DateTime1.Value).ToString("yyyy-MM-dd HH:mm") & "至" & (DateTime2.Value).ToString("yyyy-MM-dd HH:mm") _
            & ", 客源类型:" & Trim(ComboBox1.Text) _
            & ", 方式:" & Trim(ComboBox2.Text) _
            & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") _
            & ", 打印人:" & Trim(main_ParamList.m_strUserName)

        objPrint.ShowDialog()
        ' When the dialog saved a new column configuration, it is reloaded and the header
        ' clickability is set again to match.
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
errHand:
        Err.Clear()
    End Sub

    '回车刷新
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' The Enter key refreshes through the same path as Button1.
        If e.KeyCode = Keys.Return Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo errHand
        ' Changing a filter only moves focus to the list; the data refreshes only when Button1 is
        ' clicked.
        ListView1.Focus()
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo errHand
        ListView1.Focus()
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errHand
        ' When long-range lookup is off, a start earlier than the report server day is moved onto
        ' that day and keeps its own time-of-day. The assignment raises this event again.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
errHand:
        Err.Clear()
    End Sub
End Class
