' Recomputes the room-state figures shown on the room view and pushes them to its labels.
' RefreshStateRoomCount runs three database queries in turn through the shared m_mds dataset:
' overall state counts from TR_RoomStateCountTJ, in-house room counts per customer category and
' per arrival/departure bucket, and booked/occupied/physical counts per room type. Per-type
' results go straight to the matching label through SetRoomTypeCountText, and a grand total goes
' to UctLableD0. The state and category counts are stored in form fields, and
' RefreshDisplayRoomCount copies them onto the labels. It is skipped when the refresh is an
' automatic one.
Imports DevComponents.DotNetBar
Imports System.ServiceModel
Imports System.Net.Sockets
Imports System.Linq
Imports Newtonsoft.Json

Partial Public Class frmRoomStateView
    Inherits DevComponents.DotNetBar.OfficeForm

    '这里只显示客房情况
    Private Sub RefreshStateRoomCount(Optional ByVal p_blnAutoFlag As Boolean = False)
        ' Any runtime error jumps to the handler at the end, which clears it and leaves the sub,
        ' so the remaining queries and label updates for that refresh are skipped.
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim strNowDate, strNext As String
        Dim datNext1 As Date
        Dim intRoomCount As Integer
        Dim intRowCount, i As Integer, strRoomType As String
        Dim intMyID, intNum As Integer
        Dim intType() As Integer
        Dim dblType() As Integer
        Dim strChainNo As String

        '房间类型及统计以下数量
        '在住
        '在住分为已住房和钟点房（已住房，那么肯定是过夜类的，没有续住的话一定是过了当天18点的）
        '空房
        '退房
        '维修
        '预订
        m_intRoomFreeCount = 0
        ' Every counter is zeroed before querying, so a failed query, an empty result or a NULL
        ' column shows 0 rather than the figure from the previous refresh.
        m_intRoomBookCount = 0
        m_intRoomSitedCount = 0
        m_intRoomTimeCount = 0
        m_intRoomDirtyCount = 0
        m_intRoomWeiXiuCount = 0
        m_intRoomSelfCount = 0
        m_intRoomLockCount = 0
        m_intRoomLongCount = 0
        m_intRoomSitedDiry = 0
        m_intRoomDirySum = 0
        '客人类别在住房统计
        For i = 0 To UBound(m_intCustomTypeRoomNum)
            m_intCustomTypeRoomNum(i) = 0
        Next
        ' Takes the local machine clock. The date strings below bound "today" as the half-open
        ' range from strNowDate to strNext, e.g. 2-day text "yyyy-MM-dd" for today and tomorrow.
        m_datServerTime = Now()
        strNowDate = m_datServerTime.ToString("yyyy-MM-dd")
        datNext1 = m_datServerTime.AddDays(1)
        strNext = datNext1.ToString("yyyy-MM-dd")
        ' Single quotes in the chain number are doubled so the value stays inside the SQL string
        ' literals it is concatenated into.
        strChainNo = Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        '这里提取目前的房态数据
        strSQL = "SELECT * FROM dbo.TR_RoomStateCountTJ('" & strChainNo & "')"
        ' m_mds is reused for all three queries and emptied before each new fetch and after each
        ' read.
        If Not m_mds Is Nothing Then m_mds.Clear()
        m_mds = GetDateSet(strSQL, False, True)
        If Not m_mds Is Nothing Then
            If m_mds.Tables.Count > 0 Then
                If m_mds.Tables(0).Rows.Count > 0 Then
                    ' The function is read as a single row. Each SRCount column fills one counter,
                    ' and a NULL column keeps the zero set above.
                    If Not IsDBNull(m_mds.Tables(0).Rows(0)("SRCount1")) Then m_intRoomFreeCount = CInt(m_mds.Tables(0).Rows(0)("SRCount1")) '空房
                    If Not IsDBNull(m_mds.Tables(0).Rows(0)("SRCount2")) Then m_intRoomBookCount = CInt(m_mds.Tables(0).Rows(0)("SRCount2")) '预订房
                    If Not IsDBNull(m_mds.Tables(0).Rows(0)("SRCount3")) Then m_intRoomSitedCount = CInt(m_mds.Tables(0).Rows(0)("SRCount3")) '已住房
                    If Not IsDBNull(m_mds.Tables(0).Rows(0)("SRCount4")) Then m_intRoomTimeCount = CInt(m_mds.Tables(0).Rows(0)("SRCount4")) '钟点房
                    If Not IsDBNull(m_mds.Tables(0).Rows(0)("SRCount5")) Then m_intRoomSelfCount = CInt(m_mds.Tables(0).Rows(0)("SRCount5")) '自用房
                    If Not IsDBNull(m_mds.Tables(0).Rows(0)("SRCount6")) Then m_intRoomDirtyCount = CInt(m_mds.Tables(0).Rows(0)("SRCount6")) '准退客房
                    If Not IsDBNull(m_mds.Tables(0).Rows(0)("SRCount7")) Then m_intRoomWeiXiuCount = CInt(m_mds.Tables(0).Rows(0)("SRCount7")) '维修房
                    If Not IsDBNull(m_mds.Tables(0).Rows(0)("SRCount8")) Then m_intRoomLockCount = CInt(m_mds.Tables(0).Rows(0)("SRCount8")) '锁房
                    If Not IsDBNull(m_mds.Tables(0).Rows(0)("SRCount9")) Then m_intRoomLongCount = CInt(m_mds.Tables(0).Rows(0)("SRCount9")) '长包房
                    If Not IsDBNull(m_mds.Tables(0).Rows(0)("SRCount10")) Then m_intRoomSitedDiry = CInt(m_mds.Tables(0).Rows(0)("SRCount10")) '已住房维持统计
                    If Not IsDBNull(m_mds.Tables(0).Rows(0)("SRCount11")) Then m_intRoomDirySum = CInt(m_mds.Tables(0).Rows(0)("SRCount11")) '房间维持总数
                End If
            End If
            m_mds.Clear()
        End If
        '客人类别在住房统计需要从预订单获取，这样可以统计出所有客人类别的信息
        strSQL = "SELECT 1 AS MyID,'散客'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b"
        strSQL = strSQL & " Where a.Order_No=b.Order_No And b.Chain_No='" & strChainNo & "' And b.Order_State<2 And a.Room_BillState=2 And b.Custom_Type='散客'"
        strSQL = strSQL & " UNION SELECT 2 AS MyID,'协议'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b "
        strSQL = strSQL & " Where a.Order_No=b.Order_No And b.Chain_No='" & strChainNo & "' And b.Order_State<2 And a.Room_BillState=2"
        strSQL = strSQL & " And ((b.Custom_Type='协议' OR b.Custom_Type='协议客户' OR b.Custom_Type='协议公司' OR b.Custom_Type='协议单位') OR (b.Custom_Type<>'携程' And b.Custom_Type<>'美团' And b.Custom_Type<>'飞猪' And b.Custom_Type<>'抖音' And LEN(b.Custom_No)>0))"
        strSQL = strSQL & " UNION SELECT 3 AS MyID,'会员'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b "
        strSQL = strSQL & " Where a.Order_No=b.Order_No And b.Chain_No='" & strChainNo & "' And b.Order_State<2 And a.Room_BillState=2 And ((b.Custom_Type='会员卡' OR b.Custom_Type='会员') OR LEN(b.Vip_SubNo)>0)"
        strSQL = strSQL & " UNION SELECT 4 AS MyID,'团队'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b "
        strSQL = strSQL & " Where a.Order_No=b.Order_No And b.Chain_No='" & strChainNo & "' And b.Order_State<2 And a.Room_BillState=2 And (b.Custom_Type='团队' OR b.Custom_Type='团体' OR b.Custom_Type='旅游团')"
        strSQL = strSQL & " UNION SELECT 5 AS MyID,'携程'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b "
        strSQL = strSQL & " Where a.Order_No=b.Order_No And b.Chain_No='" & strChainNo & "' And b.Order_State<2 And a.Room_BillState=2 And b.Custom_Type ='携程'"
        strSQL = strSQL & " UNION SELECT 6 AS MyID,'美团'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b "
        strSQL = strSQL & " Where a.Order_No=b.Order_No And b.Chain_No='" & strChainNo & "' And b.Order_State<2 And a.Room_BillState=2 And b.Custom_Type ='美团'"
        strSQL = strSQL & " UNION SELECT 7 AS MyID,'飞猪'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b "
        strSQL = strSQL & " Where a.Order_No=b.Order_No And b.Chain_No='" & strChainNo & "' And b.Order_State<2 And a.Room_BillState=2 And b.Custom_Type ='飞猪'"
        strSQL = strSQL & " UNION SELECT 8 AS MyID,'抖音'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b "
        strSQL = strSQL & " Where a.Order_No=b.Order_No And b.Chain_No='" & strChainNo & "' And b.Order_State<2 And a.Room_BillState=2 And b.Custom_Type ='抖音'"
        strSQL = strSQL & " UNION SELECT 13 AS MyID,'月租'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b "
        strSQL = strSQL & " Where a.Order_No=b.Order_No And b.Chain_No='" & strChainNo & "' And b.Order_State<2 And a.Room_BillState=2 And b.Custom_Type ='月租'"
        strSQL = strSQL & " UNION SELECT 14 AS MyID,'其他'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b "
        ' 其他 is whatever matches none of the named types and has empty Custom_No and Vip_SubNo.
        ' Rows where those columns are NULL fail the ='' test and are counted nowhere here.
        strSQL = strSQL & " Where a.Order_No=b.Order_No And b.Chain_No='" & strChainNo & "' And b.Order_State<2 And a.Room_BillState=2"
        strSQL = strSQL & " And (b.Custom_Type <>'散客' And b.Custom_Type <>'携程' And b.Custom_Type <>'美团' And b.Custom_Type <>'飞猪' And b.Custom_Type <>'抖音' And b.Custom_Type <>'月租')"
        strSQL = strSQL & " And (b.Custom_Type <>'协议' And b.Custom_Type <>'协议客户' And b.Custom_Type <>'协议公司' And b.Custom_Type <>'协议单位' And b.Custom_Type <>'会员卡' And b.Custom_Type <>'会员')"
        strSQL = strSQL & " And (b.Custom_Type <>'团队' And b.Custom_Type <>'团体' And b.Custom_Type <>'旅游团' And b.Custom_No='' And b.Vip_SubNo='')"
        '在店的房间状态统计，当日到店，当日离店，已入住且凌晨入住以及续住的房间列入“当日预抵”，已入住的房间且不列入到店和离店内的房间列入“昨日留店”
        '换一种思路统计,统计当日在店的/当日到店的/当日离店的/凌晨入住的/续住的房间(这些量和在住统计意义不大)
        strSQL = strSQL & " UNION SELECT 9 AS MyID,'当日到店'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b"
        strSQL = strSQL & " WHERE a.Order_No = b.Order_No And (b.Order_State = 0 Or b.Order_State = 1) And a.Room_BillState = 2"
        strSQL = strSQL & " And (a.SelectRoomTime>='" & strNowDate & "' AND a.SelectRoomTime<'" & strNext & "') AND b.Chain_No='" & strChainNo & "'"
        strSQL = strSQL & " UNION SELECT 10 AS MyID,'当日离店'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b"
        strSQL = strSQL & " WHERE a.Order_No = b.Order_No And (b.Order_State = 0 Or b.Order_State = 1) And a.Room_BillState = 2"
        ' Any Cancel_Date before tomorrow qualifies, so rooms whose departure time is already past
        ' still count as leaving today.
        strSQL = strSQL & " And a.Cancel_Date<'" & strNext & "' AND b.Chain_No='" & strChainNo & "'"
        strSQL = strSQL & " UNION SELECT 11 AS MyID,'凌晨入住'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b"
        strSQL = strSQL & " WHERE a.Order_No = b.Order_No And (b.Order_State = 0 Or b.Order_State = 1) And a.Room_BillState = 2"
        strSQL = strSQL & " And a.MorningIn>0 AND b.Chain_No='" & strChainNo & "'"
        strSQL = strSQL & " UNION SELECT 12 AS MyID,'续住'AS CustomType,COUNT(a.ListNo)AS RoomCount FROM TR_Order_Room_List a,TR_Order_Inform b"
        strSQL = strSQL & " WHERE a.Order_No = b.Order_No And (b.Order_State = 0 Or b.Order_State = 1) And a.Room_BillState = 2"
        strSQL = strSQL & " And a.AddNextFlag>0 AND b.Chain_No='" & strChainNo & "'"

        ' The category rows have distinct MyIDs, so UNION keeps one row per category.
        strSQL = strSQL & " ORDER BY MyID ASC"
        If Not m_mds Is Nothing Then m_mds.Clear()
        m_mds = GetDateSet(strSQL, False, True)
        If Not m_mds Is Nothing Then
            If m_mds.Tables.Count > 0 Then
                If m_mds.Tables(0).Rows.Count > 0 Then
                    intRoomCount = m_mds.Tables(0).Rows.Count
                    For i = 0 To intRoomCount - 1
                        If Not IsDBNull(m_mds.Tables(0).Rows(i)("MyID")) Then
                            intMyID = CInt(m_mds.Tables(0).Rows(i)("MyID"))
                        Else
                            intMyID = 0
                        End If
                        If Not IsDBNull(m_mds.Tables(0).Rows(i)("RoomCount")) Then
                            intNum = CInt(m_mds.Tables(0).Rows(i)("RoomCount"))
                        Else
                            intNum = 0
                        End If
                        ' IDs outside 1–14 are ignored, so m_intCustomTypeRoomNum must hold at
                        ' least 14 slots. For example, MyID 13 (月租) lands in index 12.
                        If intMyID > 0 And intMyID <= 14 Then m_intCustomTypeRoomNum(intMyID - 1) = intNum
                    Next
                End If
            End If
            m_mds.Clear()
        End If
        '现在才是真正的按房间类型统计状况
        ReDim intType(3)  '0预订，1在住，2物理房，3空房
        ' Running totals across all room types: 0 is booked, 1 is free and 2 is physical rooms.
        ReDim dblType(2)
        dblType(0) = 0
        dblType(1) = 0
        dblType(2) = 0
        ' The inner UNION yields up to three rows per room type, each filling one of BookCount,
        ' SitedCount or RoomCount with the others 0. The outer GROUP BY sums them into one row per
        ' type.
        strSQL = "SELECT t.Room_Type,SUM(BookCount)AS BookCount,SUM(SitedCount)AS SitedCount,SUM(RoomCount) AS RoomCount FROM ("
        '空房是房量减掉已住/预订的
        strSQL = strSQL & " SELECT b.Room_Type,SUM(b.Room_Count)AS BookCount,0 AS SitedCount,0 AS RoomCount FROM TR_Order_Inform a,TR_Book_RoomType b "
        strSQL = strSQL & " WHERE a.Order_No=b.Order_No AND a.Order_State=0 AND a.Chain_No='" & strChainNo & "' "
        ' A booking in state 0 counts for today if it covers the whole day or arrives today. It
        ' also counts if it arrived earlier and checks out today at 20:00 or later. A booking that
        ' arrived before today and checks out at 19:00 today is not counted.
        strSQL = strSQL & " And ((a.CheckInTime<='" & strNowDate & " 00:00' And a.CheckOutTime>='" & strNowDate & " 23:59:59') "
        strSQL = strSQL & " Or (a.CheckInTime>='" & strNowDate & " 00:00' And a.CheckInTime<='" & strNowDate & " 23:59:59' And a.CheckOutTime>='" & strNowDate & " 23:59:59') "
        strSQL = strSQL & " Or (a.CheckInTime<='" & strNowDate & " 00:00' And a.CheckOutTime>='" & strNowDate & " 20:00' And a.CheckOutTime<'" & strNowDate & " 23:59:59') "
        strSQL = strSQL & " Or (a.CheckInTime>='" & strNowDate & " 00:00' And a.CheckOutTime<'" & strNowDate & " 23:59:59')) "
        strSQL = strSQL & " GROUP BY b.Room_Type"
        strSQL = strSQL & " UNION SELECT b.Room_Type,0 AS BookCount,Count(b.Room_No)AS SitedCount,0 AS RoomCount FROM TR_Order_Inform a,TR_Order_Room_List b "
        strSQL = strSQL & " WHERE a.Order_No=b.Order_No AND a.Order_State=1 And b.Room_BillState=2 AND a.Chain_No='" & strChainNo & "' "
        strSQL = strSQL & " And ((b.SelectRoomTime<='" & strNowDate & " 00:00' And b.Cancel_Date>='" & strNowDate & " 23:59:59') "
        strSQL = strSQL & " Or (b.SelectRoomTime>='" & strNowDate & " 00:00' And b.SelectRoomTime<='" & strNowDate & " 23:59:59' And b.Cancel_Date>='" & strNowDate & " 23:59:59') "
        ' Occupied rooms use an 18:00 cut-off for same-day departures where bookings use 20:00. A
        ' room that checks out at 19:00 today counts as occupied but would not count as booked.
        strSQL = strSQL & " Or (b.SelectRoomTime<='" & strNowDate & " 00:00' And b.Cancel_Date>='" & strNowDate & " 18:00' And b.Cancel_Date<'" & strNowDate & " 23:59:59') "
        strSQL = strSQL & " Or (b.SelectRoomTime>='" & strNowDate & " 00:00' And b.Cancel_Date<'" & strNowDate & " 23:59:59')) "
        strSQL = strSQL & " GROUP BY b.Room_Type"
        ' Physical room count per type comes from TR_Room_Inform joined to its type list entry for
        ' this chain.
        strSQL = strSQL & " UNION SELECT b.Room_Type,0 AS BookCount,0 AS SitedCount,COUNT(a.ListNo)AS RoomCount FROM TR_Room_Inform a,TR_Room_Type b "
        strSQL = strSQL & " WHERE a.TypeListNo=b.ListNo And b.Chain_No='" & strChainNo & "' GROUP BY b.Room_Type"
        strSQL = strSQL & " ) t GROUP BY t.Room_Type ORDER BY t.Room_Type ASC"
        If Not m_mds Is Nothing Then m_mds.Clear()
        m_mds = GetDateSet(strSQL, False, True)
        If Not m_mds Is Nothing Then
            If m_mds.Tables.Count > 0 Then
                If m_mds.Tables(0).Rows.Count > 0 Then
                    intRowCount = m_mds.Tables(0).Rows.Count
                    For i = 0 To intRowCount - 1
                        If Not IsDBNull(m_mds.Tables(0).Rows(i)("Room_Type")) Then
                            strRoomType = Trim(CStr(m_mds.Tables(0).Rows(i)("Room_Type")))
                        Else
                            strRoomType = ""
                        End If
                        If Not IsDBNull(m_mds.Tables(0).Rows(i)("BookCount")) Then
                            intType(0) = CInt(m_mds.Tables(0).Rows(i)("BookCount"))
                        Else
                            intType(0) = 0
                        End If
                        If Not IsDBNull(m_mds.Tables(0).Rows(i)("SitedCount")) Then
                            intType(1) = CInt(m_mds.Tables(0).Rows(i)("SitedCount"))
                        Else
                            intType(1) = 0
                        End If
                        If Not IsDBNull(m_mds.Tables(0).Rows(i)("RoomCount")) Then
                            intType(2) = CInt(m_mds.Tables(0).Rows(i)("RoomCount"))
                        Else
                            intType(2) = 0
                        End If
                        ' Free rooms are physical minus booked minus occupied, with no floor at
                        ' zero. For 20 rooms, 3 booked and 12 occupied, this gives 5. With 15
                        ' booked and 8 occupied it gives -3.
                        intType(3) = intType(2) - intType(0) - intType(1)
                        ' strNext is reused as display text, which is possible only because every
                        ' query using tomorrow's date has already been built. The format is "free/
                        ' booked/ physical", e.g. "5/ 3/ 20".
                        strNext = Trim(intType(3).ToString) & "/ " & Trim(intType(0).ToString) & "/ " & Trim(intType(2).ToString)
                        Call SetRoomTypeCountText(strRoomType, strNext)
                        ' Totals are accumulated from the per-type values, so types with no
                        ' matching label still count toward the grand total.
                        dblType(0) = dblType(0) + intType(0) '预计
                        dblType(1) = dblType(1) + intType(3) '空房
                        dblType(2) = dblType(2) + intType(2) '物理房
                    Next
                End If
            End If
            m_mds.Clear()
        End If
        ' The grand total uses the same "free/ booked/ physical" layout as the per-type labels.
        strNext = Trim(dblType(1).ToString) & "/ " & Trim(dblType(0).ToString) & "/ " & Trim(dblType(2).ToString)
        UctLableD0.RefreshNumText(strNext)
        ' Automatic refreshes update only the per-type labels and the total. The state and
        ' category labels keep their previous values until a non-automatic call.
        If Not p_blnAutoFlag Then Call RefreshDisplayRoomCount()
        Exit Sub
' Errors are discarded without notice, so a failed refresh simply leaves some labels unchanged.
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub SetRoomTypeCountText(ByVal p_strTypeName As String, ByVal p_strNum As String)
        '这里重新匹配房间类型与位置的对应关系
        On Error GoTo ErrorHandler
        Dim intCount, i As Integer, uctTemp As uctLable

        ' The search starts at index 1, so control 0 of PanelType is never matched. Every other
        ' control is cast to uctLable and compared by m_strItemTag.
        intCount = PanelType.Controls.Count
        For i = 1 To intCount - 1
            uctTemp = CType(PanelType.Controls.Item(i), uctLable)
            ' Only the first label whose tag equals the room type is updated. A type with no
            ' matching label is silently skipped.
            If uctTemp.m_strItemTag = p_strTypeName Then
                uctTemp.RefreshNumText(p_strNum)
                Exit Sub
            End If
        Next i
        Exit Sub
' Any error, including a cast failure on a non-uctLable control, is cleared and the method returns
' without updating.
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Copies the counters filled by RefreshStateRoomCount onto the labels, so it is meaningful
    ''' only after that method has run. The A labels get the state counts, while the B and C labels
    ''' get category slots in MyID-1 order.
    ''' </summary>
    Private Sub RefreshDisplayRoomCount()
        On Error GoTo ErrorHandler
        '这个界面是显示具体房类信息的
        UctLableA1.RefreshNumText(Trim(m_intRoomFreeCount.ToString))
        UctLableA2.RefreshNumText(Trim(m_intRoomBookCount.ToString))
        UctLableA3.RefreshNumText(Trim(m_intRoomSitedCount + m_intRoomTimeCount.ToString))
        UctLableA4.RefreshNumText(Trim(m_intRoomTimeCount.ToString))
        UctLableA5.RefreshNumText(Trim(m_intRoomDirtyCount.ToString))
        UctLableA6.RefreshNumText(Trim(m_intRoomWeiXiuCount.ToString))
        UctLableA7.RefreshNumText(Trim(m_intRoomSelfCount.ToString))
        UctLableA8.RefreshNumText(Trim(m_intRoomLongCount.ToString))
        UctLableA9.RefreshNumText(Trim(m_intRoomLockCount.ToString))
        UctLableAA.RefreshNumText(Trim(m_intRoomSitedDiry.ToString))
        UctLableAB.RefreshNumText(Trim(m_intRoomDirySum.ToString))
        ' B1–B8 show MyID 1–8, from 散客 through 抖音.
        UctLableB1.RefreshNumText(Trim(m_intCustomTypeRoomNum(0).ToString))
        UctLableB2.RefreshNumText(Trim(m_intCustomTypeRoomNum(1).ToString))
        UctLableB3.RefreshNumText(Trim(m_intCustomTypeRoomNum(2).ToString))
        UctLableB4.RefreshNumText(Trim(m_intCustomTypeRoomNum(3).ToString))
        UctLableB5.RefreshNumText(Trim(m_intCustomTypeRoomNum(4).ToString))
        UctLableB6.RefreshNumText(Trim(m_intCustomTypeRoomNum(5).ToString))
        UctLableB7.RefreshNumText(Trim(m_intCustomTypeRoomNum(6).ToString))
        UctLableB8.RefreshNumText(Trim(m_intCustomTypeRoomNum(7).ToString))
        ' B9 and B0 show MyID 13 (月租) and 14 (其他), held at indices 12 and 13.
        UctLableB9.RefreshNumText(Trim(m_intCustomTypeRoomNum(12).ToString))
        UctLableB0.RefreshNumText(Trim(m_intCustomTypeRoomNum(13).ToString))
        ' C1–C4 show MyID 9–12: arrivals today, departures today, early-morning check-ins and
        ' extensions.
        UctLableC1.RefreshNumText(Trim(m_intCustomTypeRoomNum(8).ToString))
        UctLableC2.RefreshNumText(Trim(m_intCustomTypeRoomNum(9).ToString))
        UctLableC3.RefreshNumText(Trim(m_intCustomTypeRoomNum(10).ToString))
        UctLableC4.RefreshNumText(Trim(m_intCustomTypeRoomNum(11).ToString))

        '是否显示房类数量
        If Not main_ParamList.m_blnRoomViewShowRoomCount Then Exit Sub
        ' The captioned text labels are updated only when the room-count parameter is on.
        ' Otherwise they keep whatever text they already had.
        LabelT1.Text = "空房:" & Trim(m_intRoomFreeCount.ToString)
        LabelT2.Text = "预订房:" & Trim(m_intRoomBookCount.ToString)
        ' The in-house figure adds ordinary occupied rooms and hourly rooms, e.g. 30 occupied plus
        ' 4 hourly shows as 在住房:34.
        LabelT3.Text = "在住房:" & Trim((m_intRoomSitedCount + m_intRoomTimeCount).ToString)
        LabelT4.Text = "钟点房:" & Trim(m_intRoomTimeCount.ToString)
        LabelT5.Text = "退客房:" & Trim(m_intRoomDirtyCount.ToString)
        LabelT6.Text = "维修房:" & Trim(m_intRoomWeiXiuCount.ToString)
        LabelT8.Text = "锁房:" & Trim(m_intRoomLockCount.ToString)
        LabelT9.Text = "长包房:" & Trim(m_intRoomLongCount.ToString)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
End Class
