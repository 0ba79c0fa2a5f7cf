' Posts an automatic room charge to TR_Consume_List for one room entry of the current order
' (m_strOrderNo) at checkout. AddRoomHafRoomScore reads the entry and the database server time
' from TR_Order_Room_List, then takes one of three paths: a zero-price line for a free room, an
' hourly-room fee, or a full-day charge and/or a late-checkout charge, each controlled by settings
' in main_ParamList. Every query reuses the form's shared mds data set, clearing it before and
' after use, and every insert goes through RunCommSql. SqlLiteral doubles single quotes in each
' text value spliced into the SQL.
Imports DevComponents.DotNetBar
Imports HotelRoomT6.mdlPublic
Imports System.Data.OleDb
Imports DevComponents.Schedule
Imports System.ServiceModel
Imports HT6LockLibary.HT6F

Partial Public Class frmOrderConsume
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' 自动添加房费
    ''' </summary>
    Private Function AddRoomHafRoomScore(ByVal p_strBListNo As String) As Boolean
        Dim r_datSelectRoomTime As Date
        ' Any runtime error, including a failed conversion of a column value, jumps to
        ' err_control, which clears the error and returns whatever the result holds at that
        ' moment, so callers see a silent False or an earlier True.
        On Error GoTo err_control
        ' False is the result of every early exit; True is set only after an insert succeeds or
        ' after the hourly delete runs.
        AddRoomHafRoomScore = False

        ' Set when Room_BillState is present and not 2; such entries get no automatic charge. A
        ' null state leaves it False.
        Dim blnNoScoreFlag As Boolean = False
        ' Free-room flag from Sited_FreeFlag > 0; the free-room branch always exits, so these
        ' rooms never reach the hourly, daily or late-checkout charges.
        Dim blnSitedNoScoreFlag As Boolean = False
        ' Reused by every branch as "go ahead and write this line": each branch sets it True and
        ' each veto (an existing line, a time rule, a declined dialog) lowers it.
        Dim blnNoScoreBackFlag As Boolean = False
        Dim blnTimeRoomFlag As Boolean = False
        Dim r_intRoomBill As Integer
        ' RZDelayHour moves the effective checkout time earlier for the late-checkout rules;
        ' ZDDelayHour is subtracted from billable hours for hourly rooms.
        Dim r_intRZDelayHour As Integer = 0
        Dim r_intZDDelayHour As Integer = 0
        Dim r_strRoomNo As String = ""
        Dim r_strRoomType As String = ""
        Dim r_fltRoomPrice As Double = 0
        ' Now() is only a fallback; the query's GETDATE() value replaces it, so all time rules use
        ' the database server clock.
        Dim r_datServerTime As Date = Now()
        ' A positive TimeID selects a specific hourly package row in TR_Room_Type_Time, which
        ' takes precedence over the room type's hourly settings.
        Dim r_TimeID As Long = 0

        Dim r_datStartMorningTime As Date        '早上半日房开始时间
        Dim r_datEndMorningTime As Date          '早上半日房截止时间
        Dim r_datStartNoonTime As Date           '中午半日房开始时间
        Dim r_datEndNoonTime As Date             '中午半日房截止时间
        Dim r_datStartAfternoonTime As Date      '下午半日房开始时间
        Dim r_datEndAfternoonTime As Date        '下午半日房截止时间
        Dim r_datStartNightTime As Date          '夜间房开始时间
        Dim r_datEndNightTime As Date            '夜间房截止时间
        Dim r_datNightCheckTime As Date          '夜间查房时间

        ' Blank or "0" means no room entry, and the function returns False.
        If Trim(p_strBListNo) = "" Then p_strBListNo = "0"
        If p_strBListNo = "0" Then Exit Function
        Dim r_lngBListNo As Long
        ' Parsing to Long and writing the value back keeps the list number numeric, because it is
        ' spliced unquoted into every statement below.
        If Not Long.TryParse(Trim(p_strBListNo), r_lngBListNo) Then Exit Function
        p_strBListNo = r_lngBListNo.ToString

        ' Only the first row is read. With no row, the defaults remain: empty room number, price
        ' 0, local time, and SelectRoomTime at the default Date value.
        sqlstr = "SELECT Room_No,Room_Type,RoomPrice,SelectRoomTime,Sited_FreeFlag,Sited_TimeFlag,Room_BillState,RZDelayHour,ZDDelayHour,GETDATE()AS SerTime"
        sqlstr &= ",TimeID FROM TR_Order_Room_List WHERE ListNo=" & Trim(p_strBListNo)
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_No")) Then
                        r_strRoomNo = Trim(mds.Tables(0).Rows(0)("Room_No"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_Type")) Then
                        r_strRoomType = Trim(mds.Tables(0).Rows(0)("Room_Type"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RoomPrice")) Then
                        r_fltRoomPrice = mds.Tables(0).Rows(0)("RoomPrice")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SelectRoomTime")) Then
                        r_datSelectRoomTime = mds.Tables(0).Rows(0)("SelectRoomTime")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sited_FreeFlag")) Then
                        If mds.Tables(0).Rows(0)("Sited_FreeFlag") > 0 Then
                            blnSitedNoScoreFlag = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sited_TimeFlag")) Then
                        If mds.Tables(0).Rows(0)("Sited_TimeFlag") > 0 Then
                            blnTimeRoomFlag = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_BillState")) Then
                        r_intRoomBill = mds.Tables(0).Rows(0)("Room_BillState")
                        ' Any bill state other than 2 ends processing right after this read.
                        If r_intRoomBill <> 2 Then
                            blnNoScoreFlag = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RZDelayHour")) Then
                        r_intRZDelayHour = mds.Tables(0).Rows(0)("RZDelayHour")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ZDDelayHour")) Then
                        r_intZDDelayHour = mds.Tables(0).Rows(0)("ZDDelayHour")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SerTime")) Then
                        r_datServerTime = mds.Tables(0).Rows(0)("SerTime")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TimeID")) Then
                        r_TimeID = mds.Tables(0).Rows(0)("TimeID")
                    End If
                End If
            End If
            mds.Clear()
        End If
        If blnNoScoreFlag Then Exit Function

        ' Each window is the server's current date plus the time of day from settings, so all
        ' windows lie on the checkout day. With a setting of 12:00, the start becomes 12:00 on the
        ' server's date, whatever date the setting itself holds.
        r_datStartNightTime = r_datServerTime.Date + main_ParamList.m_datHalfDayNoAddTime1.TimeOfDay '夜间房开始时间
        r_datEndNightTime = r_datServerTime.Date + main_ParamList.m_datHalfDayNoAddTime2.TimeOfDay   '夜间房截止时间
        r_datStartMorningTime = r_datServerTime.Date + main_ParamList.m_datHalfDayAddTimeA1.TimeOfDay '早上半日房开始时间
        r_datEndMorningTime = r_datServerTime.Date + main_ParamList.m_datHalfDayAddTimeA2.TimeOfDay   '早上半日房截止时间

        r_datStartNoonTime = r_datServerTime.Date + main_ParamList.m_datHalfDayAddTimeB1.TimeOfDay '中午半日房开始时间
        r_datEndNoonTime = r_datServerTime.Date + main_ParamList.m_datHalfDayAddTimeB2.TimeOfDay   '中午半日房截止时间
        r_datStartAfternoonTime = r_datServerTime.Date + main_ParamList.m_datHalfDayAddTimeC1.TimeOfDay '下午半日房开始时间
        r_datEndAfternoonTime = r_datServerTime.Date + main_ParamList.m_datHalfDayAddTimeC2.TimeOfDay   '下午半日房截止时间
        r_datNightCheckTime = r_datServerTime.Date + main_ParamList.m_datNightCheckTime.TimeOfDay   '夜间查房时间

        ' Global defaults for hourly rooms; the package or room-type lookups below overwrite them
        ' when they return non-null values.
        Dim intTimeRoomHours As Integer = main_ParamList.m_intTimeRoomHours
        Dim intTimeRoomMinuteAsHou As Integer = main_ParamList.m_intTimeRoomMinuteAsHour
        Dim fltTimeRoomHourAddValue As Double = main_ParamList.m_fltTimeRoomHourAddValue

        ' A text value that cannot convert to a number raises an error that ends in err_control.
        If r_TimeID > 0 Then '钟点房
            sqlstr = "SELECT Time_HourNum,Time_HourAdd,Time_HourPrice FROM TR_Room_Type_Time WHERE ListNo=" & Trim(r_TimeID.ToString)
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("Time_HourNum")) Then
                            intTimeRoomHours = Trim(mds.Tables(0).Rows(0)("Time_HourNum"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("Time_HourAdd")) Then
                            fltTimeRoomHourAddValue = Trim(mds.Tables(0).Rows(0)("Time_HourAdd"))
                        End If
                    End If
                End If
                mds.Clear()
            End If
        ElseIf blnTimeRoomFlag Then '钟点房
            ' Without a package, an hourly room uses its room type's hourly settings for the
            ' current chain, and only when Time_UseFlag is 1.
            sqlstr = "SELECT Time_HourNum,Time_HourAdd FROM TR_Room_Type WHERE Room_Type='" & SqlLiteral(r_strRoomType)
            sqlstr &= "' AND Chain_No='" & SqlLiteral(Trim(main_ParamList.m_strCurrentChainNo))
            sqlstr &= "' AND Time_UseFlag=1"
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("Time_HourNum")) Then
                            intTimeRoomHours = Trim(mds.Tables(0).Rows(0)("Time_HourNum"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("Time_HourAdd")) Then
                            fltTimeRoomHourAddValue = Trim(mds.Tables(0).Rows(0)("Time_HourAdd"))
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If

        ' A free room gets one 房费 line with price and value 0. An existing 房费 line for this entry,
        ' matched on both BListNo and OrigBListNo, blocks a second one.
        If blnSitedNoScoreFlag Then '免费房
            blnNoScoreBackFlag = True

            sqlstr = "SELECT COUNT(ListNo)AS CBCount FROM TR_Consume_List WHERE Order_No='" & SqlLiteral(Trim(m_strOrderNo))
            sqlstr &= "' AND BListNo=" & p_strBListNo & " AND Item_Name='房费' AND OrigBListNo=" & p_strBListNo
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("CBCount")) Then
                            If mds.Tables(0).Rows(0)("CBCount") > 0 Then blnNoScoreBackFlag = False
                        End If
                    End If
                End If
                mds.Clear()
            End If
            If blnNoScoreBackFlag Then

                sqlstr = "INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,Item_Type,Item_Unite,Item_Price,Item_Count,"
                sqlstr &= "Item_Value,Item_State,PayFor_Type,PayFor_Value,Remarks,Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo)"
                sqlstr &= " VALUES('" & SqlLiteral(Trim(m_strOrderNo)) & "'," & p_strBListNo & "," & p_strBListNo & ",'" & SqlLiteral(Trim(r_strRoomNo)) & "',GETDATE(),'" & SqlLiteral(Trim(main_ParamList.m_strUserName))
                ' Item_Price and Item_Value are 0 and Item_Count is 1; the remark marks the line
                ' as a free room.
                sqlstr &= "','S001','房费','FF','客房','份',0,1,0,'自动','',0,'[" & SqlLiteral(Trim(r_strRoomNo)) & "],免费房,退房生成房费',0,0,0,0,1,0,0,0,0,'',0,'')"
                If RunCommSql(sqlstr, True, False, False) Then
                    Return True
                End If

            End If
            ' Free rooms stop here whether or not a line was written.
            Exit Function
        End If

        '-------------------------------计算钟点房费--------------------------------------------------

        If blnTimeRoomFlag Then '钟点扣房费 

            ' With the hourly setting off, hourly rooms get nothing and exit at the end of this
            ' block.
            If main_ParamList.m_blnTimeRoomAutoFlag Then
                Dim intTimeHour, intNewHour As Long
                Dim fltNewTimeRoomFees As Double
                ' Example: check-in 10:00, server 13:50 gives 230 minutes, intTimeHour 3 and a
                ' remainder of 50. With a threshold of 30, 50 > 30 rounds up to 4 hours. A
                ' ZDDelayHour of 1 then leaves 3 billable hours.
                Dim longTotalMinute As Long = DateDiff(DateInterval.Minute, r_datSelectRoomTime, r_datServerTime)
                intTimeHour = Int(longTotalMinute / 60)
                longTotalMinute = longTotalMinute - intTimeHour * 60
                ' The comparison is strict, so a remainder equal to the threshold does not count
                ' as an extra hour.
                If longTotalMinute > main_ParamList.m_intTimeRoomMinuteAsHour Then
                    intNewHour = intTimeHour + 1
                Else
                    intNewHour = intTimeHour
                End If

                intNewHour = intNewHour - r_intZDDelayHour

                ' The room price covers the first intTimeRoomHours hours, and each further hour
                ' adds fltTimeRoomHourAddValue. Example: price 60, 2 included hours, 3 billable
                ' hours and 20 per hour give 60 + 20 = 80. Math.Round with no mode rounds halves
                ' to even.
                fltNewTimeRoomFees = r_fltRoomPrice
                If intNewHour > intTimeRoomHours Then
                    fltNewTimeRoomFees = fltNewTimeRoomFees + Math.Round((intNewHour - intTimeRoomHours) * fltTimeRoomHourAddValue, 0)
                End If

                blnNoScoreBackFlag = True

                ' With the dialog enabled, answering No leaves the charges unchanged and returns
                ' False. The minutes shown are only the remainder left after the whole hours.
                If main_ParamList.m_blnTimeRoomShowMsg Then
                    Dim strInfoText As String
                    strInfoText = "请注意,当前服务器时间是:" & r_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
                    strInfoText = strInfoText & vbCrLf & vbCrLf & "---------------------------------------------------"
                    strInfoText = strInfoText & vbCrLf & "当前房号:" & r_strRoomNo & vbCrLf & vbCrLf & "钟点房价:" & Trim(r_fltRoomPrice.ToString) & "/" & Trim(intTimeRoomHours.ToString) & "小时"
                    strInfoText = strInfoText & vbCrLf & vbCrLf & "登记时间:" & r_datSelectRoomTime.ToString("yyyy-MM-dd HH:mm") & vbCrLf & vbCrLf & "在住时间:" & Trim(intTimeHour.ToString) & "小时," & Trim(longTotalMinute.ToString) & "分钟"
                    strInfoText = strInfoText & vbCrLf & vbCrLf & "允许延时:" & Trim(r_intZDDelayHour.ToString) & "小时" & vbCrLf & vbCrLf & "本次钟点房费:" & Trim(fltNewTimeRoomFees.ToString)
                    strInfoText = strInfoText & vbCrLf & "---------------------------------------------------"
                    strInfoText = strInfoText & vbCrLf & vbCrLf & "是否要重新生成钟点房费？"


                    If MsgBox(strInfoText, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "钟点房退房——提示") <> MsgBoxResult.Yes Then
                        blnNoScoreBackFlag = False
                    End If
                End If

                If Not blnNoScoreBackFlag Then
                    Exit Function
                End If

                ' Removes earlier automatic hourly lines for this entry so that a rerun replaces
                ' the fee instead of stacking it. The result becomes True here whatever the insert
                ' below does. With the setting off, each run adds another S003 line.
                If main_ParamList.m_blnTimeRoomAutoDelScore Then '删除钟点房费
                    sqlstr = "DELETE FROM TR_Consume_List WHERE Item_Name='钟点房费' AND Item_No='S003' AND Item_State='自动' AND Order_No='" & SqlLiteral(Trim(m_strOrderNo))
                    sqlstr &= "' AND Room_No='" & SqlLiteral(Trim(r_strRoomNo)) & "' AND BListNo=" & p_strBListNo & " AND OrigBListNo=" & p_strBListNo
                    RunCommSql(sqlstr, True, False, False)
                    AddRoomHafRoomScore = True
                End If

                ' Records the actual stay (whole hours plus remaining minutes), not the billed
                ' hours.
                Dim strRemarks As String = "[" & Trim(r_strRoomNo) & "],钟点房费," & Trim(intTimeHour.ToString) & "小时" & Trim(longTotalMinute.ToString) & "分"

                sqlstr = "INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,Item_Type,Item_Unite,Item_Price,Item_Count,"
                sqlstr &= "Item_Value,Item_State,PayFor_Type,PayFor_Value,Remarks,Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo)"
                sqlstr &= " VALUES('" & SqlLiteral(Trim(m_strOrderNo)) & "'," & p_strBListNo & "," & p_strBListNo & ",'" & SqlLiteral(Trim(r_strRoomNo)) & "',GETDATE(),'" & SqlLiteral(Trim(main_ParamList.m_strUserName))
                sqlstr &= "','S003','钟点房费','ZDFF','客房','份'," & Trim(fltNewTimeRoomFees.ToString) & ",1," & Trim(fltNewTimeRoomFees.ToString) & ",'自动','',0,'"
                sqlstr &= SqlLiteral(strRemarks) & "',0,0,0,0,1,0,0,0,0,'',0,'')"
                If RunCommSql(sqlstr, True, False, False) Then Return True

            End If
            ' Hourly rooms never reach the daily or late-checkout charges.
            Exit Function
        End If

        ' With neither the daily charge nor the late-checkout charge enabled, there is nothing
        ' more to post.
        If Not main_ParamList.m_blnCheckOutNoScoreAutoAdd And Not main_ParamList.m_blnHalfDayAutoFlag Then
            Exit Function
        End If

        Dim fltScoreValue As Double

        '房费扣费
        If main_ParamList.m_blnCheckOutNoScoreAutoAdd Then

            ' Daily charge: a full-price 房费 line is added only if the existing 房费 lines for this
            ' entry are absent or sum to zero or less.
            blnNoScoreBackFlag = True

            sqlstr = "SELECT SUM(Item_Value)AS SumScoreVal FROM TR_Consume_List WHERE Order_No='" & SqlLiteral(Trim(m_strOrderNo))
            sqlstr &= "' AND BListNo=" & p_strBListNo & " AND Item_Name='房费' AND OrigBListNo=" & p_strBListNo
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("SumScoreVal")) Then
                            If mds.Tables(0).Rows(0)("SumScoreVal") > 0 Then blnNoScoreBackFlag = False
                        End If
                    End If
                End If
                mds.Clear()
            End If

            ' The room price is the default; the dialog below may replace it.
            fltScoreValue = r_fltRoomPrice

            If blnNoScoreBackFlag Then
                blnNoScoreBackFlag = True

                ' The dialog gets the check-in time, server time, price and room number. If it
                ' sets m_blnUpdateFlag, its m_fltRoomScore becomes the charge; otherwise nothing
                ' is posted. The form is disposed either way.
                If main_ParamList.m_blnCheckOutNoScoreShowMsg Then
                    Dim consumeAddRoomScore As New frmConsumeAddRoomScore
                    consumeAddRoomScore.m_datSelectTime = r_datSelectRoomTime
                    consumeAddRoomScore.m_datServerTime = r_datServerTime
                    consumeAddRoomScore.m_fltRoomPrice = r_fltRoomPrice
                    consumeAddRoomScore.m_strRoomNo = r_strRoomNo
                    consumeAddRoomScore.ShowDialog()

                    If consumeAddRoomScore.m_blnUpdateFlag Then
                        fltScoreValue = consumeAddRoomScore.m_fltRoomScore
                    Else
                        blnNoScoreBackFlag = False
                    End If
                    consumeAddRoomScore.Dispose()
                    consumeAddRoomScore = Nothing

                End If

                If blnNoScoreBackFlag Then
                    blnNoScoreBackFlag = True

                    ' The sum is queried again after the modal dialog, so a 房费 line written while
                    ' the dialog was open still prevents a duplicate.
                    sqlstr = "SELECT SUM(Item_Value)AS SumScoreVal FROM TR_Consume_List WHERE Order_No='" & SqlLiteral(Trim(m_strOrderNo))
                    sqlstr &= "' AND BListNo=" & p_strBListNo & " AND Item_Name='房费' AND OrigBListNo=" & p_strBListNo
                    If mds IsNot Nothing Then mds.Clear()
                    mds = GetDateSet(sqlstr, True, False)
                    If mds IsNot Nothing Then
                        If mds.Tables.Count > 0 Then
                            If mds.Tables(0).Rows.Count > 0 Then
                                If Not IsDBNull(mds.Tables(0).Rows(0)("SumScoreVal")) Then
                                    If mds.Tables(0).Rows(0)("SumScoreVal") > 0 Then blnNoScoreBackFlag = False
                                End If
                            End If
                        End If
                        mds.Clear()
                    End If

                    If blnNoScoreBackFlag Then

                        sqlstr = "INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,Item_Type,Item_Unite,Item_Price,Item_Count,"
                        sqlstr &= "Item_Value,Item_State,PayFor_Type,PayFor_Value,Remarks,Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo)"
                        sqlstr &= " VALUES('" & SqlLiteral(Trim(m_strOrderNo)) & "'," & p_strBListNo & "," & p_strBListNo & ",'" & SqlLiteral(Trim(r_strRoomNo)) & "',GETDATE(),'" & SqlLiteral(Trim(main_ParamList.m_strUserName))
                        sqlstr &= "','S001','房费','FF','客房','份'," & Trim(fltScoreValue.ToString) & ",1," & Trim(fltScoreValue.ToString) & ",'自动','',0,'[" & SqlLiteral(Trim(r_strRoomNo)) & "],退房生成房费',0,0,0,0,1,0,0,0,0,'',0,'')"
                        ' Success sets the result but does not return, so the late-checkout block
                        ' below can still add its own line in the same call.
                        If RunCommSql(sqlstr, True, False, False) Then
                            AddRoomHafRoomScore = True
                        End If

                    End If
                End If
            End If
        End If

        ' The late-checkout charge is decided independently of the daily charge above.
        If main_ParamList.m_blnHalfDayAutoFlag Then
            Dim blnMorningFlag As Boolean = False   '早上半日房
            Dim blnNoonFlag As Boolean = False      '中午半日房
            Dim blnAfternoonFlag As Boolean = False '下午半日房
            Dim blnNightFlag As Boolean = False     '夜间房
            Dim r_datNowTime As Date

            ' A positive allowance moves the effective time earlier. For example, server 14:30
            ' with 2 allowed hours is matched against the windows as 12:30.
            If r_intRZDelayHour > 0 Then
                r_datNowTime = r_datServerTime.AddHours(-r_intRZDelayHour)
            Else
                r_datNowTime = r_datServerTime
            End If

            blnNoScoreBackFlag = True

            fltScoreValue = 0

            ' A check-in strictly inside the night window on the checkout date gets no
            ' late-checkout charge.
            If r_datSelectRoomTime > r_datStartNightTime And r_datSelectRoomTime < r_datEndNightTime Then
                blnNoScoreBackFlag = False
            End If
            ' DateDiff by hour counts hour boundaries crossed, not full 60-minute spans: 11:50 to
            ' 12:10 counts as 1. Fewer than 12 means no charge.
            Dim longTimeHour As Long = DateDiff(DateInterval.Hour, r_datSelectRoomTime, r_datNowTime)

            r_intRoomBill = longTimeHour
            If r_intRoomBill < 12 Then
                blnNoScoreBackFlag = False
            End If


            ' Any earlier nonzero 延时房费 line whose remark ends in 延时退房费 and whose OrigBListNo
            ' matches blocks another one. The filter does not include Order_No.
            sqlstr = "SELECT SUM(Item_Value)AS ItemValue FROM TR_Consume_List WHERE Item_Name='延时房费' AND Item_No='S005' AND Remarks LIKE '%延时退房费'"
            sqlstr &= " AND OrigBListNo=" & Trim(p_strBListNo)
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("ItemValue")) Then
                            If mds.Tables(0).Rows(0)("ItemValue") <> 0 Then
                                blnNoScoreBackFlag = False
                            End If
                        End If
                    End If
                End If
                mds.Clear()
            End If


            If blnNoScoreBackFlag Then
                ' The windows are tested in order and the first match wins. Each window excludes
                ' its start and includes its end.
                If r_datNowTime > r_datStartMorningTime And r_datNowTime <= r_datEndMorningTime Then
                    blnMorningFlag = True

                    ' A morning rate of 0 switches the morning window to per-hour billing;
                    ' otherwise the rate is a percentage of the room price.
                    If main_ParamList.m_fltHalfDayAddRateA = 0 Then

                        ' Example: window start 12:00 and effective time 13:40 give 100 minutes, 1
                        ' hour with 40 left. With a threshold of 30 that becomes 2 hours,
                        ' multiplied by Time_HourAdd.
                        Dim longTotalMinute As Long = DateDiff(DateInterval.Minute, r_datStartMorningTime, r_datNowTime)
                        Dim longMorningHour As Long = Int(longTotalMinute / 60)
                        longTotalMinute = longTotalMinute - longMorningHour * 60
                        Dim intNewHour As Long
                        If longTotalMinute > main_ParamList.m_intTimeRoomMinuteAsHour Then
                            intNewHour = longMorningHour + 1
                        Else
                            intNewHour = longMorningHour
                        End If


                        ' If no room-type row matches, the per-hour value keeps whatever was set
                        ' earlier (the global setting or the package lookup).
                        sqlstr = "SELECT Time_HourAdd FROM TR_Room_Type WHERE Room_Type='" & SqlLiteral(r_strRoomType)
                        sqlstr &= "' AND Chain_No='" & SqlLiteral(Trim(main_ParamList.m_strCurrentChainNo))
                        sqlstr &= "' AND Time_UseFlag=1"
                        If mds IsNot Nothing Then mds.Clear()
                        mds = GetDateSet(sqlstr, True, False)
                        If mds IsNot Nothing Then
                            If mds.Tables.Count > 0 Then
                                If mds.Tables(0).Rows.Count > 0 Then
                                    If Not IsDBNull(mds.Tables(0).Rows(0)("Time_HourAdd")) Then
                                        fltTimeRoomHourAddValue = Trim(mds.Tables(0).Rows(0)("Time_HourAdd"))
                                    End If
                                End If
                            End If
                            mds.Clear()
                        End If

                        fltScoreValue = Math.Round(intNewHour * fltTimeRoomHourAddValue, 0)
                    Else
                        ' The rate is a percentage: price 200 with rate 50 gives round(200 × 50 ×
                        ' 0.01) = 100.
                        fltScoreValue = Math.Round(r_fltRoomPrice * main_ParamList.m_fltHalfDayAddRateA * 0.01, 0)
                    End If
                ElseIf r_datNowTime > r_datStartNoonTime And r_datNowTime <= r_datEndNoonTime Then
                    blnNoonFlag = True
                    fltScoreValue = Math.Round(r_fltRoomPrice * main_ParamList.m_fltHalfDayAddRateB * 0.01, 0)
                ElseIf r_datNowTime > r_datStartAfternoonTime And r_datNowTime <= r_datEndAfternoonTime Then
                    blnAfternoonFlag = True
                    fltScoreValue = Math.Round(r_fltRoomPrice * main_ParamList.m_fltHalfDayAddRateC * 0.01, 0)
                ElseIf r_datNowTime > r_datEndAfternoonTime Then
                    blnNightFlag = True
                    fltScoreValue = r_fltRoomPrice
                ElseIf r_datNowTime < r_datNightCheckTime And longTimeHour > 22 Then
                    blnNightFlag = True
                    fltScoreValue = r_fltRoomPrice
                Else
                    blnNoScoreBackFlag = False
                End If
            End If


            ' The dialog shows the real server checkout time, not the delay-adjusted time used for
            ' the windows.
            If blnNoScoreBackFlag Then
                If main_ParamList.m_blnHalfDayShowMsg Then
                    Dim strInfoText As String
                    strInfoText = "请注意,当前服务器时间是:" & r_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
                    strInfoText = strInfoText & vbCrLf & vbCrLf & "---------------------------------------------------"
                    strInfoText = strInfoText & vbCrLf & "当前房号:" & r_strRoomNo & vbCrLf & vbCrLf & "日租房价:" & Trim(r_fltRoomPrice.ToString)
                    strInfoText = strInfoText & vbCrLf & vbCrLf & "登记时间:" & r_datSelectRoomTime.ToString("yyyy-MM-dd HH:mm") & vbCrLf & vbCrLf & "退房时间:" & r_datServerTime.ToString("yyyy-MM-dd HH:mm")
                    strInfoText = strInfoText & vbCrLf & vbCrLf & "允许延时:" & Trim(r_intRZDelayHour.ToString) & "小时" & vbCrLf & vbCrLf & "本次半日房费:" & Trim(fltScoreValue.ToString)
                    strInfoText = strInfoText & vbCrLf & "---------------------------------------------------"
                    strInfoText = strInfoText & vbCrLf & vbCrLf & "是否要加收延时退房费？"

                    If MsgBox(strInfoText, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "延时退房——提示") <> MsgBoxResult.Yes Then
                        blnNoScoreBackFlag = False
                    End If
                End If
            End If

            ' The percentage written into the remark is the charge relative to the price. For
            ' example, 100 on a price of 200 gives 50 and the remark "[room],50%延时退房费". A price of
            ' 0 gives 0, which avoids a division by zero.
            If blnNoScoreBackFlag Then
                Dim dblNewValue As Double

                If r_fltRoomPrice = 0 Then
                    dblNewValue = 0
                Else
                    dblNewValue = Math.Round(100 * fltScoreValue / r_fltRoomPrice, 0)
                End If

                sqlstr = "INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,Item_Type,Item_Unite,Item_Price,Item_Count,"
                sqlstr &= "Item_Value,Item_State,PayFor_Type,PayFor_Value,Remarks,Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo)"
                sqlstr &= " VALUES('" & SqlLiteral(Trim(m_strOrderNo)) & "'," & p_strBListNo & "," & p_strBListNo & ",'" & SqlLiteral(Trim(r_strRoomNo)) & "',GETDATE(),'" & SqlLiteral(Trim(main_ParamList.m_strUserName))
                ' The remark's 延时退房费 suffix is what the duplicate check before the windows matches
                ' on.
                sqlstr &= "','S005','延时房费','YSFF','客房','份'," & Trim(fltScoreValue.ToString) & ",1," & Trim(fltScoreValue.ToString) & ",'自动','',0,'[" & SqlLiteral(Trim(r_strRoomNo)) & "]," & Trim(dblNewValue.ToString) & "%延时退房费',0,0,0,0,1,0,0,0,0,'',0,'')"
                ' Return True only on a successful insert; a failed insert falls through.
                If RunCommSql(sqlstr, True, False, False) Then Return True
            End If
        End If

        ' Reaching here returns any True set earlier by the daily charge insert or the hourly
        ' delete.
        Exit Function
err_control:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Doubles single quotes so that a value can sit inside a single-quoted SQL literal, and turns
    ''' Nothing into an empty string. It is Shared and uses no form state.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal p_strValue As String) As String
        If p_strValue Is Nothing Then Return ""
        Return p_strValue.Replace("'", "''")
    End Function

End Class
