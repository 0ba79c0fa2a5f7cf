' Fills ListView4 with rooms for the current chain whose Room_BillState is 2 or 3, filtered by the
' customer type, saler, date range and search text chosen on the form. One filter suffix is built
' in the form field sqlstr and appended to two queries. One query returns the room rows into mds,
' and the other sums consumption per order and list number into m_mds. Each row gets display text
' for state and rate type, guest details passed through main_ParamList.CreateGuestInformPSW, and
' consumption totals from GetRoomScoreVal, which also feed a closing total row.
Imports DevComponents.DotNetBar
Partial Public Class frmSitedManage
    Inherits DevComponents.DotNetBar.OfficeForm

    '刷新订单久未结账
    Private Sub RefreshOrderLWJList()
        Dim i As Integer
        Dim j As Integer
        Dim dtmDate As Date
        Dim sngTotalPayVal As Double
        Dim sngTotalPayFor As Double
        ' dblScoreVal(0) accumulates the item-value totals and dblScoreVal(1) the pay-for totals
        ' across all rows; both are reset on every refresh and end up in the total row.
        Dim dblScoreVal(1) As Double
        Dim strListNo As String
        Dim strOrderNo As String
        Dim strNumb As String
        Dim itmX As ListViewItem
        Dim sngValue As Double
        Dim intSelectIndex As Integer
        Dim strSQL1 As String
        Dim strSQL2 As String
        Dim strGuestType As String
        Dim strGuestSaler As String
        Dim strCondition As String
        On Error GoTo ErrorHandle
        '----------------------------------------------------------------------------------------
        '初始化:显示及控件
        dblScoreVal(0) = 0
        dblScoreVal(1) = 0
        ' The waiting panel opened here is closed on the normal path and again in the error
        ' handler, so it does not stay up when a query or a row fails.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        '----------------------------------------------------------------------------------------
        intSelectIndex = 0
        ' Only the position is kept, not the order number, so after the refresh the same position
        ' is reselected even if a different room now sits there.
        If ListView4.SelectedItems.Count > 0 Then
            intSelectIndex = ListView4.SelectedItems(0).Index
        End If
        '刷新入住单及入住单明细列表
        ListView4.Items.Clear()
        ' "<所有>" means no filter; it becomes an empty string, so the length check further down
        ' adds no Custom_Type condition.
        strGuestType = Trim(ComboBox1.Text)             '客户类别过虑
        If strGuestType = "<所有>" Then strGuestType = ""
        ' strNumb holds the date-field choice only until the date conditions are built; it is then
        ' reused for the search-field choice and later for each row's display text.
        strNumb = Trim(ComboBox3.Text)             '日期过虑（入住时间、退房时间）
        If strNumb = "<所有>" Then strNumb = ""
        strSQL1 = "SELECT a.Order_No,a.ListNo,a.Room_No,a.Room_Type,b.Custom_Type,a.Room_BillState,a.Sited_LongFlag,a.Sited_TimeFlag,"
        strSQL1 = strSQL1 & "a.Sited_FreeFlag,a.Room_Price,a.RoomPrice,a.SelectRoomTime,a.Cancel_Date,a.Man_Name,a.Man_Sex,a.Man_IDType,"
        strSQL1 = strSQL1 & "a.Man_IDNo,a.Man_TelNo,b.Vip_SubNo,b.Custom_No,a.Remarks,a.RoomBorrowTemp,b.Custom_Name,b.SalerName FRom TR_Order_Room_List a,TR_Order_Inform b"
        ' strSQL2 repeats these exact conditions (order state 0 or 1, SelRoomState 2, TempFlag 0,
        ' Room_BillState 2 or 3, same chain) so both result sets cover the same rooms.
        strSQL1 = strSQL1 & " WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND b.SelRoomState=2 AND b.TempFlag=0"
        strSQL1 = strSQL1 & " AND (a.Room_BillState=2 OR a.Room_BillState=3) AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        If strNumb = "入住时间" Then
            ' The range includes both picked days: the end bound is the day after DateTime2 with a
            ' strict less-than, so a room selected at 23:59 on the end day still matches.
            strSQL1 = strSQL1 & " AND a.SelectRoomTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND a.SelectRoomTime<'" & DateTime2.Value.AddDays(1).ToString("yyyy-MM-dd") & "'"
        ElseIf strNumb = "退房时间" Then
            strSQL1 = strSQL1 & " AND a.Cancel_Date>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND a.Cancel_Date<'" & DateTime2.Value.AddDays(1).ToString("yyyy-MM-dd") & "'"
        End If
        ' TR_Consume_List is joined on BListNo and Order_No and summed per order and list; rooms
        ' with no consumption rows are dropped by this inner join, so they get no row in this
        ' result.
        strSQL2 = "SELECT a.Order_No,a.ListNo,SUM(c.Item_Value)AS SumScore,SUM(c.PayFor_Value)AS SumPayFor FRom TR_Order_Room_List a,TR_Order_Inform b,"
        strSQL2 = strSQL2 & " TR_Consume_List c WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND b.SelRoomState=2 AND b.TempFlag=0 AND (a.Room_BillState=2 OR a.Room_BillState=3)"
        strSQL2 = strSQL2 & " AND a.ListNo=c.BListNo AND c.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        If strNumb = "入住时间" Then
            strSQL2 = strSQL2 & " AND a.SelectRoomTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND a.SelectRoomTime<'" & DateTime2.Value.AddDays(1).ToString("yyyy-MM-dd") & "'"
        ElseIf strNumb = "退房时间" Then
            strSQL2 = strSQL2 & " AND a.Cancel_Date>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND a.Cancel_Date<'" & DateTime2.Value.AddDays(1).ToString("yyyy-MM-dd") & "'"
        End If
        ' sqlstr is a form-level field; resetting it here keeps conditions from an earlier refresh
        ' from carrying over, and the same suffix goes into both queries so they stay aligned.
        sqlstr = ""
        ' Single quotes are doubled before the value is placed inside the SQL literal, so A'B is
        ' sent as A''B.
        If strGuestType.Length > 0 Then sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(strGuestType, "'", "''") & "'"
        strGuestSaler = Trim(ComboBox7.Text)                                    '销售员过虑
        If strGuestSaler <> "<所有>" Then
            sqlstr = sqlstr & " AND b.SalerName='" & Replace(strGuestSaler, "'", "''") & "'"
        End If
        strCondition = Trim(TextBox1.Text)                      '查询过虑 
        ' An empty search box adds no condition; otherwise ComboBox2 picks which columns the text
        ' is matched against.
        If strCondition.Length > 0 Then
            strCondition = Replace(strCondition, "'", "''")
            strNumb = Trim(ComboBox2.Text)
            ' With "<所有>" the text is tried against many columns at once: exact match for order,
            ' room, VIP and customer numbers, substring match for names, phone, ID number,
            ' company, remarks, address and area.
            If strNumb = "<所有>" Then
                sqlstr = sqlstr & " AND(a.Order_No='" & strCondition & "' OR a.Man_Name LIKE '%" & strCondition & "%' OR a.Man_Name LIKE '%" & strCondition & "%'"
                sqlstr = sqlstr & " OR a.Man_TelNo LIKE '%" & strCondition & "%' OR b.Vip_SubNo='" & strCondition & "' OR b.Custom_No='" & strCondition & "'"
                sqlstr = sqlstr & " OR b.Custom_Company LIKE '%" & strCondition & "%' OR a.Man_Company LIKE '%" & strCondition & "%' OR a.Remarks LIKE '%" & strCondition & "%'"
                sqlstr = sqlstr & " OR a.Room_No='" & strCondition & "' OR a.Man_IDNo Like '%" & strCondition & "%' OR a.Man_Address LIKE '%" & strCondition & "%'"
                sqlstr = sqlstr & " OR a.Man_Area LIKE '%" & strCondition & "%' OR b.Custom_Name LIKE '%" & strCondition & "%')"
            ElseIf strNumb = "单号" Then
                sqlstr = sqlstr & " AND(b.Order_No='" & strCondition & "')"
            ElseIf strNumb = "房号" Then
                sqlstr = sqlstr & " AND(a.Room_No='" & strCondition & "')"
            ElseIf strNumb = "名称" Then
                sqlstr = sqlstr & " AND(a.Man_Name LIKE '%" & strCondition & "%' OR b.Custom_Name LIKE '%" & strCondition & "%')"
            ElseIf strNumb = "会员号" Then
                sqlstr = sqlstr & " AND(b.Vip_SubNo='" & strCondition & "')"
            ElseIf strNumb = "协议号" Then
                sqlstr = sqlstr & " AND(b.Custom_No='" & strCondition & "')"
            ElseIf strNumb = "证件号" Then
                ' The ID number uses a prefix match with no leading wildcard, unlike the other
                ' fields, so 1234 finds IDs starting with 1234 but not IDs that only contain it
                ' later.
                sqlstr = sqlstr & " AND(a.Man_IDNo Like '" & strCondition & "%')"
            ElseIf strNumb = "联系电话" Then
                sqlstr = sqlstr & " AND(a.Man_TelNo LIKE '%" & strCondition & "%')"
            ElseIf strNumb = "公司名称" Then
                sqlstr = sqlstr & " AND(b.Custom_Company LIKE '%" & strCondition & "%' OR a.Man_Company LIKE '%" & strCondition & "%')"
            ElseIf strNumb = "详细地址" Then
                sqlstr = sqlstr & " AND(a.Man_Address LIKE '%" & strCondition & "%')"
            ElseIf strNumb = "省市地区" Then
                sqlstr = sqlstr & " AND(a.Man_Area LIKE '%" & strCondition & "%')"
            ElseIf strNumb = "备注说明" Then
                sqlstr = sqlstr & " AND(a.Remarks LIKE '%" & strCondition & "%')"
            End If
        End If
        ' The suffix is inserted before ORDER BY here and before GROUP BY in strSQL2, because its
        ' conditions must stay inside the WHERE clause.
        strSQL1 = strSQL1 & sqlstr & " Order By a.Order_No,a.ListNo ASC"
        strSQL2 = strSQL2 & sqlstr & " GROUP BY a.Order_No,a.ListNo ORDER BY a.Order_No,a.ListNo"
        ' Both queries run before any row is built; m_mds is kept through the whole loop and
        ' cleared only after it.
        mds = GetDateSet(strSQL1, True, False)
        m_mds = GetDateSet(strSQL2, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    ' The row count becomes the last index, so a table of 3 rows loops with j = 0,
                    ' 1, 2.
                    i = i - 1
                    For j = 0 To i
                        ' Every branch below adds exactly one subitem, using a single space for
                        ' nulls, so each room row has 22 subitems and its columns stay aligned
                        ' with the total row.
                        itmX = New ListViewItem()
                        ' A null order number shows as a single space, and an empty order number
                        ' is then passed to GetRoomScoreVal.
                        If IsDBNull(mds.Tables(0).Rows(j)("Order_No")) = False Then
                            strOrderNo = Trim(mds.Tables(0).Rows(j)("Order_No"))
                            itmX.Text = strOrderNo
                        Else
                            strOrderNo = ""
                            itmX.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("ListNo")) = False Then
                            strListNo = Trim(mds.Tables(0).Rows(j)("ListNo").ToString)
                        Else
                            strListNo = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Room_No")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Room_No")))    '房号
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Room_Type")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Room_Type")))    '房类别
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Custom_Type")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Custom_Type")))    '客户类别
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        strNumb = " "                               '房态
                        If IsDBNull(mds.Tables(0).Rows(j)("Room_BillState")) = False Then
                            ' The WHERE clause only lets states 2 and 3 through, so only the 入住
                            ' and 退房 branches are reached here; any value outside 0 to 4 leaves
                            ' the blank.
                            Select Case mds.Tables(0).Rows(j)("Room_BillState")
                                Case 0
                                    strNumb = "预排"
                                Case 1
                                    strNumb = "预订"
                                Case 2
                                    strNumb = "入住"
                                Case 3
                                    strNumb = "退房"
                                Case 4
                                    strNumb = "取消"
                            End Select
                        End If
                        itmX.SubItems.Add(strNumb)
                        ' Each later flag overrides the earlier one, so free beats hourly, hourly
                        ' beats long-stay, and long-stay beats the daily default; a row with
                        ' Sited_LongFlag 1 and Sited_TimeFlag 1 shows 钟点.
                        strNumb = "日租"                            '房租
                        If IsDBNull(mds.Tables(0).Rows(j)("Sited_LongFlag")) = False Then
                            If mds.Tables(0).Rows(j)("Sited_LongFlag") > 0 Then
                                strNumb = "长包"
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Sited_TimeFlag")) = False Then
                            If mds.Tables(0).Rows(j)("Sited_TimeFlag") > 0 Then
                                strNumb = "钟点"
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Sited_FreeFlag")) = False Then
                            If mds.Tables(0).Rows(j)("Sited_FreeFlag") > 0 Then
                                strNumb = "免费"
                            End If
                        End If
                        itmX.SubItems.Add(strNumb)
                        If IsDBNull(mds.Tables(0).Rows(j)("Room_Price")) = False Then
                            sngValue = mds.Tables(0).Rows(j)("Room_Price")
                            itmX.SubItems.Add(Trim(sngValue.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("RoomPrice")) = False Then
                            sngValue = mds.Tables(0).Rows(j)("RoomPrice")
                            itmX.SubItems.Add(Trim(sngValue.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        ' On True, the values in sngTotalPayVal and sngTotalPayFor are shown and
                        ' added to dblScoreVal; on False both cells stay blank and the row adds
                        ' nothing to the total row.
                        If GetRoomScoreVal(strOrderNo, strListNo, sngTotalPayVal, sngTotalPayFor) = True Then
                            itmX.SubItems.Add(Trim(sngTotalPayVal.ToString))
                            itmX.SubItems.Add(Trim(sngTotalPayFor.ToString))
                            dblScoreVal(0) = dblScoreVal(0) + sngTotalPayVal
                            dblScoreVal(1) = dblScoreVal(1) + sngTotalPayFor
                        Else
                            itmX.SubItems.Add(" ")
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("SelectRoomTime")) = False Then     '预排/入住
                            dtmDate = mds.Tables(0).Rows(j)("SelectRoomTime")
                            ' Mid from position 3 drops the first two digits of the year, so the
                            ' cell shows yy-MM-dd HH:mm.
                            itmX.SubItems.Add(Mid(dtmDate.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Cancel_Date")) = False Then     '退房/取消
                            dtmDate = mds.Tables(0).Rows(j)("Cancel_Date")
                            itmX.SubItems.Add(Mid(dtmDate.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Man_Name")) = False Then      '入住人员名
                            strGuestSaler = Trim(mds.Tables(0).Rows(j)("Man_Name"))
                            ' The name is shown only after passing through CreateGuestInformPSW
                            ' with mode 0; the ID number uses mode 1, the phone number mode 2, and
                            ' the customer name mode 0 again.
                            strGuestSaler = main_ParamList.CreateGuestInformPSW(0, strGuestSaler)
                            itmX.SubItems.Add(strGuestSaler)
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Man_Sex")) = False Then       '入住人员性别
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Man_Sex")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Man_IDType")) = False Then      '入住人员证件类型
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Man_IDType")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Man_IDNo")) = False Then      '入住人员证件号
                            strGuestSaler = Trim(mds.Tables(0).Rows(j)("Man_IDNo"))
                            strGuestSaler = main_ParamList.CreateGuestInformPSW(1, strGuestSaler)
                            itmX.SubItems.Add(strGuestSaler)
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Man_TelNo")) = False Then    '入住人员联系电话
                            strGuestSaler = Trim(mds.Tables(0).Rows(j)("Man_TelNo"))
                            strGuestSaler = main_ParamList.CreateGuestInformPSW(2, strGuestSaler)
                            itmX.SubItems.Add(strGuestSaler)
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Vip_SubNo")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Vip_SubNo")))       '会员号
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Custom_No")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Custom_No")))       '协议号
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Custom_Name")) = False Then      '客户户头名
                            strGuestSaler = Trim(mds.Tables(0).Rows(j)("Custom_Name"))
                            strGuestSaler = main_ParamList.CreateGuestInformPSW(0, strGuestSaler)
                            itmX.SubItems.Add(strGuestSaler)
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("SalerName")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("SalerName")))       '销售员
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("Remarks")) = False Then        '入住人员备注项
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Remarks")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("RoomBorrowTemp")) = False Then   '是否借用房显示
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j)("RoomBorrowTemp")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        ' UseItemStyleForSubItems makes the blue text apply to every column of the
                        ' row, not only the first.
                        itmX.ForeColor = Color.Blue
                        itmX.UseItemStyleForSubItems = True
                        Me.ListView4.Items.Add(itmX)
                    Next j
                    '小计
                    itmX = New ListViewItem()
                    itmX.Text = "合计:"
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(Trim(dblScoreVal(0).ToString))
                    itmX.SubItems.Add(Trim(dblScoreVal(1).ToString))
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.UseItemStyleForSubItems = True
                    itmX.BackColor = Color.WhiteSmoke
                    Me.ListView4.Items.Add(itmX)
                End If
            End If
            ' When the query returned Nothing, the fill and this clear are both skipped, and the
            ' list stays empty.
            mds.Clear()
        End If
        ' If the list is now shorter, nothing is selected. For example, a saved index of 3 selects
        ' nothing when two rooms plus the total row give 3 items. A saved index can also land on
        ' the total row.
        If ListView4.Items.Count > intSelectIndex Then      '记录行选择
            ListView4.Items(intSelectIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        '----------------------------------------------------------------------------------------
        If m_mds IsNot Nothing Then
            m_mds.Clear()
        End If
        ' The flag is set only at the end of the normal path, so a refresh that hits an error
        ' leaves it as it was.
        m_blnHaveRef(3) = True      '久未结帐
        Exit Sub
' Any runtime error ends the refresh with a message. The list keeps whatever rows were added before the
' error, and m_mds is not cleared.
ErrorHandle:
        ' The panel is closed here as well, because the error can occur after it was opened and
        ' before the normal close is reached.
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
End Class
