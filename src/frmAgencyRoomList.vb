''' <summary>
''' Lists the room-night commission records of one agency customer from TR_Agency_RoomList and lets
''' the user delete a record, open its check-in, print the list or pass checked records on for
''' commission payout. The caller sets the public fields before showing the form, and Load then sets
''' the date range, permissions and state filter before the first query. RefreshRoomChangeList
''' rebuilds the ListView with eleven fixed column positions and three tags per row: item Tag holds
''' ListNo, SubItems(1).Tag holds BListNo and SubItems(2).Tag holds the settled flag. It also
''' appends a "合计:" totals row. Every other handler reads records back only through these positions
''' and tags, so the row layout and the handlers must change together.
''' </summary>
Public Class frmAgencyRoomList

    ''' <summary>
    ''' Inserted unquoted into every query as AListNo, so it must hold numeric text; Load replaces a
    ''' blank value with "0".
    ''' </summary>
    Public m_strBListNo As String           '中介客户的单号
    Public m_strCustomNo As String
    Public m_strCustomName As String
    ''' <summary>
    ''' Used only in read-only mode, where it replaces the date and state filters with a PayListNo
    ''' match.
    ''' </summary>
    Public m_strPListNo As String           '结算客户
    ''' <summary>
    ''' When True, the form is for viewing and printing only: editing controls are disabled in Load
    ''' and the query filters by m_strPListNo.
    ''' </summary>
    Public m_blnReadOnly As Boolean
    ''' <summary>
    ''' Read once in Load; it supplies the default date range and the print time in the report
    ''' subtitle.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmAgencyRoomList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '如果按下的是ESC键,退出
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the Close button handler, so closing has a single path.
            Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmAgencyRoomList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ExitSub
        ' A blank list number would leave "AListNo=" with no value in the SQL; "0" keeps the
        ' statement valid.
        If Trim(Me.m_strBListNo) = "" Then
            Me.m_strBListNo = "0"
        End If
        Me.m_datServerTime = GetServerDate()
        Me.DateTime1.Value = Me.m_datServerTime.Date
        ' 23.9999 hours is 23:59:59.64, and the query formats only whole seconds, so the range
        ' ends at 23:59:59 of the same day and covers the whole day.
        Me.DateTime2.Value = Me.m_datServerTime.Date.AddHours(23.9999)
        ' Headers are clickable only when a saved report layout was read, because sorting is
        ' reached only through ListView1_ColumnClick.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        '设置佣金返款按钮权限
        If GetUserLimits("men_bar505") Then
            Me.Button4.Enabled = True
        Else
            Me.Button4.Enabled = False
        End If
        '设置删除佣金返款按钮权限
        If GetUserLimits("men_bar508") Then
            Me.Button1.Enabled = True
        Else
            Me.Button1.Enabled = False
        End If
        ' Read-only mode is applied after the permission checks so that it overrides them; placed
        ' earlier, a permitted user would get Button1 and Button4 back.
        If Me.m_blnReadOnly Then
            Me.ButtonX1.Enabled = False
            Me.ButtonX2.Enabled = False
            Me.Button1.Enabled = False
            Me.Button4.Enabled = False
            Me.Button5.Enabled = False
            Me.DateTime1.Enabled = False
            Me.DateTime2.Enabled = False
            Me.ComboBox1.Enabled = False
        End If
        ' The combo is filled before the first query reads its text, and the query needs the date
        ' range set above.
        Call InitBasicItem()
        Call RefreshRoomChangeList()
        Exit Sub

' Any failure silently skips the remaining setup steps, which can leave the list empty or buttons
' in their designer state.
ExitSub:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ExitSub
        Call ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub

ExitSub:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The groups stretch to the right and bottom edges, and the list is inset 4 and 10 pixels
    ''' inside GroupBox2; for example, a client width of 800 with GroupBox1.Left 8 gives both groups
    ''' a width of 792 and the list a width of 788.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo ExitSub

        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub

ExitSub:
        Err.Clear()
    End Sub

    Private Sub frmAgencyRoomList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasicItem()
        'Initial ComboBox1
        On Error GoTo ExitSub
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox1.Items.Add("未结")
        Me.ComboBox1.Items.Add("已结")
        ' "<所有>" (all) matches neither state branch in the query, so it applies no AgState filter,
        ' just as an empty text would.
        Me.ComboBox1.Text = "<所有>"
        Exit Sub

ExitSub:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads the list from the database and keeps the selection by position, not by record, so
    ''' after a delete the row that moves up into that position becomes selected.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo ExitSub

        Dim IntCount As Integer
        Dim IntListIndex As Integer
        Dim IntIndex As Integer
        Dim aItem As System.Windows.Forms.ListViewItem
        Dim strState As String

        Dim datTemp As Date
        Dim dblTemp As Double
        Dim dblSum1 As Double = 0
        Dim dblSum2 As Double = 0
        Dim lngRoomDayCount As Long = 0
        Dim blnRoomDayFlag As Boolean
        Dim strFind As String

        'Initial
        IntListIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            IntListIndex = Me.ListView1.SelectedItems.Item(0).Index
        End If

        Me.ListView1.Items.Clear()
        ' The wait indicator is hidden again on both the normal path and the error path.
        Me.UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        '当是打印查看时
        If Me.m_blnReadOnly Then
            sqlstr = "SELECT * FROM TR_Agency_RoomList WHERE AListNo=" & Me.m_strBListNo & " AND PayListNo=" & Trim(Me.m_strPListNo)
            ' Single quotes are doubled to keep the search text inside its SQL literal; it must
            ' exactly equal one of the four columns.
            strFind = Replace(Trim(Me.TextBox1.Text), "'", "''")
            If Len(strFind) > 0 Then
                sqlstr = sqlstr & " AND (Order_No='" & strFind & "' OR Room_No='" & strFind & "' OR RoomType='" & strFind & "' OR ManName='" & strFind & "')"
            End If
        Else
            sqlstr = "SELECT * FROM TR_Agency_RoomList WHERE AListNo=" & Me.m_strBListNo & " AND RoomDay>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "' AND RoomDay<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            ' The combo text maps to AgState values 0 (未结, unsettled) and 1 (已结, settled).
            If Trim(Me.ComboBox1.Text) = "未结" Then
                sqlstr = sqlstr & " AND AgState=0"
            ElseIf Trim(Me.ComboBox1.Text) = "已结" Then
                sqlstr = sqlstr & " AND AgState=1"
            End If

            strFind = Replace(Trim(Me.TextBox1.Text), "'", "''")
            If Len(strFind) > 0 Then
                sqlstr = sqlstr & " AND (Order_No='" & strFind & "' OR Room_No='" & strFind & "' OR RoomType='" & strFind & "' OR ManName='" & strFind & "')"
            End If
        End If

        ' Rows come out grouped by night, then room, then order.
        sqlstr = sqlstr & " ORDER BY RoomDay,Room_No,Order_No ASC"

        ' mds is emptied before it is replaced, and emptied again once its rows have been copied
        ' into the list.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then

                IntCount = mds.Tables(0).Rows.Count
                If IntCount > 0 Then
                    IntCount = IntCount - 1
                    For IntIndex = 0 To IntCount
                        '设置姓名,..........
                        aItem = New System.Windows.Forms.ListViewItem
                        ' Missing values become a single space so that every row has the same
                        ' eleven columns (0 room, 1 name, 2 type, 3 price, 4 commission, 5 day, 6
                        ' state, 7 trade time, 8 trade user, 9 pay time, 10 order). Delete, view
                        ' and payout read these by index.
                        If Not IsDBNull(mds.Tables(0).Rows(IntIndex).Item("Room_No")) Then
                            aItem.Text = Trim(mds.Tables(0).Rows(IntIndex).Item("Room_No"))
                        Else
                            aItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IntIndex).Item("ManName")) Then
                            aItem.SubItems.Add(mds.Tables(0).Rows(IntIndex).Item("ManName"))
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IntIndex).Item("RoomType")) Then
                            aItem.SubItems.Add(mds.Tables(0).Rows(IntIndex).Item("RoomType"))
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IntIndex).Item("RoomPrice")) Then
                            dblTemp = mds.Tables(0).Rows(IntIndex).Item("RoomPrice")
                            aItem.SubItems.Add(Trim(dblTemp.ToString))
                            ' Only non-null prices and commissions are added to the totals.
                            dblSum1 = dblSum1 + dblTemp
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IntIndex).Item("AgencyVal")) Then
                            dblTemp = mds.Tables(0).Rows(IntIndex).Item("AgencyVal")
                            aItem.SubItems.Add(Trim(dblTemp.ToString))
                            dblSum2 = dblSum2 + dblTemp
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IntIndex).Item("RoomDay")) Then
                            datTemp = mds.Tables(0).Rows(IntIndex).Item("RoomDay")
                            aItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd"))
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        ' A null AgState, or any value other than 1, shows as unsettled and stays
                        ' checkable.
                        strState = "未结"
                        blnRoomDayFlag = False
                        If Not IsDBNull(mds.Tables(0).Rows(IntIndex).Item("AgState")) Then
                            If mds.Tables(0).Rows(IntIndex).Item("AgState") = 1 Then
                                strState = "已结"
                                blnRoomDayFlag = True
                            End If
                        End If
                        aItem.SubItems.Add(strState)
                        If Not IsDBNull(mds.Tables(0).Rows(IntIndex).Item("TradeTime")) Then
                            datTemp = mds.Tables(0).Rows(IntIndex).Item("TradeTime")
                            aItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IntIndex).Item("TradeMan")) Then
                            aItem.SubItems.Add(mds.Tables(0).Rows(IntIndex).Item("TradeMan"))
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IntIndex).Item("PayForTime")) Then
                            datTemp = mds.Tables(0).Rows(IntIndex).Item("PayForTime")
                            ' A pay time in year 1900 is shown blank, the same as a null value.
                            If datTemp.Year = 1900 Then
                                aItem.SubItems.Add(" ")
                            Else
                                aItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                            End If
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IntIndex).Item("Order_No")) Then
                            aItem.SubItems.Add(mds.Tables(0).Rows(IntIndex).Item("Order_No"))
                        Else
                            aItem.SubItems.Add(" ")
                        End If
                        '设置ListTag 为当时订单号,SubIndexTag=1为生成第一个SubItem---.............
                        If Not IsDBNull(mds.Tables(0).Rows(IntIndex).Item("BListNo")) Then
                            ' Button5_Click reads this tag to open the check-in record, and falls
                            ' back to "0" if it is blank.
                            aItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(IntIndex).Item("BListNo").ToString)
                        Else
                            aItem.SubItems(1).Tag = "0"
                        End If
                        If blnRoomDayFlag Then
                            ' ListView1_ItemChecked reads this "1" tag to refuse checks on settled
                            ' rows.
                            aItem.SubItems(2).Tag = "1"
                            aItem.BackColor = Color.Linen
                            aItem.UseItemStyleForSubItems = True
                        Else
                            aItem.SubItems(2).Tag = "0"
                        End If
                        ' ListNo identifies the record for delete and payout.
                        aItem.Tag = Trim(mds.Tables(0).Rows(IntIndex).Item("ListNo").ToString)
                        ' Each row counts as one room night in the totals row.
                        lngRoomDayCount = lngRoomDayCount + 1
                        Me.ListView1.Items.Add(aItem)
                    Next

                    '添加最后合计信息
                    aItem = New System.Windows.Forms.ListViewItem
                    aItem.Text = "合计:"
                    aItem.SubItems.Add("房晚:" & Trim(lngRoomDayCount.ToString))
                    aItem.SubItems.Add(" ")
                    aItem.SubItems.Add(Trim(dblSum1.ToString))
                    aItem.SubItems.Add(Trim(dblSum2.ToString))
                    ' These spaces pad the totals row out to column 10, matching the data rows.
                    aItem.SubItems.Add(" ")
                    aItem.SubItems.Add(" ")
                    aItem.SubItems.Add(" ")
                    aItem.SubItems.Add(" ")
                    aItem.SubItems.Add(" ")
                    aItem.SubItems.Add(" ")
                    aItem.Tag = "0"
                    aItem.SubItems(1).Tag = "0"
                    ' Tagging the totals row as settled stops it from being checked, and the "合计:"
                    ' text keeps it out of delete, view and payout.
                    aItem.SubItems(2).Tag = "1"
                    aItem.UseItemStyleForSubItems = True
                    aItem.BackColor = Color.MistyRose
                    Me.ListView1.Items.Add(aItem)
                End If
            End If
            mds.Clear()
        End If

        ' If the list now has fewer rows than the saved position, nothing is selected.
        If Me.ListView1.Items.Count > IntListIndex Then Me.ListView1.Items(IntListIndex).Selected = True

        Me.UcWaiterFor1.Visible = False
        Exit Sub

ExitSub:
        ' After an error the list may hold only the rows added before the failure.
        Me.UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '删除选择的记录
        On Error GoTo ExitSub
        If Me.ListView1.Items.Count <= 0 Then Exit Sub
        If Me.ListView1.SelectedItems.Count <= 0 Then Exit Sub
        ' The totals row and settled rows cannot be deleted.
        If Trim(Me.ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        If Trim(Me.ListView1.SelectedItems(0).SubItems(6).Text) = "已结" Then
            MsgBox("对不起,选择的记录已结账,不能删除！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If MsgBox("确实要删除选择的佣金记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then Exit Sub
        sqlstr = "DELETE TR_Agency_RoomList WHERE ListNo=" & Trim(Me.ListView1.SelectedItems(0).Tag)
        If RunCommSql(sqlstr, True, False, False) Then
            ' The log text is read from the selected item before the refresh clears the list; in
            ' the reverse order the selection would be gone.
            WriteUsedInform("删除佣金记录:单号" & Trim(Me.ListView1.SelectedItems(0).SubItems(10).Text) & ",房号" & Trim(Me.ListView1.SelectedItems(0).Text) & ",姓名:" & Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text) & ",中介:" & Me.m_strCustomNo & "|" & Me.m_strCustomName & ",日期:" & Trim(Me.ListView1.SelectedItems(0).SubItems(5).Text))
            Call RefreshRoomChangeList()
        End If
        Exit Sub

ExitSub:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '打印
        On Error GoTo ExitSub
        Dim frmPrint As New frmListViewPrintSet()
        frmPrint.m_objListView = Me.ListView1
        frmPrint.m_strReportTitle = Me.Text
        ' The subtitle always shows the date range and state, even in read-only mode where the
        ' query ignores them.
        frmPrint.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 状态:" & Trim(Me.ComboBox1.Text) & ", 打印:" & Me.m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        frmPrint.ShowDialog()
        ' If the print dialog saved a new column layout, the list re-reads it and resets header
        ' clicking as Load does.
        If frmPrint.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmPrint.Dispose()
        frmPrint = Nothing
        Exit Sub

ExitSub:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ExitSub
        ' Changing the state does not reload the list; the new filter applies on the next query
        ' from Button0 or Enter.
        Me.ListView1.Focus()
        Exit Sub

ExitSub:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ExitSub

        ' Unless long-range search is allowed, a start date earlier than m_datReportServerDay is
        ' moved to that day with its time kept; for example, a start three days before the limit
        ' becomes the limit day at the same time. The reassignment raises this event again, but
        ' the value is no longer earlier, so it stops there.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
ExitSub:
        Err.Clear()
    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        '已结账不能选择
        On Error GoTo ExitSub
        ' Rows tagged "1" (settled rows and the totals row) are unchecked as soon as they are
        ' checked.
        If Trim(e.Item.SubItems(2).Tag) = "1" Then e.Item.Checked = False
        Exit Sub

ExitSub:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        '全选
        On Error GoTo ExitSub

        Dim i, j As Integer
        j = Me.ListView1.Items.Count
        If j > 0 Then
            For i = 0 To j - 1
                If Not Me.ListView1.Items(i).Checked Then
                    ' Settled rows pass through ListView1_ItemChecked and uncheck themselves, so
                    ' only unsettled rows stay checked.
                    Me.ListView1.Items(i).Checked = True
                End If
            Next
        End If
        Exit Sub

ExitSub:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        '反选
        On Error GoTo ExitSub

        Dim i, j As Integer
        j = Me.ListView1.Items.Count
        If j > 0 Then
            For i = 0 To j - 1
                If Not Me.ListView1.Items(i).Checked Then
                    ' As in select all, only unsettled rows can end up checked after an inversion.
                    Me.ListView1.Items(i).Checked = True
                Else
                    Me.ListView1.Items(i).Checked = False
                End If
            Next
        End If
        Exit Sub

ExitSub:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        '输入回车时运行
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' Enter runs the query only while the query button is enabled.
            If Me.Button0.Enabled Then
                Button0_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        '查看住房
        On Error GoTo ExitSub
        Dim strBListNo As String
        If Me.ListView1.Items.Count <= 0 Then Exit Sub
        If Me.ListView1.SelectedItems.Count <= 0 Then Exit Sub
        If Trim(Me.ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub

        strBListNo = Trim(Me.ListView1.SelectedItems.Item(0).SubItems(1).Tag)
        If Trim(strBListNo) = "" Then strBListNo = "0"
        ' Opens the check-in record using the order number in column 10, the BListNo tag and the
        ' room number.
        Call ShowCheckInEdit(Trim(Me.ListView1.SelectedItems(0).SubItems(10).Text), strBListNo, Trim(Me.ListView1.SelectedItems(0).Text), False, "", False, True, Nothing, False)

        Exit Sub

ExitSub:
        Err.Clear()
    End Sub

    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        Call RefreshRoomChangeList()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '返佣金
        On Error GoTo ExitSub

        Dim lngRDCount As Integer = 0
        Dim dblSumValue As Double = 0
        Dim strBListNos As String = ""
        Dim lngListViewCount As Integer
        Dim lngIndex As Integer

        lngListViewCount = Me.ListView1.Items.Count
        ' At least one data row plus the totals row must be present.
        If lngListViewCount <= 1 Then Exit Sub

        For lngIndex = 0 To lngListViewCount - 1
            ' Settled rows are skipped by their state text in column 6, even if they somehow
            ' stayed checked.
            If Me.ListView1.Items(lngIndex).Checked = True AndAlso (Trim(Me.ListView1.Items(lngIndex).Text) <> "合计:" And Trim(Me.ListView1.Items(lngIndex).SubItems(6).Text) <> "已结") Then
                dblSumValue = dblSumValue + main_ParamList.StringToDouble(Me.ListView1.Items(lngIndex).SubItems(4).Text)
                ' Each ListNo is prefixed with a comma, so rows 15 and 22 give ",15,22"; the
                ' payout form receives it in this form.
                strBListNos = strBListNos & "," & Trim(Me.ListView1.Items(lngIndex).Tag)
                lngRDCount = lngRDCount + 1
            End If
        Next

        ' Payout is refused for more than 200 rooms at once.
        If lngRDCount > 200 Then
            MsgBox("对不起,每次回款房间数不能大于200条！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        ' A length above 1 means at least one row was collected.
        If strBListNos.Length > 1 Then
            Dim aForm As New frmAgencyPayFor()
            aForm.m_strCListNo = Trim(Me.m_strBListNo)
            aForm.m_strCustomNo = Trim(Me.m_strCustomNo)
            aForm.m_strCustomName = Trim(Me.m_strCustomName)
            aForm.m_strBListNos = strBListNos
            aForm.m_lngSumRDCount = lngRDCount
            aForm.m_fltSumValue = dblSumValue
            aForm.ShowDialog()
            ' The list reloads only when the payout form reports a change.
            If aForm.m_blnUpdateFlag Then
                Call RefreshRoomChangeList()
            End If
            aForm.Dispose()
            aForm = Nothing
        End If
        Exit Sub

ExitSub:
        Err.Clear()
    End Sub

End Class
