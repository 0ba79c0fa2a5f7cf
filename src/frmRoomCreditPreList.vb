''' <summary>
''' Lists pre-authorization records from TR_RoomCreditPre_List for the current chain in ListView1,
''' with a total row, and lets the user filter, edit, delete and print them. Load fills the operator
''' and state filters and runs one refresh without the age check, then starts Timer1, whose single
''' tick runs the check for records still in StateFlag 0 after 25 days. When that check finds any,
''' it ticks CheckBox1, whose handler locks the filter controls and reloads in overdue mode.
''' RefreshRoomCreditList also triggers the check on manual refreshes, and m_datLastFindDay limits
''' automatic checks to once per calendar day. Row Tags carry ListNo, which edit and delete require
''' to be non-zero.
''' </summary>
Public Class frmRoomCreditPreList
    Private m_datServerTime As Date
    ''' <summary>
    ''' Starts far in the past so the first automatic check after the form opens always runs;
    ''' afterwards it holds the date of the last check.
    ''' </summary>
    Private m_datLastFindDay As Date = "1900-01-01"

    Private Sub frmRoomCreditPreList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        TextBox1.Text = ""

        '//取服务器时间
        m_datServerTime = GetServerDate()
        ' The default range runs from midnight ten days before the server date to late on the
        ' server date. AddHours(23.99) gives 23:59:24, which the query widens to 23:59:59 by
        ' appending ":59" to the minute.
        DateTime1.Value = m_datServerTime.Date.AddDays(-10)
        DateTime2.Value = m_datServerTime.Date.AddHours(23.99)

        ' The column layout comes from the saved report configuration, and header clicks (sorting)
        ' are allowed only when it loads successfully.
        If ReadReportConfigSub(Me.ListView1) = True Then
            '//设置可以排序
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            '//设置不可以排序
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        '//初始化状态
        InitBasicItem()
        '//更新数据
        Me.RefreshRoomCreditList(False)

        ' The filters are filled before the first refresh because the query reads the ComboBox1
        ' and ComboBox2 text. That refresh passes False so it skips the overdue check, which the
        ' timer runs after Load returns.
        Me.Timer1.Enabled = True

L0:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the tick fires only once; later checks come from refreshes.
        Timer1.Enabled = False
        RefreshCreditMaxDay(True)

    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo L0
        ListViewSetOrder(Me.ListView1, e.Column)
L0:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo L0
        ' GroupBox1 stretches to the right edge and GroupBox2 fills the remaining width and
        ' height. ListView1 keeps a margin of 4 wide and 10 high inside GroupBox2.
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
L0:
        Err.Clear()
    End Sub

    Private Sub frmRoomCreditPreList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ReSizeForm()
    End Sub

    '//开始初始化状态信息
    Private Sub InitBasicItem()
        On Error GoTo L0

        ' "<所有>" goes first and means no operator filter. The method only adds items and never
        ' clears them, so it is called once, from Load.
        Me.ComboBox1.Items.Add("<所有>")

        Me.ComboBox2.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("完成")
        Me.ComboBox2.Items.Add("预授权")

        ' Operator names come from users whose group belongs to the current chain or to groups
        ' marked '<所有>'. Quotes in the chain number are doubled for the SQL literal.
        sqlstr = "SELECT a.Use_Name AS Item_Name"
        sqlstr = sqlstr & " FROM User_QuanXian a,User_Group b"
        sqlstr = sqlstr & " WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"

        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then GoTo L1

        Dim i As Integer
        If mds.Tables.Count <= 0 Then GoTo L1
        i = mds.Tables(0).Rows.Count
        If i <= 0 Then GoTo L1
        ' The upper bound i - 1 is evaluated once before the loop starts, so reusing i as the
        ' counter still visits rows 0 to count-1. Rows with null names are skipped.
        For i = 0 To i - 1
            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                ComboBox1.Items.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Item_Name"))))
            End If
        Next

L1:
        If mds Is Nothing Then GoTo L2
        mds.Clear()
L2:
        ' Both filters default to "<所有>", which RefreshRoomCreditList treats as no filter.
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"
        Exit Sub

L0:
        Err.Clear()
    End Sub
    '//刷新最长即将过期天数
    Private Sub RefreshCreditMaxDay(Optional ByVal p_blnAutoFlag As Boolean = True)
        On Error GoTo L0
        Dim datPCTime As Date
        Dim datNowDate As Date

        Dim intRowCount As Integer
        datPCTime = Now()
        datNowDate = datPCTime.Date
        ' Automatic calls skip the query when today's check already ran; a call with False always
        ' queries.
        If p_blnAutoFlag = True Then
            If datNowDate <= m_datLastFindDay Then
                '//一天检测一次就可以
                GoTo L0
            End If
        End If
        '//更新时间
        m_datLastFindDay = datNowDate
        ' The check date is recorded before querying, so a failed automatic check is not retried
        ' until the next day. The cutoff is midnight 25 days ago and the comparison is strict: on
        ' day D, a record traded on D-26 counts, while one traded on D-25 at any hour does not.
        datNowDate = datNowDate.AddDays(-25)

        intRowCount = 0
        sqlstr = "SELECT TradeTime,OrderNo,RoomNo FROM TR_RoomCreditPre_List"
        sqlstr = sqlstr & " WHERE TradeTime<'" & datNowDate.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
        ' Only records still pre-authorized (StateFlag 0) count; completed and cancelled ones are
        ' ignored.
        sqlstr = sqlstr & " AND StateFlag=0"
        sqlstr = sqlstr & " ORDER BY TradeTime ASC"

        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then GoTo L1

        If mds.Tables.Count <= 0 Then GoTo L1
        intRowCount = mds.Tables(0).Rows.Count

L1:
        ' The row count was read before mds.Clear, so clearing does not lose it.
        If mds Is Nothing Then GoTo L0
        mds.Clear()
        If intRowCount > 0 Then
            MsgBox("有 " & Trim(intRowCount.ToString) & " 条预授权记录 超过 25天未完成，请查看！", MsgBoxStyle.Exclamation, "提示")
            ' Ticking CheckBox1 fires CheckedChanged, which locks the filters and reloads the list
            ' in overdue mode; an outer RefreshRoomCreditList call sees the box checked and stops.
            Me.CheckBox1.Checked = True
        End If

L0:
        Err.Clear()
    End Sub
    '//刷新预授权操作列表
    Private Sub RefreshRoomCreditList(Optional ByVal p_blnAutoFlag As Boolean = True)
        On Error GoTo L0
        Dim datPCTime As Date
        Dim datNowDate As Date
        Dim datTradeTime As Date
        Dim lngTotalDay As Long

        Dim strRListNo As String

        Dim fltCreditVal As Double
        Dim fltFinishVal As Double
        Dim fltTotalCVal As Double
        Dim fltTotalFVal As Double

        Dim litItem1 As ListViewItem

        ' Starts at 0 so the first row is selected after a reload when nothing was selected. The
        ' selection is restored by position, not by record, so it may land on a different record.
        Dim intSelectIndex As Integer = 0
        '//保存原来选择的项目
        If Me.ListView1.SelectedItems.Count > 0 Then
            intSelectIndex = Me.ListView1.SelectedItems.Item(0).Index
        End If

        fltTotalCVal = 0
        fltTotalFVal = 0
        Me.ListView1.Items.Clear()
        '//显示正在查找
        Me.UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        datPCTime = Now()
        ' Overdue mode ignores the date, operator, state and text filters. It uses the same 25-day
        ' cutoff as RefreshCreditMaxDay but fetches full rows.
        If Me.CheckBox1.Checked Then

            datNowDate = datPCTime.Date
            datNowDate = datNowDate.AddDays(-25)

            sqlstr = "SELECT * FROM TR_RoomCreditPre_List"
            sqlstr = sqlstr & " WHERE TradeTime<'" & datNowDate.ToString("yyyy-MM-dd") & "'"
            sqlstr = sqlstr & " AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
            sqlstr = sqlstr & " And StateFlag=0"
            sqlstr = sqlstr & " ORDER BY TradeTime ASC"
        Else
            ' Only calls with p_blnAutoFlag run the daily check; Load passes False and leaves the
            ' check to the timer.
            If p_blnAutoFlag Then
                Call RefreshCreditMaxDay(True)
                '//已切换为超期模式并已刷新
                If Me.CheckBox1.Checked Then Exit Sub
            End If
            sqlstr = "SELECT * FROM TR_RoomCreditPre_List"
            ' The start value includes seconds and the end value is sent as the last second of its
            ' minute.
            sqlstr = sqlstr & " WHERE TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "' AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ":59"
            sqlstr = sqlstr & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
            ' "<所有>" adds no operator condition.
            If Trim(ComboBox1.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND TradeMan='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
            End If
            strRListNo = Trim(Me.ComboBox2.Text)
            ' "<所有>" or any other text adds no state condition, so cancelled records (StateFlag 2)
            ' appear only in that case.
            Select Case strRListNo
                Case "完成"
                    sqlstr = sqlstr & " AND StateFlag=1"
                Case "预授权"
                    sqlstr = sqlstr & " AND StateFlag=0"
            End Select

            ' The search text matches CreditNo and CardNo by prefix, OrderNo and RoomNo exactly,
            ' and Remarks anywhere. For example, "1234" finds CardNo "12345678" and RoomNo "1234"
            ' but not RoomNo "12345".
            If Trim(Me.TextBox1.Text).Length > 0 Then
                strRListNo = Trim(Me.TextBox1.Text).Replace("'", "''")
                sqlstr = sqlstr & " AND (CreditNo LIKE '" & strRListNo & "%'"
                sqlstr = sqlstr & " OR OrderNo='" & strRListNo & "'"
                sqlstr = sqlstr & " OR RoomNo='" & strRListNo & "'"
                sqlstr = sqlstr & " OR CardNo LIKE '" & strRListNo & "%'"
                sqlstr = sqlstr & " OR Remarks LIKE '%" & strRListNo & "%')"
            End If
        End If

        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        '//判断是否存在记录
        If mds Is Nothing Then GoTo L1
        Dim i2 As Integer
        If mds.Tables.Count <= 0 Then GoTo L1
        i2 = mds.Tables(0).Rows.Count
        ' With no rows the method jumps past both the row loop and the total row, so an empty
        ' result leaves the list empty.
        If i2 <= 0 Then GoTo L1

        i2 = i2 - 1
        For i1 As Integer = 0 To i2
            litItem1 = New ListViewItem
            If IsDBNull(mds.Tables(0).Rows(i1).Item("TradeTime")) = False Then
                datTradeTime = CDate(mds.Tables(0).Rows(i1).Item("TradeTime"))
                litItem1.Text = datTradeTime.ToString("yyyy-MM-dd HH:mm")

                ' DateDiff by Day counts calendar-day boundaries, not 24-hour spans: a trade at
                ' 23:00 yesterday shows 1天 at 01:00 today. A null TradeTime gives 0, which shows
                ' blank.
                lngTotalDay = DateDiff(DateInterval.Day, datTradeTime, datPCTime)
            Else
                lngTotalDay = 0
                litItem1.Text = " "
            End If
            If IsDBNull(mds.Tables(0).Rows(i1).Item("TradeMan")) = False Then
                litItem1.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i1).Item("TradeMan"))))
            Else
                litItem1.SubItems.Add(" ")
            End If
            If IsDBNull(mds.Tables(0).Rows(i1).Item("OrderNo")) = False Then
                litItem1.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i1).Item("OrderNo"))))
            Else
                litItem1.SubItems.Add(" ")
            End If
            If IsDBNull(mds.Tables(0).Rows(i1).Item("RoomNo")) = False Then
                litItem1.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i1).Item("RoomNo"))))
            Else
                litItem1.SubItems.Add(" ")
            End If

            If IsDBNull(mds.Tables(0).Rows(i1).Item("CreditNo")) = False Then
                litItem1.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i1).Item("CreditNo"))))
            Else
                litItem1.SubItems.Add(" ")
            End If
            ' Only non-null amounts are added to the totals; a null shows blank and adds nothing.
            If IsDBNull(mds.Tables(0).Rows(i1).Item("CreditVal")) = False Then
                fltCreditVal = CDbl(mds.Tables(0).Rows(i1).Item("CreditVal"))
                fltTotalCVal = fltTotalCVal + fltCreditVal
                litItem1.SubItems.Add(Trim(fltCreditVal.ToString))
            Else
                litItem1.SubItems.Add(" ")
            End If
            If IsDBNull(mds.Tables(0).Rows(i1).Item("FinishVal")) = False Then
                fltFinishVal = CDbl(mds.Tables(0).Rows(i1).Item("FinishVal"))
                fltTotalFVal = fltTotalFVal + fltFinishVal
                litItem1.SubItems.Add(Trim(fltFinishVal.ToString))
            Else
                litItem1.SubItems.Add(" ")
            End If

            strRListNo = " "
            ' Completed (1) and cancelled (2) records get 0 days, so their age column is blank.
            ' Other flag values show a blank state but keep their age.
            If IsDBNull(mds.Tables(0).Rows(i1).Item("StateFlag")) = False Then
                If mds.Tables(0).Rows(i1).Item("StateFlag") = 0 Then
                    strRListNo = "预授"
                ElseIf mds.Tables(0).Rows(i1).Item("StateFlag") = 1 Then
                    strRListNo = "完成"
                    lngTotalDay = 0
                ElseIf mds.Tables(0).Rows(i1).Item("StateFlag") = 2 Then
                    strRListNo = "撤销"
                    lngTotalDay = 0
                End If
            End If
            litItem1.SubItems.Add(strRListNo)

            ' A null TypeID, or one outside 1 to 3, shows the default card type.
            strRListNo = "信用卡"
            If IsDBNull(mds.Tables(0).Rows(i1).Item("TypeID")) = False Then
                Select Case CInt(mds.Tables(0).Rows(i1).Item("TypeID"))
                    Case 1
                        strRListNo = "扫码"
                    Case 2
                        strRListNo = "微信"
                    Case 3
                        strRListNo = "支付宝"
                End Select
            End If
            litItem1.SubItems.Add(strRListNo)


            '//信用卡号
            If IsDBNull(mds.Tables(0).Rows(i1).Item("CardNo")) = False Then
                litItem1.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i1).Item("CardNo"))))
            Else
                litItem1.SubItems.Add(" ")
            End If

            '//备注
            If IsDBNull(mds.Tables(0).Rows(i1).Item("Remarks")) = False Then
                litItem1.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i1).Item("Remarks"))))
            Else
                litItem1.SubItems.Add(" ")
            End If

            '//刷卡天数
            If lngTotalDay > 0 Then
                litItem1.SubItems.Add(Trim(lngTotalDay.ToString) & "天")
            Else
                litItem1.SubItems.Add(" ")
            End If

            If IsDBNull(mds.Tables(0).Rows(i1).Item("ListNo")) = False Then
                litItem1.SubItems.Add(Trim(mds.Tables(0).Rows(i1).Item("ListNo").ToString))
            Else
                litItem1.SubItems.Add(" ")
            End If

            ' Tag carries ListNo and SubItems(1).Tag carries BListNo. The value "0" marks rows
            ' that Button4 and Button5 refuse to edit or delete.
            If IsDBNull(mds.Tables(0).Rows(i1).Item("ListNo")) = False Then
                litItem1.Tag = Trim(mds.Tables(0).Rows(i1).Item("ListNo").ToString)
            Else
                litItem1.Tag = "0"
            End If
            If IsDBNull(mds.Tables(0).Rows(i1).Item("BListNo")) = False Then
                litItem1.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i1).Item("BListNo").ToString)
            Else
                litItem1.SubItems(1).Tag = "0"
            End If

            Me.ListView1.Items.Add(litItem1)
        Next

        '//添加合计
        litItem1 = New ListViewItem
        ' The total row has the same 13 columns as data rows, with the credit total at index 5 and
        ' the finish total at index 6. Its Tags of "0" keep it from being edited or deleted.
        litItem1.Text = "合计:"
        litItem1.SubItems.Add(" ")
        litItem1.SubItems.Add(" ")
        litItem1.SubItems.Add(" ")
        litItem1.SubItems.Add(" ")
        litItem1.SubItems.Add(Trim(fltTotalCVal.ToString))
        litItem1.SubItems.Add(Trim(fltTotalFVal.ToString))
        litItem1.SubItems.Add(" ")
        litItem1.SubItems.Add(" ")
        litItem1.SubItems.Add(" ")
        litItem1.SubItems.Add(" ")
        litItem1.SubItems.Add(" ")
        litItem1.SubItems.Add(" ")
        litItem1.Tag = "0"
        litItem1.SubItems(1).Tag = "0"
        ' UseItemStyleForSubItems makes the MistyRose background cover every column of the total
        ' row.
        litItem1.UseItemStyleForSubItems = True
        litItem1.BackColor = Color.MistyRose
        Me.ListView1.Items.Add(litItem1)

L1:
        If mds Is Nothing Then GoTo L2
        mds.Clear()
L2:
        ' Skipped when the list has shrunk below the saved position.
        If Me.ListView1.Items.Count > intSelectIndex Then
            Me.ListView1.Items(intSelectIndex).Selected = True
        End If
        Me.UcWaiterFor1.Visible = False
        Exit Sub

L0:
        ' On any runtime error the wait indicator is still hidden before the error is cleared.
        Me.UcWaiterFor1.Visible = False
        
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Passing True lets a manual search run the overdue check, at most once per day.
        Call RefreshRoomCreditList(True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        Dim datPrintTime As Date
        Dim frmTemp1 As New frmListViewPrintSet

        '//设置打印参数
        frmTemp1.m_objListView = Me.ListView1
        frmTemp1.m_strReportTitle = Me.Text
        With frmTemp1
            ' The subtitle records the filter values in effect plus the print time and user; the
            ' range shows only the day part of each date.
            .m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd")
            .m_strReportSubTitle = .m_strReportSubTitle & ", 操作员:" & Trim(Me.ComboBox1.Text)
            .m_strReportSubTitle = .m_strReportSubTitle & ", 状态:" & Trim(Me.ComboBox2.Text)
            .m_strReportSubTitle = .m_strReportSubTitle & ", 查找:" & Trim(Me.TextBox1.Text)
            datPrintTime = Now()
            .m_strReportSubTitle = .m_strReportSubTitle & ", 打印:" & datPrintTime.ToString("yyyy-MM-dd HH:mm")
            .m_strReportSubTitle = .m_strReportSubTitle & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        End With

        frmTemp1.ShowDialog()

        ' The column configuration is reloaded only when the print dialog saved changes, so the
        ' header style follows the new configuration.
        If frmTemp1.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(Me.ListView1) = True Then
                '//设置可以排序
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                '//设置不可以排序
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        frmTemp1.Dispose()
        frmTemp1 = Nothing

L0:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the same search as Button1.
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L0
        If Me.ListView1.Items.Count <= 0 Then GoTo L0
        If Me.ListView1.SelectedItems.Count <= 0 Then GoTo L0

        Dim frmTemp1 As frmRoomCreditEdit
        Dim strRListNo As String

        ' Tag holds ListNo; a blank or "0" value (rows with a null ListNo and the total row) stops
        ' the edit.
        strRListNo = Trim(CStr(Me.ListView1.SelectedItems.Item(0).Tag))
        If Trim(strRListNo) = "" Then strRListNo = "0"
        '//判断是否可以修改--信用卡不可修改
        If strRListNo = "0" Then GoTo L0

        frmTemp1 = New frmRoomCreditEdit
        frmTemp1.m_blnIsNewFlag = False

        '//初始参数
        frmTemp1.m_fltDefValue = main_ParamList.StringToDouble(Me.ListView1.SelectedItems.Item(0).SubItems(5).Text)
        frmTemp1.m_strBListNo = Trim(CStr(Me.ListView1.SelectedItems.Item(0).SubItems(1).Tag))
        frmTemp1.m_strListNo = strRListNo
        frmTemp1.m_strOrderNo = Trim(Me.ListView1.SelectedItems.Item(0).SubItems(2).Text)
        frmTemp1.m_strRoomNo = Trim(Me.ListView1.SelectedItems.Item(0).SubItems(3).Text)

        frmTemp1.ShowDialog()
        ' The list reloads only when the edit dialog reports an update.
        If frmTemp1.m_blnUpdateFlag = True Then
            '//更新记录
            Call RefreshRoomCreditList(True)
        End If
        frmTemp1.Dispose()
        frmTemp1 = Nothing

L0:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        On Error GoTo L0
        ' A selection in either combo moves focus to the search box, so pressing Enter there runs
        ' the query.
        Me.TextBox1.Focus()
L0:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo L0
        ' When long-range searches are disabled, a start before m_datReportServerDay is moved onto
        ' that day while keeping its time of day. For example, a start of 08:30 three days earlier
        ' becomes 08:30 on that day.
        If main_ParamList.m_blnReportFindLongDay = False Then
            '//不需要跨天查询
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
L0:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo L0
        Dim strRListNo As String
        If Me.ListView1.Items.Count <= 0 Then GoTo L0
        If Me.ListView1.SelectedItems.Count <= 0 Then GoTo L0
        '//询问是否删除记录
        If MsgBox("确实要删除选择的预授权记录吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then GoTo L0
        strRListNo = Trim(CStr(Me.ListView1.SelectedItems.Item(0).Tag))
        If Trim(strRListNo) = "" Then strRListNo = "0"
        '//判断是否可以修改--信用卡不可修改
        If strRListNo = "0" Then GoTo L0

        ' ListNo is inserted unquoted as a number; it comes from the row Tag checked above.
        sqlstr = "DELETE FROM TR_RoomCreditPre_List WHERE ListNo=" & strRListNo
        If RunCommSql(sqlstr, True, False, False) = True Then
            ' The log text is read from the selected row before the refresh clears the list, so
            ' this call must stay ahead of RefreshRoomCreditList.
            Call WriteUsedInform("删除预授权记录:" & Trim(Me.ListView1.SelectedItems.Item(0).SubItems(2).Text) & _
                                 ",房号:" & Trim(Me.ListView1.SelectedItems.Item(0).SubItems(3).Text) & _
                                 ",金额:" & Trim(Me.ListView1.SelectedItems.Item(0).SubItems(5).Text))
            Me.RefreshRoomCreditList()
        End If

L0:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click opens the edit dialog only while Button4 is enabled.
        If Me.Button4.Enabled = True Then
            Button4_Click(sender, e)
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        On Error GoTo L0
        ' Checking locks every filter control because overdue mode ignores them. Both branches
        ' reload with the automatic check. Unchecking on the same day does not re-tick the box,
        ' because m_datLastFindDay already holds today.
        If Me.CheckBox1.Checked = True Then
            Me.DateTime1.Enabled = False
            Me.DateTime2.Enabled = False
            Me.ComboBox1.Enabled = False
            Me.ComboBox2.Enabled = False
            Me.TextBox1.Enabled = False

            Me.RefreshRoomCreditList()
        Else
            Me.DateTime1.Enabled = True
            Me.DateTime2.Enabled = True
            Me.ComboBox1.Enabled = True
            Me.ComboBox2.Enabled = True
            Me.TextBox1.Enabled = True
            Me.RefreshRoomCreditList()
        End If

L0:
        Err.Clear()
    End Sub
End Class
