' Loads one order's rooms and its consumption into the form's lists. RefreshCheckInRoomList reads
' TR_Order_Room_List rows for m_strOrderNo into ListView1 and normally ends with a 主单 row and
' updated LabelT1 to LabelT3. RefershConsumeMain then uses ListView1's selected row Tag (a list
' number) and ListViewD's selected date to filter TR_Consume_List. It calls RefreshConsumeList and
' RefreshConsumeListYJZ while the detail query is still in the shared mds field, then reuses mds
' and sqlstr for the summary that fills ListViewT4 and ListViewT5. Refreshing the room list first
' matters because the consume filter reads the selection it restores. The tab handler sets button
' visibility and focus per consume tab.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Partial Public Class frmOrderConsume
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' ButtonB8 and ButtonB9 are shown or hidden per tab by SuperTabControl1_SelectedTabChanged.
    ''' </summary>
    Friend WithEvents ButtonB9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonB8 As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Its Tag string picks the ORDER BY of the consume detail query in RefershConsumeMain; values
    ''' other than "2", "3" and "4" all sort by StrikeListNo then TradeTime.
    ''' </summary>
    Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem

#Region "房单列表"
    ''' <summary>
    ''' Rebuilds the room list for m_strOrderNo and updates the main-room, total and checked-out
    ''' labels. Any error jumps to errProc, which reports it and then finishes the list with the
    ''' 主单 row and the labels from the rows read so far.
    ''' </summary>
    Private Sub RefreshCheckInRoomList()
        ' blnErr lets errProc resume at Error_Exit only once, so a second error raised while
        ' building the 主单 row or labels shows its message and leaves the sub instead of looping.
        On Error GoTo errProc
        Dim dt As Date
        Dim dt1 As Date
        Dim dblV As Double
        Dim m As Integer
        Dim MainRoom As String
        Dim intRC As Integer
        Dim lngRS, lngRT, lngRT1 As Integer
        Dim lstTmp As System.Windows.Forms.ListViewItem
        Dim lngRow As Integer
        Dim intRecNO, intSD As Integer
        Dim strC, strTmp As String
        Dim blnErr As Boolean

        intRC = 0
        MainRoom = ""

        lngRS = 0 '记录入住数量
        lngRT = 0 '记录退房数量
        lngRT1 = 0 '记录总房数

        m = 0
        ' The old selected index is kept so the same position can be reselected after the list is
        ' rebuilt; on a first refresh it may be replaced by the row matching m_strBListNo.
        If ListView1.SelectedItems.Count > 0 Then
            m = ListView1.SelectedItems.Item(0).Index   '原先选择位置
        End If
        ListView1.Items.Clear()

        ' With the temporary flag set, no query runs: the list holds only the 主单 row and the
        ' labels show an empty main room and zero counts.
        If (m_blnIsTemparyFlag = True) Then GoTo Error_Exit

        sqlstr = "SELECT ListNo,Room_No,Room_Type,RoomPrice,Room_BillState,SelectRoomTime,Cancel_Date,Sited_Days,Sited_LongFlag,"
        ' The order number is trimmed and its single quotes doubled before it goes into the SQL
        ' literal; rows come back sorted by Room_No, so the same data gives the same row positions
        ' on each refresh.
        sqlstr = sqlstr & "Sited_TimeFlag,Sited_FreeFlag,Man_Name,IsMainRoom,RoomBorrowTemp FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        sqlstr = sqlstr & " ORDER BY Room_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                ' lngRT1 first holds the row count, copied to intRC for the total label, then is
                ' reduced to the last index for the loop; for example 5 rows give intRC 5 and
                ' lngRow 0 to 4.
                lngRT1 = mds.Tables(0).Rows.Count
                If lngRT1 > 0 Then
                    intRC = lngRT1
                    lngRT1 -= 1

                    For lngRow = 0 To lngRT1
                        lstTmp = New System.Windows.Forms.ListViewItem '建立列表项目
                        '房号
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("Room_No")) = False Then
                            lstTmp.Text = Trim(mds.Tables(0).Rows(lngRow).Item("Room_No"))
                        Else
                            lstTmp.Text = " "
                        End If
                        '姓名
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("Man_Name")) = False Then
                            strTmp = Trim(mds.Tables(0).Rows(lngRow).Item("Man_Name"))
                            ' The guest name is passed through main_ParamList.CreateGuestInformPSW
                            ' with mode 0, and whatever it returns is what the list shows.
                            strTmp = main_ParamList.CreateGuestInformPSW(0, strTmp) '加密
                            lstTmp.SubItems.Add(strTmp)
                        Else
                            lstTmp.SubItems.Add(" ")
                        End If
                        '预订时间
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("SelectRoomTime")) = False Then
                            dt = mds.Tables(0).Rows(lngRow).Item("SelectRoomTime")
                            ' Mid from character 6 drops the year and its slash from the
                            ' "yyyy/MM/dd HH:mm" text, leaving month, day and time.
                            lstTmp.SubItems.Add(Mid(dt.ToString("yyyy/MM/dd HH:mm"), 6))
                        Else
                            ' Without a booking time dt becomes Now, so a checked-in row does not
                            ' reuse the previous row's time when NowSitedDays is called below.
                            dt = Now
                            lstTmp.SubItems.Add(" ")
                        End If
                        '退房时间
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("Cancel_Date")) = False Then
                            dt1 = mds.Tables(0).Rows(lngRow).Item("Cancel_Date")
                            ' The full checkout time is stored on the Tag of sub item 1 (the name
                            ' cell) for other code to read; rows without one get a fixed
                            ' placeholder string instead.
                            lstTmp.SubItems.Item(1).Tag = dt1.ToString("yyyy-MM-dd HH:mm")
                            lstTmp.SubItems.Add(Mid(dt1.ToString("yyyy/MM/dd HH:mm"), 6))
                        Else
                            lstTmp.SubItems.Add(" ")
                            lstTmp.SubItems.Item(1).Tag = "2001-01-01"
                        End If

                        '状态
                        strC = " "
                        ' intRecNO is reset per row so a NULL state cannot inherit the previous
                        ' row's code; unknown codes leave the state cell blank.
                        intRecNO = 0
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("Room_BillState")) = False Then
                            intRecNO = mds.Tables(0).Rows(lngRow).Item("Room_BillState")
                            Select Case intRecNO
                                Case 0
                                    strC = "预排"
                                Case 1
                                    strC = "预订"
                                Case 2
                                    strC = "入住"
                                    lngRS += 1 '记录入住数量
                                Case 3
                                    strC = "退房"
                                    lngRT += 1 '记录退房数量
                                    lstTmp.ForeColor = Color.Blue
                                    ' Without this the blue fore color would not reach the sub
                                    ' items, so the whole checked-out row is drawn blue.
                                    lstTmp.UseItemStyleForSubItems = True '设置文字颜色才生效
                                Case 4
                                    strC = "取消"
                            End Select
                        End If
                        '入住天数
                        strTmp = ""
                        ' Only checked-in rows show elapsed over planned days; for example
                        ' NowSitedDays returning 3 with Sited_Days 5 shows "3/5". Other states
                        ' show Sited_Days alone, and a NULL Sited_Days leaves the cell blank even
                        ' for a checked-in row.
                        If intRecNO = 2 Then '入住状态
                            intSD = NowSitedDays(dt)
                            strTmp = intSD.ToString
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("Sited_Days")) = False Then
                            If strTmp.Length > 0 Then
                                lstTmp.SubItems.Add(Trim(strTmp & "/" & mds.Tables(0).Rows(lngRow).Item("Sited_Days").ToString))
                            Else
                                lstTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("Sited_Days").ToString))
                            End If
                        Else
                            lstTmp.SubItems.Add(" ")
                        End If
                        '房态
                        lstTmp.SubItems.Add(strC)
                        '房价
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("RoomPrice")) = False Then
                            dblV = mds.Tables(0).Rows(lngRow).Item("RoomPrice")
                            lstTmp.SubItems.Add(Trim(dblV.ToString))
                        Else
                            lstTmp.SubItems.Add(" ")
                        End If
                        '计费标准
                        strC = "日租"
                        If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Sited_LongFlag")) = False) Then
                            If (mds.Tables(0).Rows(lngRow).Item("Sited_LongFlag") > 0) Then strC = "长包"
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Sited_TimeFlag")) = False) Then
                            If (mds.Tables(0).Rows(lngRow).Item("Sited_TimeFlag") > 0) Then strC = "钟点"
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(lngRow).Item("Sited_FreeFlag")) = False) Then
                            If (mds.Tables(0).Rows(lngRow).Item("Sited_FreeFlag") > 0) Then strC = "免费"
                        End If
                        lstTmp.SubItems.Add(strC)
                        '房型
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("Room_Type")) = False Then
                            lstTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("Room_Type")))
                        Else
                            lstTmp.SubItems.Add(" ")
                        End If
                        '原房
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("RoomBorrowTemp")) = False Then
                            lstTmp.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("RoomBorrowTemp")))
                        Else
                            lstTmp.SubItems.Add(" ")
                        End If
                        '主单附加属性
                        lstTmp.SubItems.Item(3).Tag = "0"
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("IsMainRoom")) = False Then
                            If (mds.Tables(0).Rows(lngRow).Item("IsMainRoom") > 0) Then
                                MainRoom = lstTmp.Text
                                lstTmp.ImageIndex = 0
                                lstTmp.SubItems.Item(3).Tag = "1"
                            End If
                        End If

                        ' The row Tag holds ListNo as a string; it decides the cyan highlight here
                        ' and is read by RefershConsumeMain as the BListNo filter.
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("ListNo")) = False Then
                            lstTmp.Tag = Trim(mds.Tables(0).Rows(lngRow).Item("ListNo").ToString)
                        Else
                            lstTmp.Tag = "0"
                        End If
                        If lstTmp.Tag = m_strBListNo Then lstTmp.BackColor = Color.Cyan
                        ListView1.Items.Add(lstTmp)

                        ' On a first refresh the selection moves to the row whose Tag equals
                        ' m_strBListNo, overriding the index remembered above.
                        If m_blnIsFristRefresh = True Then
                            If lstTmp.Tag = m_strBListNo Then
                                m = ListView1.Items.Count - 1
                            End If
                        End If
                    Next
                End If
            End If
            ' Clear empties the tables but keeps the DataSet, so later code can still test mds for
            ' Nothing.
            mds.Clear()
        End If
Error_Exit:
        '添加节点主单链接条目
        lstTmp = New System.Windows.Forms.ListViewItem
        lstTmp.Text = "主单"
        lstTmp.Tag = "0"
        lstTmp.SubItems.Add(" ")
        lstTmp.SubItems.Add(" ")
        lstTmp.SubItems.Add(" ")
        lstTmp.SubItems.Add(" ")
        lstTmp.SubItems.Add(" ")
        lstTmp.SubItems.Add(" ")
        lstTmp.SubItems.Add(" ")
        lstTmp.SubItems.Add(" ")
        lstTmp.SubItems.Add(" ")
        ListView1.Items.Add(lstTmp)
        ' The remembered index is reselected only if it still exists; for example index 7 with
        ' five rooms plus 主单 (six items) selects nothing.
        If ListView1.Items.Count > m Then
            ListView1.Items(m).Selected = True
        End If
        ' intRC counts every row read, including cancelled and checked-out rooms, while lngRT
        ' counts only state 3.
        LabelT1.Text = "主付:" & MainRoom              '主房号
        LabelT2.Text = "总房数:" & Trim(intRC.ToString)             '总房数
        LabelT3.Text = "已退:" & Trim(lngRT.ToString)              '退房数量
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        If Not blnErr Then
            blnErr = True
            Resume Error_Exit
        End If
        Err.Clear()
    End Sub
#End Region

    ''' <summary>
    ''' 消费标签改变状态更新
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub SuperTabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        ' Errors in this handler are cleared without a message, so a failed focus call leaves the
        ' buttons as already set.
        On Error GoTo errProc
        ' ButtonB4 is hidden when LabelA2 shows 完成 or 取消; tabs 1 and 2 also hide it whatever the
        ' state.
        If (Trim(LabelA2.Text) = "完成") Or (Trim(LabelA2.Text) = "取消") Then
            ButtonB4.Visible = False
        Else
            ButtonB4.Visible = True
        End If
        ' Defaults are set before the Select so each tab only turns on what it needs: tab 0 shows
        ' B9 and B10, tab 1 shows B9, tab 2 hides B8, and tabs 3 and 4 only move focus.
        ButtonB8.Visible = True
        ButtonB9.Visible = False
        ButtonB10.Visible = False
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                Me.ListViewT1.Focus()
                ButtonB9.Visible = True
                ButtonB10.Visible = True
            Case 1
                Me.ListViewT2.Focus()
                ButtonB9.Visible = True
                ButtonB4.Visible = False
            Case 2
                ButtonB8.Visible = False
                ButtonB4.Visible = False
            Case 3
                Me.ListViewT3.Focus()
            Case 4
                Me.ListViewT0.Focus()
        End Select
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 刷新消费查询
    ''' </summary>
    ''' <remarks>消费，付款和折扣表</remarks>
    Private Sub RefershConsumeMain()
        On Error GoTo errProc
        Dim dblE As Double
        Dim dbl1, dbl2, dblS As Double
        Dim strL As String
        Dim strD As String
        Dim intRC, II, J As Integer
        Dim lstTmp As System.Windows.Forms.ListViewItem

        ' strL comes from the selected room row's Tag and falls back to "0" when nothing is
        ' selected or the Tag is empty or not numeric, because it is placed unquoted into the SQL
        ' as a number.
        strL = "0"
        If (ListView1.Items.Count > 0) Then
            If (ListView1.SelectedItems.Count > 0) Then strL = Trim(ListView1.SelectedItems.Item(0).Tag)
        End If
        If strL.Length = 0 Then strL = "0"
        If Not IsNumeric(strL) Then strL = "0"

        strD = ""
        ' The day filter is read only while ToolDay is visible, and the 所有日期 entry means no day
        ' filter.
        If (ToolDay.Visible = True) Then
            If (ListViewD.Items.Count > 0) Then
                If (ListViewD.SelectedItems.Count > 0) Then strD = Trim(ListViewD.SelectedItems.Item(0).Text)
            End If
        End If
        If (strD = "所有日期") Then strD = ""
        strD = strD.Replace("'", "''")

        sqlstr = "SELECT ListNo,TradeTime,TradeUser,Item_Name,Item_Value,PayFor_Value,PayFor_Type,Item_State,Room_No,Remarks,VIP_Flag,CheckOk,Item_Type"
        sqlstr = sqlstr & ",StrikeListNo,MBillNo,RoomBar FROM TR_Consume_List WHERE Order_No='" & Replace(Me.m_strOrderNo, "'", "''") & "'"
        ' Text of at least ten characters, such as a yyyy-MM-dd date, is taken as one day and
        ' bounded from its start to 23:59:59; shorter text adds no date condition.
        If strD.Length > 9 Then
            sqlstr = sqlstr & " And TradeTime>='" & strD & "' And TradeTime<='" & strD & " 23:59:59'"
        End If
        ' With CheckBox1 checked only rows for the selected room list row are read; 主单 or no
        ' selection gives BListNo=0.
        If (CheckBox1.Checked = True) Then
            sqlstr = sqlstr & " AND BListNo=" & strL
        End If
        Select Case ButtonItem3.Tag
            Case "0"
                sqlstr = sqlstr & " ORDER BY StrikeListNo,TradeTime ASC"
            Case "1"
                sqlstr = sqlstr & " ORDER BY StrikeListNo,TradeTime ASC"
            Case "2"
                sqlstr = sqlstr & " ORDER BY StrikeListNo,Room_No,TradeTime ASC"
            Case "3"
                sqlstr = sqlstr & " ORDER BY StrikeListNo,Item_Name,TradeTime ASC"
            Case "4"
                sqlstr = sqlstr & " ORDER BY StrikeListNo,Item_Type,Item_Name,TradeTime ASC"
            Case Else
                sqlstr = sqlstr & " ORDER BY StrikeListNo,TradeTime ASC"
        End Select
        ' mds must still hold this detail result when the following RefreshConsumeList and
        ' RefreshConsumeListYJZ calls run, because the summary query below replaces it.
        mds = GetDateSet(sqlstr, True, False)

        RefreshConsumeList(0) '汇总所有单
        RefreshConsumeList(1) '格式化单
        RefreshConsumeList(3) '汇总单
        RefreshConsumeListYJZ()

        Me.ListViewT4.Items.Clear()
        Me.ListViewT5.Items.Clear()
        ' The UNION returns per-type totals tagged MRID 1 and per-type-and-name totals tagged MRID
        ' 2, only for CheckOk=0 rows, and ORDER BY MRID puts all type totals first.
        sqlstr = "SELECT 1 AS MRID,Item_Type,'' AS Item_Name,SUM(Item_Value)AS SumValue,SUM(PayFor_Value)AS SumPayFor,SUM(Item_Count)AS SumCount"
        If (CheckBox1.Checked = True) Then
            sqlstr = sqlstr & " FROM TR_Consume_List WHERE Order_No='" & Replace(Me.m_strOrderNo, "'", "''") & "' AND CheckOk=0 AND BListNo=" & strL
        Else
            sqlstr = sqlstr & " FROM TR_Consume_List WHERE Order_No='" & Replace(Me.m_strOrderNo, "'", "''") & "' AND CheckOk=0"
        End If
        If strD.Length > 9 Then
            sqlstr = sqlstr & " And TradeTime>='" & strD & "' And TradeTime<='" & strD & " 23:59:59'"
        End If
        '以下"1 AS MRID"设置标识是为以下结合时排序
        sqlstr = sqlstr & " GROUP BY Item_Type UNION SELECT 2 AS MRID,Item_Type,Item_Name,SUM(Item_Value)AS SumValue,SUM(PayFor_Value)AS SumPayFor,SUM(Item_Count)AS SumCount"
        If (CheckBox1.Checked = True) Then
            sqlstr = sqlstr & " FROM TR_Consume_List WHERE Order_No='" & Replace(Me.m_strOrderNo, "'", "''") & "' AND CheckOk=0 AND BListNo=" & strL
        Else
            sqlstr = sqlstr & " FROM TR_Consume_List WHERE Order_No='" & Replace(Me.m_strOrderNo, "'", "''") & "' AND CheckOk=0 "
        End If
        If strD.Length > 9 Then
            sqlstr = sqlstr & " And TradeTime>='" & strD & "' And TradeTime<='" & strD & " 23:59:59'"
        End If
        sqlstr = sqlstr & " GROUP BY Item_Type,Item_Name ORDER BY MRID,Item_Name ASC"
        ' The detail result is cleared before mds is replaced by the summary.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    dbl1 = 0
                    dbl2 = 0
                    dblS = 0
                    ' MRID picks the target list: 1 goes to ListViewT4, and any other value,
                    ' including a NULL read as 0, goes to ListViewT5.
                    intRC = mds.Tables(0).Rows.Count - 1
                    For J = 0 To intRC
                        If Not IsDBNull(mds.Tables(0).Rows(J).Item("MRID")) Then
                            II = mds.Tables(0).Rows(J).Item("MRID")
                        Else
                            II = 0
                        End If

                        lstTmp = New System.Windows.Forms.ListViewItem
                        If II = 1 Then '按收支单大类查询
                            '大类
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Item_Type")) Then
                                lstTmp.Text = Trim(mds.Tables(0).Rows(J).Item("Item_Type"))
                            Else
                                lstTmp.Text = " "
                            End If
                            '个数
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("SumCount")) Then
                                dblE = mds.Tables(0).Rows(J).Item("SumCount")
                                lstTmp.SubItems.Add(Trim(dblE.ToString))
                                ' Totals are summed only from MRID 1 rows so each amount counts
                                ' once; for example types with values 100 and 50 give 150, not 300
                                ' from also adding their item rows.
                                dbl1 += dblE
                            Else
                                lstTmp.SubItems.Add(" ")
                            End If
                            '消费额
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("SumValue")) Then
                                dblE = mds.Tables(0).Rows(J).Item("SumValue")
                                lstTmp.SubItems.Add(Trim(dblE.ToString))
                                dbl2 += dblE
                            Else
                                lstTmp.SubItems.Add(" ")
                            End If
                            '付款额
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("SumPayFor")) Then
                                dblE = mds.Tables(0).Rows(J).Item("SumPayFor")
                                lstTmp.SubItems.Add(Trim(dblE.ToString))
                                dblS += dblE
                            Else
                                lstTmp.SubItems.Add(" ")
                            End If
                            Me.ListViewT4.Items.Add(lstTmp)
                        Else '详细消费类别
                            '消费名称
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Item_Name")) Then
                                lstTmp.Text = Trim(mds.Tables(0).Rows(J).Item("Item_Name"))
                            Else
                                lstTmp.Text = " "
                            End If
                            '大类
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Item_Type")) Then
                                ' Detail rows keep their Item_Type in the Tag, since the visible
                                ' columns show only the item name.
                                lstTmp.Tag = Trim(mds.Tables(0).Rows(J).Item("Item_Type"))
                            Else
                                lstTmp.Tag = ""
                            End If
                            '个数
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("SumCount")) Then
                                dblE = mds.Tables(0).Rows(J).Item("SumCount")
                                lstTmp.SubItems.Add(Trim(dblE.ToString))
                            Else
                                lstTmp.SubItems.Add(" ")
                            End If
                            '消费额
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("SumValue")) Then
                                dblE = mds.Tables(0).Rows(J).Item("SumValue")
                                lstTmp.SubItems.Add(Trim(dblE.ToString))
                            Else
                                lstTmp.SubItems.Add(" ")
                            End If
                            '付款额
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("SumPayFor")) Then
                                dblE = mds.Tables(0).Rows(J).Item("SumPayFor")
                                lstTmp.SubItems.Add(Trim(dblE.ToString))
                            Else
                                lstTmp.SubItems.Add(" ")
                            End If
                            Me.ListViewT5.Items.Add(lstTmp)
                        End If
                    Next

                    ' The totals row is added only when the summary returned rows; the count is
                    ' shown unrounded while the amounts are rounded to two decimals.
                    lstTmp = New System.Windows.Forms.ListViewItem
                    lstTmp.Text = "合计:"
                    lstTmp.SubItems.Add(Trim(dbl1.ToString))
                    lstTmp.SubItems.Add(Trim(Math.Round(dbl2, 2).ToString))
                    lstTmp.SubItems.Add(Trim(Math.Round(dblS, 2).ToString))
                    lstTmp.BackColor = Color.Cyan
                    lstTmp.UseItemStyleForSubItems = True '设置文字颜色才生效
                    Me.ListViewT4.Items.Add(lstTmp)
                    '复制一个
                    lstTmp = New System.Windows.Forms.ListViewItem
                    lstTmp.Text = "合计:"
                    lstTmp.SubItems.Add(Trim(dbl1.ToString))
                    lstTmp.SubItems.Add(Trim(Math.Round(dbl2, 2).ToString))
                    lstTmp.SubItems.Add(Trim(Math.Round(dblS, 2).ToString))
                    lstTmp.BackColor = Color.Cyan
                    lstTmp.UseItemStyleForSubItems = True '设置文字颜色才生效
                    Me.ListViewT5.Items.Add(lstTmp)
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
errProc:
        ' The error is shown and cleared, so lists already cleared above may stay empty or partly
        ' filled.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

End Class
