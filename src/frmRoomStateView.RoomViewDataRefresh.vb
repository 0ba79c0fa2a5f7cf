' Builds five SQL queries from the room-status screen's filter controls, runs them, and passes the
' results to RoomView1 to redraw the room-status map. RefreshRoomViewData is the single entry
' point. It reads the filter labels and combo boxes, and m_blnHaveRefreshFlag stops a second
' refresh from starting while one is running. The queries return the rooms to show, the guest
' lines on those rooms, the billing totals per guest line, the room notices, and the days until a
' room's next booking. When p_blnAutoFlag is True, the datasets are loaded into the form fields
' rdsA to rdsE but are not drawn or cleared, and the saved default building is left unchanged.
Imports TRoomView
Imports System.Management
Imports System.Data.SqlClient
Partial Public Class frmRoomStateView
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "房态图数据刷新"
    ''' <summary>
    ''' p_blnAutoFlag True marks a refresh that does not come from the user. In that case the five
    ''' datasets are left loaded in rdsA to rdsE, and RoomView1 and LabelRoomCount are not touched.
    ''' </summary>
    Private Sub RefreshRoomViewData(Optional ByVal p_blnAutoFlag As Boolean = False)
        ' Any runtime error jumps to ErrorHandle. There the refresh guard is released and the
        ' error is discarded, so a failed refresh leaves the previous map on screen and shows no
        ' message.
        On Error GoTo ErrorHandle
        Dim iType As Integer = 0
        Dim strBuildListNo As String = ""
        Dim strBillRemarksText As String = ""
        ' Every filter text that is spliced into SQL has its single quotes doubled so it stays
        ' inside its string literal. For example, a'b becomes a''b.
        Dim strSearchKey As String = Trim(TextBox2.Text).Replace("'", "''")
        Dim strCustomType As String = Trim(ComboBox1.Text).Replace("'", "''")
        Dim strMsg As String
        Dim strSelCType As String
        Dim strSelRoomState As String
        Dim strSelBuildTopNo As String
        Dim strSelFloor As String
        Dim strSelRoomType As String
        Dim strSelText As String
        ' An empty customer-type combo is treated as the sentinel "所有类型" (all types), and the
        ' later branches test against that sentinel.
        If strCustomType.Length < 1 Then strCustomType = "所有类型"
        strSelCType = Trim(LabelS2.Tag).Replace("'", "''")
        If strSelCType.Length < 1 Then strSelCType = "所有类型"

        ' Re-entry guard. If a refresh is already in progress this call does nothing, and the flag
        ' is cleared again only at the normal exit or in ErrorHandle.
        If m_blnHaveRefreshFlag = True Then Exit Sub

        m_blnHaveRefreshFlag = True
        strSelRoomState = Trim(LabelS1.Tag)
        strSelRoomType = Trim(LabelS4.Tag).Replace("'", "''")

        ' "*" is the sentinel for all floors. Otherwise the "第" and "层" wrappers are stripped, so
        ' "第3层" becomes "3", which is used in the floor test further down.
        If Trim(ComboBox4.Text) = "所有楼层" Then
            strSelFloor = "*"
        Else
            strSelFloor = Trim(ComboBox4.Text.Replace("第", "").Replace("层", ""))
        End If
        strSelText = Trim(ButtonT0.Tag).Replace("'", "''")

        '1,当日离,2,当日到3,凌晨房4-长包房5-续住房
        iType = 0
        ' iType encodes the day filter from LabelS3: 1 departing today, 2 arriving today, 3
        ' early-morning rooms, 5 continued stays. It stays 0 when no day filter applies.
        If Trim(LabelS3.Tag) = "当日离" Then
            iType = 1
        ElseIf Trim(LabelS3.Tag) = "当日到" Then
            iType = 2
        ElseIf Trim(LabelS3.Tag) = "凌晨房" Then
            iType = 3
        ElseIf Trim(LabelS3.Tag) = "续住房" Then
            iType = 5
        End If
        ' The long-stay state is not a Room_State value. It is rewritten to the occupied state
        ' plus iType 4, which replaces any day filter chosen in LabelS3.
        If strSelRoomState = "长包房" Then
            strSelRoomState = "在住房"
            iType = 4
        End If

        ' No building number is set for "所有楼栋" (all buildings), and an empty strBuildListNo later
        ' suppresses the BuildListNo condition.
        If Trim(ComboBox2.Text) <> "所有楼栋" Then
            strBuildListNo = mdlPublic.GetTypeTopNo(Trim(ComboBox2.Text))
        End If
        ' Only a user refresh records the chosen building in main_ParamList. An automatic refresh
        ' leaves the stored default as it was.
        If p_blnAutoFlag = False Then
            main_ParamList.m_strRoomViewDefBuildListNo = strBuildListNo
        End If
        strBillRemarksText = ""
        ' Both branches produce a column named CheckOk, so the room query always returns the same
        ' set of columns whether or not the option is on.
        If main_ParamList.m_blnMobileRoomUsedCheckOk = True Then
            strBillRemarksText = "a.CheckOk"
        Else
            strBillRemarksText = "0 AS CheckOk"
        End If

        Dim strSQLHead As String
        ' With no customer-type filter, the room query selects either every room of the chain or
        ' only rooms with an occupied guest line. Any customer-type filter always goes through the
        ' occupied-line subquery in the Else branch.
        If strCustomType = "所有类型" And strSelCType = "所有类型" Then
            ' VB evaluates And before Or, so the condition reads as (iType 1 to 5) Or free room.
            ' Either one restricts the room list to rooms that have a matching occupied line
            ' (Room_BillState=2) in an open order.
            If iType > 0 And iType < 6 Or strSelRoomState = "免费房" Then
                strSQLHead = "SELECT a.Room_No,a.Room_Name,b.Room_Type,b.Room_Code,a.Room_State,a.Room_Floor,a.RowIndex,a.Dirty_Flag,a.Fault_Flag,a.Keep_Flag,a.Keep_Mark,a.Msg_ListNo,b.Room_PriceS,a.SetDirtyTime,a.RoomText,a.Remarks," & strBillRemarksText
                strSQLHead = strSQLHead & " FROM TR_Room_Inform a,TR_Room_Type b,(SELECT m.Room_No FROM TR_Order_Room_List m,TR_Order_Inform n"
                strSQLHead = strSQLHead & " WHERE m.Order_No=n.Order_No AND (n.Order_State=0 Or n.Order_State=1) AND n.SelRoomState=1 AND m.Room_BillState=2"
                ' The order search is a suffix match: LIKE '%key' keeps orders whose number ends
                ' with the key. For example, key 123 matches order X00123 but not X1230.
                If strSearchKey.Length > 0 Then
                    strSQLHead = strSQLHead & " And n.Order_No LIKE '%" & strSearchKey & "'"
                End If
                If iType = 1 Then
                    strSQLHead = strSQLHead & " AND m.Cancel_Date<'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & " 23:59' AND n.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                ElseIf iType = 2 Then
                    strSQLHead = strSQLHead & " AND m.SelectRoomTime>'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & "' AND n.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                ElseIf iType = 3 Then
                    strSQLHead = strSQLHead & " AND m.MorningIn>0 AND n.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                ElseIf iType = 4 Then
                    strSQLHead = strSQLHead & " AND m.Sited_LongFlag>0 AND n.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                ElseIf iType = 5 Then
                    strSQLHead = strSQLHead & " AND m.AddNextFlag>0 AND n.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                End If
                If strSelRoomState = "免费房" Then
                    strSQLHead = strSQLHead & " And m.Sited_FreeFlag=1"
                End If
                ' Grouping the subquery by Room_No yields each room number once. A room with
                ' several matching guest lines therefore appears only once after the join with
                ' TR_Room_Inform.
                strSQLHead = strSQLHead & " GROUP BY m.Room_No )As t WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                strSQLHead = strSQLHead & " AND a.Room_No=t.Room_No"
            Else
                strSQLHead = "SELECT a.Room_No,a.Room_Name,b.Room_Type,b.Room_Code,a.Room_State,a.Room_Floor,a.RowIndex,a.Dirty_Flag,a.Fault_Flag,a.Keep_Flag,a.Keep_Mark,a.Msg_ListNo,b.Room_PriceS,a.SetDirtyTime,a.RoomText,a.Remarks," & strBillRemarksText
                strSQLHead = strSQLHead & " FROM TR_Room_Inform a,TR_Room_Type b"
                strSQLHead = strSQLHead & " WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                If strSearchKey.Length > 0 Then
                    ' Without a day or free-room filter, the search key still narrows the room
                    ' list, here through an IN subquery on order numbers ending with the key.
                    strSQLHead = strSQLHead & " And a.Room_No In(SELECT Room_No FROM TR_Order_Room_List WHERE Order_No LIKE '%" & strSearchKey & "')"
                End If
            End If
        Else
            ' The customer-type filters apply to the order (n), so this branch can only show rooms
            ' that currently have an occupied line in a matching open order. Vacant rooms never
            ' appear here.
            strSQLHead = "SELECT a.Room_No,a.Room_Name,b.Room_Type,b.Room_Code,a.Room_State,a.Room_Floor,a.RowIndex,a.Dirty_Flag,a.Fault_Flag,a.Keep_Flag,a.Keep_Mark,a.Msg_ListNo,b.Room_PriceS,a.SetDirtyTime,a.RoomText,a.Remarks," & strBillRemarksText
            strSQLHead = strSQLHead & " FROM TR_Room_Inform a,TR_Room_Type b,(SELECT m.Room_No FROM TR_Order_Room_List m,TR_Order_Inform n"
            strSQLHead = strSQLHead & " WHERE m.Order_No=n.Order_No AND (n.Order_State=0 Or n.Order_State=1) AND n.SelRoomState=1 AND m.Room_BillState=2  AND n.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            If strCustomType <> "所有类型" Then
                strSQLHead = strSQLHead & " AND n.Custom_Type='" & strCustomType & "'"
            End If
            If strSelCType <> "所有类型" Then
                ' The member-card choice matches either member type name or any order with a
                ' non-empty Vip_SubNo.
                If strSelCType = "会员卡" Then
                    strSQLHead = strSQLHead & " AND ((n.Custom_Type='会员卡' OR n.Custom_Type='会员') OR LEN(n.Vip_SubNo)>0)"
                ElseIf strSelCType = "协议客户" Then
                    strSQLHead = strSQLHead & " AND ((n.Custom_Type='协议' OR n.Custom_Type='协议客户' OR n.Custom_Type='协议公司' OR n.Custom_Type='协议单位') OR (n.Custom_Type <> '携程' AND n.Custom_Type <> '美团' AND n.Custom_Type <> '飞猪' AND n.Custom_Type <> '抖音' And LEN(n.Custom_No)>0))"
                ElseIf strSelCType = "团队" Then
                    strSQLHead = strSQLHead & " AND (n.Custom_Type = '团队' OR n.Custom_Type = '团体' OR n.Custom_Type='旅游团')"
                ElseIf strSelCType = "其他" Then
                    ' The "其他" (other) choice is the complement of the named groups. It excludes
                    ' every listed type name and also requires both Custom_No and Vip_SubNo to be
                    ' empty strings.
                    strSQLHead = strSQLHead & " AND (n.Custom_Type <> '散客' And n.Custom_Type <> '携程' And n.Custom_Type <> '美团' And n.Custom_Type <> '飞猪' And n.Custom_Type <> '抖音' And n.Custom_Type <> '月租'"
                    strSQLHead = strSQLHead & " And n.Custom_Type <> '协议' And n.Custom_Type <> '协议客户' And n.Custom_Type <> '协议公司' And n.Custom_Type <> '协议单位' And n.Custom_Type <> '会员卡' And n.Custom_Type <> '会员'"
                    strSQLHead = strSQLHead & " And n.Custom_Type <> '团队' And n.Custom_Type <> '团体' And n.Custom_Type <> '旅游团' And n.Custom_No='' And n.Vip_SubNo='')"
                Else
                    ' Any other selected label is matched literally against Custom_Type.
                    strSQLHead = strSQLHead & " AND n.Custom_Type = '" & strSelCType & "'"
                End If
            End If

            If strSearchKey.Length > 0 Then
                strSQLHead = strSQLHead & " And n.Order_No LIKE '%" & strSearchKey & "'"
            End If

            If iType = 1 Then
                strSQLHead = strSQLHead & " AND m.Cancel_Date<'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & " 23:59'"
            ElseIf iType = 2 Then
                strSQLHead = strSQLHead & " AND m.SelectRoomTime>'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & "'"
            ElseIf iType = 3 Then
                strSQLHead = strSQLHead & " AND m.MorningIn>0"
            ElseIf iType = 4 Then
                strSQLHead = strSQLHead & " AND m.Sited_LongFlag>0"
            ElseIf iType = 5 Then
                strSQLHead = strSQLHead & " AND m.AddNextFlag>0"
            End If
            If strSelRoomState = "免费房" Then
                strSQLHead = strSQLHead & " And m.Sited_FreeFlag=1"
            End If
            strSQLHead = strSQLHead & " GROUP BY m.Room_No )As t WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            strSQLHead = strSQLHead & " AND a.Room_No=t.Room_No"
        End If

        '预处理房间状态
        Select Case strSelRoomState
            ' Room-state filters apply to the room row itself. Some states combine Room_State with
            ' a flag, so that, for example, a room marked faulty counts as under repair whatever
            ' its Room_State.
            Case "空房"
                strSQLHead = strSQLHead & " AND a.Room_State=0"
            Case "预订房"
                strSQLHead = strSQLHead & " AND a.Room_State=1"
            Case "在住房"
                strSQLHead = strSQLHead & " AND (a.Room_State=2 OR a.Room_State=3)"
            Case "钟点房"
                strSQLHead = strSQLHead & " AND a.Room_State=3"
            Case "退客房"
                strSQLHead = strSQLHead & " AND a.Room_State=5"
            Case "维修房"
                strSQLHead = strSQLHead & " AND (a.Room_State=6 OR a.Fault_Flag=1)"
            Case "自用房"
                strSQLHead = strSQLHead & " AND a.Room_State=4"
            Case "临时锁房"
                strSQLHead = strSQLHead & " AND (a.Room_State=7 OR a.Keep_Flag=1)"
            Case "住脏房"
                strSQLHead = strSQLHead & " AND ((a.Room_State=2 OR a.Room_State=3) And a.Dirty_Flag=1)"
            Case "脏房"
                strSQLHead = strSQLHead & " AND (a.Room_State=5 OR a.Dirty_Flag=1)"
        End Select

        '预处理房间类型
        If strSelRoomType <> "所有类型" Then
            ' The room-type filter compares the type name from TR_Room_Type. The guest-line and
            ' bill queries compare their own Room_Type columns.
            strSQLHead = strSQLHead & " AND b.Room_Type='" & strSelRoomType & "'"
        End If

        '预处理选择楼层
        If strSelFloor <> "*" Then
            Dim iFloor As Integer
            ' A numeric floor is compared as a number. Any other text is compared as a quoted
            ' string, with its quotes doubled again because it never went through the escaping
            ' used for the other inputs.
            If Integer.TryParse(strSelFloor, iFloor) Then
                strSQLHead = strSQLHead & " AND a.Room_Floor=" & iFloor.ToString()
            Else
                strSQLHead = strSQLHead & " AND a.Room_Floor='" & strSelFloor.Replace("'", "''") & "'"
            End If
        End If

        '预处理选择备注信息
        If strSelText.Length > 0 Then
            ' This turns a comma list of remark tags into ANDed LIKE tests. "A,B" becomes ",A,B",
            ' then "%' And a.RoomText LIKE '%A%' And a.RoomText LIKE '%B". Mid(…, 8) drops the
            ' leading "%' And ", and adding "%'" gives "a.RoomText LIKE '%A%' And a.RoomText LIKE
            ' '%B%'", so a room must contain every tag.
            strSelText = "," & strSelText
            strSelText = strSelText.Replace(",", "%' And a.RoomText LIKE '%")
            strSelText = Mid(strSelText, 8) & "%'"
            strSQLHead = strSQLHead & " AND (" & strSelText & ")"
        End If

        If strBuildListNo.Length > 0 Then
            ' The building number is appended without quotes, so it is compared as a number.
            strSQLHead = strSQLHead & " AND a.BuildListNo=" & strBuildListNo
        End If
        ' The order follows the layout index first and the room number second. This is the order
        ' in which the rows reach RefreshRoomView.
        strSQLHead = strSQLHead & " ORDER BY a.RowIndex,a.Room_No ASC"

        Dim strSQLLine As String
        ' Without permission to view remarks, the query still returns a Remarks column, filled
        ' with empty strings, so the guest-line result keeps the same shape.
        If m_blnCanViewRoomBillRemarks = True Then
            strSQLLine = "SELECT a.Order_No,a.Room_No,a.ListNo,b.Custom_Type,a.Man_Name,a.Man_Sex,a.SelectRoomTime,a.Cancel_Date,a.Sited_TimeFlag,a.RoomBorrowTemp,a.Remarks,a.MorningIn,a.IsMainRoom,"
        Else
            strSQLLine = "SELECT a.Order_No,a.Room_No,a.ListNo,b.Custom_Type,a.Man_Name,a.Man_Sex,a.SelectRoomTime,a.Cancel_Date,a.Sited_TimeFlag,a.RoomBorrowTemp,'' AS Remarks,a.MorningIn,a.IsMainRoom,"
        End If
        ' GETDATE() adds the database server's current time to every guest-line row.
        strSQLLine = strSQLLine & "a.Sited_AddBedFlag,a.Sited_LongFlag,a.Sited_FreeFlag,a.Sited_FazeFlag,a.Room_BillState,a.RoomPrice,a.Man_Count,GETDATE()As ServerTime,a.AddNextFlag,b.RoomViewFlag,b.Custom_Name,a.SecrecyFlag"
        ' The guest-line query covers both reserved (Room_BillState 1) and occupied (2) lines of
        ' open orders, and it repeats the search, day and free-room filters of the room query.
        strSQLLine = strSQLLine & " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND b.SelRoomState=1"
        strSQLLine = strSQLLine & " AND (a.Room_BillState=1 OR a.Room_BillState=2) AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        If strSearchKey.Length > 0 Then
            strSQLLine = strSQLLine & " And b.Order_No  LIKE '%" & strSearchKey & "'"
        End If
        If iType = 1 Then
            strSQLLine = strSQLLine & " AND a.Cancel_Date<'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & " 23:59'"
        ElseIf iType = 2 Then
            strSQLLine = strSQLLine & " AND a.SelectRoomTime>'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & "'"
        ElseIf iType = 3 Then
            strSQLLine = strSQLLine & " AND a.MorningIn>0"
        ElseIf iType = 4 Then
            strSQLLine = strSQLLine & " AND a.Sited_LongFlag>0"
        ElseIf iType = 5 Then
            strSQLLine = strSQLLine & " AND a.AddNextFlag>0"
        End If

        If strSelRoomState = "免费房" Then
            strSQLLine = strSQLLine & " And a.Sited_FreeFlag=1"
        End If

        ' For vacant, repair, self-use and locked rooms the guest-line query is dropped, because
        ' those states have no guest lines to show. An empty strSQLLine skips both the query and
        ' the suffixes below.
        Select Case strSelRoomState
            Case "空房"
                strSQLLine = ""
            Case "预订房"
                strSQLLine = strSQLLine & " AND a.Room_BillState=1 AND b.Order_State=0"
            Case "在住房"
                strSQLLine = strSQLLine & " AND a.Room_BillState=2"
            Case "钟点房"
                strSQLLine = strSQLLine & " AND a.Sited_TimeFlag=1"
            Case "维修房"
                strSQLLine = ""
            Case "自用房"
                strSQLLine = ""
            Case "临时锁房"
                strSQLLine = ""
            Case "住脏房"
                strSQLLine = strSQLLine & " AND a.Room_BillState=2"
        End Select

        '预处理房间类型
        If strSQLLine.Length > 0 Then
            If strSelRoomType <> "所有类型" Then
                strSQLLine = strSQLLine & " AND a.Room_Type='" & strSelRoomType & "'"
            End If
            ' Reserved lines come before occupied ones, and within each group newer order numbers
            ' come first.
            strSQLLine = strSQLLine & " ORDER BY a.Room_BillState ASC,a.Order_No DESC,a.Room_No ASC"
        End If

        Dim strSQLBill As String
        ' The bill query outer layer sums the union per order, room and guest line (BListNo), then
        ' joins the per-order values from TR_GetRVSitedBillValue for the chain.
        strSQLBill = "SELECT x.Order_No,x.Room_No,x.BListNo,x.SumPayFor,x.SumValue,x.SumCreditVal,y.PayForValB,y.ScoreValB,y.CreditValB FROM("
        strSQLBill = strSQLBill & "SELECT t.Order_No,t.Room_No,t.BListNo,SUM(SumPayFor)AS SumPayFor,SUM(SumValue)AS SumValue,SUM(SumCreditVal) AS SumCreditVal FROM("
        strSQLBill = strSQLBill & "SELECT a.Order_No,a.Room_No,a.BListNo,Sum(a.PayFor_Value)As SumPayFor,Sum(a.Item_Value)As SumValue,0 AS SumCreditVal FROM TR_Consume_List a,TR_Order_Room_List b,TR_Order_Inform c"
        strSQLBill = strSQLBill & " WHERE a.Order_No=c.Order_No AND a.BListNo=b.ListNo AND b.Room_BillState=2"
        strSQLBill = strSQLBill & " AND (c.Order_State=0 OR c.Order_State=1) AND c.SelRoomState=1 AND c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        If strSearchKey.Length > 0 Then
            strSQLBill = strSQLBill & " And c.Order_No LIKE '%" & strSearchKey & "'"
        End If
        If iType = 1 Then
            strSQLBill = strSQLBill & " AND b.Cancel_Date<'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & " 23:59'"
        ElseIf iType = 2 Then
            strSQLBill = strSQLBill & " AND b.SelectRoomTime>'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & "'"
        ElseIf iType = 3 Then
            strSQLBill = strSQLBill & " AND b.MorningIn>0"
        ElseIf iType = 4 Then
            strSQLBill = strSQLBill & " AND b.Sited_LongFlag>0"
        ElseIf iType = 5 Then
            strSQLBill = strSQLBill & " AND b.AddNextFlag>0"
        End If

        If strSelRoomState = "免费房" Then
            strSQLBill = strSQLBill & " And b.Sited_FreeFlag=1"
        End If

        '预处理房间状态
        Select Case strSelRoomState
            ' Bills exist only for occupied lines, so the states that cannot have them, reserved
            ' included, drop the bill query altogether.
            Case "空房"
                strSQLBill = ""
            Case "预订房"
                strSQLBill = ""
            Case "钟点房"
                strSQLBill = strSQLBill & " AND b.Sited_TimeFlag=1"
            Case "维修房"
                strSQLBill = ""
            Case "自用房"
                strSQLBill = ""
            Case "临时锁房"
                strSQLBill = ""
        End Select

        If strSQLBill.Length > 0 Then
            If strSelRoomType <> "所有类型" Then
                strSQLBill = strSQLBill & " AND b.Room_Type='" & strSelRoomType & "'"
            End If
            ' This UNION has three parts: consumption sums per guest line, a zero row for every
            ' occupied line so that lines with no consumption still appear, and open credit
            ' pre-authorisation sums. For example, paid 200, consumed 300 and credit 500 give the
            ' rows (200,300,0), (0,0,0) and (0,0,500), and the outer SUM turns these into
            ' (200,300,500).
            strSQLBill = strSQLBill & " GROUP BY a.Order_No,a.Room_No,a.BListNo"

            '未发生消费的日租房需要查出来
            strSQLBill = strSQLBill & " UNION SELECT b.Order_No,b.Room_No,b.ListNo AS BListNo,0 As SumPayFor,0 As SumValue,0 AS SumCreditVal"
            strSQLBill = strSQLBill & " FROM TR_Order_Room_List b,TR_Order_Inform c WHERE b.Order_No=c.Order_No AND b.Room_BillState=2 AND (c.Order_State=0 OR c.Order_State=1)"
            strSQLBill = strSQLBill & " AND c.SelRoomState=1 AND c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' "

            If strSearchKey.Length > 0 Then
                strSQLBill = strSQLBill & " And c.Order_No LIKE '%" & strSearchKey & "'"
            End If
            If iType = 1 Then
                strSQLBill = strSQLBill & " AND b.Cancel_Date<'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & " 23:59'"
            ElseIf iType = 2 Then
                strSQLBill = strSQLBill & " AND b.SelectRoomTime>'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & "'"
            ElseIf iType = 3 Then
                strSQLBill = strSQLBill & " AND b.MorningIn>0"
            ElseIf iType = 4 Then
                strSQLBill = strSQLBill & " AND b.Sited_LongFlag>0"
            ElseIf iType = 5 Then
                strSQLBill = strSQLBill & " AND b.AddNextFlag>0"
            End If
            If strSelRoomState = "免费房" Then
                strSQLBill = strSQLBill & " And b.Sited_FreeFlag=1"
            End If

            '预处理房间状态
            Select Case strSelRoomState
                Case "空房"
                    strSQLBill = ""
                Case "预订房"
                    strSQLBill = ""
                Case "钟点房"
                    strSQLBill = strSQLBill & " AND b.Sited_TimeFlag=1"
                Case "维修房"
                    strSQLBill = ""
                Case "自用房"
                    strSQLBill = ""
                Case "临时锁房"
                    strSQLBill = ""
            End Select
            '预处理房间类型
            If strSelRoomType <> "所有类型" Then
                strSQLBill = strSQLBill & " AND b.Room_Type='" & strSelRoomType & "'"
            End If
            ' This GROUP BY has no aggregates, so it only collapses duplicate zero rows for the
            ' same line.
            strSQLBill = strSQLBill & " GROUP BY b.Order_No,b.Room_No,b.ListNo"


            ' Only credit entries with StateFlag 0 or NULL are summed into SumCreditVal.
            strSQLBill = strSQLBill & " UNION SELECT b.Order_No,b.Room_No,a.BListNo,0 As SumPayFor,0 As SumValue,SUM(a.CreditVal)AS SumCreditVal FROM TR_RoomCreditPre_List a,TR_Order_Room_List b"
            strSQLBill = strSQLBill & ",TR_Order_Inform c WHERE a.OrderNo=c.Order_No AND a.BListNo=b.ListNo AND b.Room_BillState=2 AND (c.Order_State=0 OR c.Order_State=1) AND c.SelRoomState=1 And (a.StateFlag=0 OR a.StateFlag IS NULL)"
            strSQLBill = strSQLBill & " AND c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

            If strSearchKey.Length > 0 Then
                strSQLBill = strSQLBill & " And c.Order_No LIKE '%" & strSearchKey & "'"
            End If
            If iType = 1 Then
                strSQLBill = strSQLBill & " AND b.Cancel_Date<'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & " 23:59'"
            ElseIf iType = 2 Then
                strSQLBill = strSQLBill & " AND b.SelectRoomTime>'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & "'"
            ElseIf iType = 3 Then
                strSQLBill = strSQLBill & " AND b.MorningIn>0"
            ElseIf iType = 4 Then
                strSQLBill = strSQLBill & " AND b.Sited_LongFlag>0"
            ElseIf iType = 5 Then
                strSQLBill = strSQLBill & " AND b.AddNextFlag>0"
            End If
            If strSelRoomState = "免费房" Then
                strSQLBill = strSQLBill & " And b.Sited_FreeFlag=1"
            End If

            '预处理房间状态
            Select Case strSelRoomState
                Case "空房"
                    strSQLBill = ""
                Case "预订房"
                    strSQLBill = ""
                Case "钟点房"
                    strSQLBill = strSQLBill & " AND b.Sited_TimeFlag=1"
                Case "维修房"
                    strSQLBill = ""
                Case "自用房"
                    strSQLBill = ""
                Case "临时锁房"
                    strSQLBill = ""
            End Select

            If strSelRoomType <> "所有类型" Then
                strSQLBill = strSQLBill & " AND b.Room_Type='" & strSelRoomType & "'"
            End If
            strSQLBill = strSQLBill & " GROUP BY b.Order_No,b.Room_No,a.BListNo"


            ' The join on Order_No keeps only the lines whose order also has a row in
            ' TR_GetRVSitedBillValue.
            strSQLBill = strSQLBill & ") t GROUP BY t.Order_No,t.Room_No,t.BListNo)x,dbo.TR_GetRVSitedBillValue('" & Trim(main_ParamList.m_strCurrentChainNo) & "') y"
            strSQLBill = strSQLBill & " WHERE x.Order_No=y.Order_No"
        End If

        '获取锁房，脏房，维修房，留言，备注信息讯息
        strMsg = "SELECT 1 AS TID,a.Room_No,a.Keep_Mark AS Remarks FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & main_ParamList.m_strCurrentChainNo & "' AND a.Keep_Flag=1"
        ' The notice query tags its rows by TID: 1 for a locked room's keep remark, 2 for an
        ' unread message linked to the room, 3 for an open fault record. Ordering by TID keeps the
        ' three kinds grouped.
        strMsg = strMsg & " UNION SELECT 2 AS TID,a.Room_No,c.MsgText AS Remarks FROM TR_Room_Inform a,TR_Room_Type b,TR_Message_List c"
        strMsg = strMsg & " WHERE a.TypeListNo=b.ListNo AND a.Msg_ListNo=c.ListNo AND b.Chain_No='" & main_ParamList.m_strCurrentChainNo & "' AND a.Msg_ListNo>0 AND c.MsgState=0 AND c.Chain_No='" & main_ParamList.m_strCurrentChainNo & "'"
        strMsg = strMsg & " UNION SELECT 3 AS TID,Room_No,Remarks FROM TR_Room_Fault_List WHERE BillState=0 AND Chain_No='" & main_ParamList.m_strCurrentChainNo & "'"
        strMsg = strMsg & " ORDER BY TID ASC"

        '预订离店
        Dim strSQLPreOutBill As String
        ' For each room with a future reservation line (order state 0, line state 0), BLDays is
        ' the whole number of days from the server date to its earliest arrival date. For example,
        ' an arrival three days ahead gives 3.
        If main_ParamList.m_blnRoomViewShowBookLeaveDays = True Then
            strSQLPreOutBill = "SELECT a.Room_No,datediff(day,'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & "',Min(a.Into_Date))AS BLDays FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No"
            strSQLPreOutBill = strSQLPreOutBill & " AND b.Chain_No='" & main_ParamList.m_strCurrentChainNo & "' And b.Order_State=0 And a.Room_BillState=0 AND a.Into_Date>'" & main_ParamList.m_datServerDate.ToString("yyyy-MM-dd") & "' GROUP BY a.Room_No ORDER BY a.Room_No ASC"
        Else
            strSQLPreOutBill = ""
        End If

        ' When main_blnDBNowIsGetFlag is set, the refresh waits 30 ms before it starts querying.
        If main_blnDBNowIsGetFlag = True Then System.Threading.Thread.Sleep(30)

        ' Each dataset is cleared before it is reloaded. When its query string is empty, the
        ' cleared dataset, or Nothing, is what reaches RefreshRoomView.
        If Not rdsA Is Nothing Then rdsA.Clear()
        rdsA = GetDateSet(strSQLHead, False, True)
        If Not rdsB Is Nothing Then rdsB.Clear()
        If strSQLLine.Length > 0 Then rdsB = GetDateSet(strSQLLine, False, True)
        If Not rdsC Is Nothing Then rdsC.Clear()
        If strSQLBill.Length > 0 Then rdsC = GetDateSet(strSQLBill, False, True)

        If Not rdsD Is Nothing Then rdsD.Clear()
        If strMsg.Length > 0 Then rdsD = GetDateSet(strMsg, False, True)

        If Not rdsE Is Nothing Then rdsE.Clear()
        If strSQLPreOutBill.Length > 0 Then rdsE = GetDateSet(strSQLPreOutBill, False, True)
        ' Only the room query is retried, once and after 40 ms, when it returned nothing or no
        ' table. The other four are not retried.
        If rdsA Is Nothing Then
            System.Threading.Thread.Sleep(40)
            rdsA = GetDateSet(strSQLHead, False, True)
        ElseIf rdsA.Tables.Count < 1 Then
            System.Threading.Thread.Sleep(40)
            rdsA = GetDateSet(strSQLHead, False, True)
        End If

        ' Without a usable room table the map is not redrawn, so the previous display stays.
        If p_blnAutoFlag = False Then
            If Not rdsA Is Nothing Then
                If rdsA.Tables.Count > 0 Then
                    RoomView1.RefreshRoomView(rdsA, rdsB, rdsC, rdsD, rdsE)
                End If
            End If

            ' After drawing, the datasets are emptied. rdsD is not cleared here, and it is cleared
            ' instead at the start of the next refresh.
            If Not rdsA Is Nothing Then rdsA.Clear()
            If Not rdsB Is Nothing Then rdsB.Clear()
            If Not rdsC Is Nothing Then rdsC.Clear()
            If Not rdsE Is Nothing Then rdsE.Clear()
        End If
        ' The room count is read back from RoomView1 after the redraw, so it reflects the rooms
        ' that were actually shown.
        If p_blnAutoFlag = False Then LabelRoomCount.Text = " 房数:" & Trim(RoomView1.GetCurrentRoomCount().ToString()) & " "

        ' RefreshStateRoomCount also runs on automatic refreshes and receives the same flag.
        Call RefreshStateRoomCount(p_blnAutoFlag)

        Me.Progress1.Value = 0

        ' The guard is released only here and in ErrorHandle, so each path out of the method frees
        ' it.
        m_blnHaveRefreshFlag = False
        Exit Sub
' The error path skips the progress reset and the count updates and only releases the guard.
ErrorHandle:
        m_blnHaveRefreshFlag = False
        Err.Clear()
    End Sub
#End Region

End Class
