' Stand-in for the HotelGXIF database's functions and procedures of the report screens and a few
' front-desk jobs, as their callers use them: the department revenue summaries
' TR_HotelAllDepartTJ and TCP_HotelAllDepartTJ, the payments list TRFDZ_PayMentListTJ, the
' agreement-customer reports TR_CustomReceiveTJ and TR_CustomTJFX, the settled-bill sums
' TR_RoomSettllSum, the room-type occupancy TR_RoomTypeUsedTJ, TR_GetVIPTypeOfChain,
' TRF_AppGetChainFromUser, TR_GetRVSitedBillValue, the scalar TR_GetNightNoCheckState and the
' procedures TRS_BasicItemSaveDo, TRS_VIPSendCancelRoom, TRTS_VIPRoomPriceToPriceCode and
' TR_ClearAllTable.
' Front-desk charges are TR_Consume_List rows of the chain's orders (Item_Value a charge,
' PayFor_Value a payment); a department's bill posted to a room is a charge whose Item_Type is
' the department's name and 消费. Department POS bills are TCP_Bill_Inform (settled: BillState 2)
' with TCP_Bill_Item and TCP_Bill_PayFor; the other POS keeps GXIFM_CommPos_Bill with its items
' and GXIFM_CommPos_Reckon.
Imports System.Collections.Generic
Imports System.Data
Imports Mono.Data.Sqlite

Namespace GXIFServer

    ' TR_GetNightNoCheckState(chain,now): the hotel days whose night audit is due and not done
    ' (0 when it is up to date). The audit of hotel day D (TR_Night_Date.SystemDate) is due at the
    ' chain's audit time (Chain_Infor.NightCheckTime, default 04:00): on the day after D for a time
    ' before noon, on D itself for a later one.
    <SqliteFunction(Name:="TR_GetNightNoCheckState", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnGetNightNoCheckState
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim c As ProcCall = SqlProcedures.Current.NewCall("ChainNo,Now", args)
            Dim day As Object = c.Scalar("SELECT SystemDate FROM TR_Night_Date WHERE Chain_No=@ChainNo ORDER BY ListNo LIMIT 1")
            If day Is DBNull.Value Then Return 0
            Dim auditTime As New TimeSpan(4, 0, 0)
            Dim t As Object = c.Scalar("SELECT NightCheckTime FROM Chain_Infor WHERE Chain_No=@ChainNo LIMIT 1")
            If t IsNot DBNull.Value Then auditTime = SqlProcedures.DateOf(t).TimeOfDay
            Dim due As DateTime = SqlProcedures.DateOf(day).Date + auditTime
            If auditTime.TotalHours < 12 Then due = due.AddDays(1)
            Dim now As DateTime = SqlProcedures.DateOf(c.Arg("Now"))
            If now < due Then Return 0
            Return CInt(Math.Floor((now - due).TotalDays)) + 1
        End Function
    End Class

    Partial Friend Class SqlProcedures

        Private Sub RegisterTables()
            TableFunction("TR_HotelAllDepartTJ", "Start,End,ChainNo", Sub(c) HotelAllDepartTJ(c, True))
            TableFunction("TCP_HotelAllDepartTJ", "Start,End,ChainNo", Sub(c) HotelAllDepartTJ(c, False))
            TableFunction("TRFDZ_PayMentListTJ", "ChainNo,Start,End", AddressOf PayMentListTJ)
            TableFunction("TR_CustomReceiveTJ", "ChainNo,Start,End", AddressOf CustomReceiveTJ)
            TableFunction("TR_CustomTJFX", "ChainNo,Start,End", AddressOf CustomTJFX)
            TableFunction("TR_RoomSettllSum", "ChainNo,Start,End", AddressOf RoomSettllSum)
            TableFunction("TR_RoomTypeUsedTJ", "ChainNo,Start,End", AddressOf RoomTypeUsedTJ)
            TableFunction("TR_GetVIPTypeOfChain", "ChainNo", Sub(c) c.Returns("SELECT v.Type_Name" & c_strVIPTypesOfChain & " ORDER BY v.Type_Name"))
            TableFunction("TRF_AppGetChainFromUser", "UserNo", AddressOf AppGetChainFromUser)
            TableFunction("TR_GetRVSitedBillValue", "ChainNo", AddressOf GetRVSitedBillValue)
            Proc("TRS_BasicItemSaveDo", "ItemType,OldName,NewName,ChainNo", AddressOf BasicItemSaveDo)
            Proc("TRS_VIPSendCancelRoom", "UserName,BListNo,FromDesk,SendID", AddressOf VIPSendCancelRoom)
            Proc("TRTS_VIPRoomPriceToPriceCode", "ChainNo", AddressOf VIPRoomPriceToPriceCode)
            Proc("TR_ClearAllTable", "ChainNo,ClearType", AddressOf ClearAllTable)
        End Sub

        ' the period's ends as stored text
        Private Shared Sub WindowArgs(ByVal c As ProcCall)
            c.SetArg("Start", DateOf(c.Arg("Start")).ToString("yyyy-MM-dd HH:mm:ss"))
            c.SetArg("End", DateOf(c.Arg("End")).ToString("yyyy-MM-dd HH:mm:ss"))
        End Sub

        ' the orders of the chain
        Private Const c_strChainOrders As String = "SELECT Order_No FROM TR_Order_Inform WHERE Chain_No=@ChainNo"

        ' TR_HotelAllDepartTJ / TCP_HotelAllDepartTJ(start,end,chain): MRID, APPID (the part of the
        ' hotel), ItemName, SumVal for the period start (included) to end (not included). MRID 1:
        ' the front desk's charges by Item_Type; MRID 2: the settled bills of the departments'
        ' POS (TCP) by department and item type. The full version (TR_) adds MRID 3, the other POS
        ' (GXIFM_CommPos) by department and item type.
        Private Shared Sub HotelAllDepartTJ(ByVal c As ProcCall, ByVal p_all As Boolean)
            WindowArgs(c)
            Dim sql As String = "SELECT 1 AS MRID,'前台' AS APPID,ifnull(k.Item_Type,'') AS ItemName,round(SUM(k.Item_Value),2) AS SumVal FROM TR_Consume_List k" &
                " WHERE k.Order_No IN (" & c_strChainOrders & ") AND ifnull(k.Item_Value,0)<>0 AND k.TradeTime>=@Start AND k.TradeTime<@End GROUP BY ifnull(k.Item_Type,'')" &
                " UNION ALL SELECT 2,d.DepartName,ifnull(b.ItemType,''),round(SUM(b.ItemValue),2) FROM TCP_Bill_Inform a,TCP_Bill_Item b,TCP_Depart_Inform d" &
                " WHERE b.Bill_No=a.Bill_No AND a.DListNo=d.ListNo AND a.BillState=2 AND d.Chain_No=@ChainNo AND a.ReckonTime>=@Start AND a.ReckonTime<@End GROUP BY d.DepartName,ifnull(b.ItemType,'')"
            If p_all Then
                sql &= " UNION ALL SELECT 3,a.DepartName,ifnull(b.Item_Type,''),round(SUM(ifnull(b.Item_Count,0)*ifnull(b.Item_Price,0)*ifnull(b.Item_Rate,100)*0.01),2) FROM GXIFM_CommPos_Bill a,GXIFM_CommPos_Bill_Item b" &
                    " WHERE b.Bill_No=a.Bill_No AND a.Chain_No=@ChainNo AND a.ReckonTime>=@Start AND a.ReckonTime<@End GROUP BY a.DepartName,ifnull(b.Item_Type,'')"
            End If
            c.Returns(sql)
        End Sub

        ' The payments list's column of a way of payment: 1 cash, 2 company transfer, 3 bank card,
        ' 4 WeChat/Alipay, 5 internal transfer, 7 waiting to be transferred, 6 any other.
        Private Shared Function PayColumn(ByVal p_col As String) As String
            Dim t As String = "ifnull(" & p_col & ",'')"
            Return "CASE WHEN " & t & "='现金' THEN 1 WHEN " & t & " LIKE '%内部%' THEN 5 WHEN " & t & " LIKE '%待%' THEN 7" &
                " WHEN " & t & " LIKE '%微信%' OR " & t & " LIKE '%支付宝%' OR " & t & " LIKE '%扫码%' THEN 4" &
                " WHEN " & t & " LIKE '%对公%' OR " & t & " LIKE '%转账%' OR " & t & " LIKE '%支票%' THEN 2" &
                " WHEN " & t & " LIKE '%银行%' OR " & t & " LIKE '%刷卡%' OR " & t & " LIKE '%信用卡%' OR " & t & " LIKE '%银联%' OR " & t & " LIKE '%POS%' THEN 3 ELSE 6 END"
        End Function

        ' TRFDZ_PayMentListTJ(chain,start,end): the money taken in the period (start included, end
        ' not), a row for each source, SumPay1..7 by way of payment. MyRID 1 the front desk's
        ' payments, 2 the agreement customers' repayments (gifts left out), 3 the members'
        ' top-ups, 4 each department's POS bills, 5 each department of the other POS. Payments on
        ' account (挂账), by member card (paid for at top-up) and posted to a room's bill (房账)
        ' are no money taken and are left out.
        Private Shared Sub PayMentListTJ(ByVal c As ProcCall)
            WindowArgs(c)
            Const notTaken As String = " NOT IN ('挂账','会员卡') AND "
            Dim src As String =
                "SELECT 1 AS MyRID,'前台收款' AS ItemName," & PayColumn("k.PayFor_Type") & " AS Col,k.PayFor_Value AS Val FROM TR_Consume_List k WHERE k.Order_No IN (" & c_strChainOrders & ")" &
                " AND ifnull(k.PayFor_Value,0)<>0 AND ifnull(k.PayFor_Type,'')" & notTaken & "k.TradeTime>=@Start AND k.TradeTime<@End" &
                " UNION ALL SELECT 2,'协议单位回款'," & PayColumn("d.PayForType") & ",d.PayForValue FROM TR_Custom_Dubt_List d WHERE d.Chain_No=@ChainNo AND ifnull(d.PayForValue,0)<>0" &
                " AND ifnull(d.FreeFlag,0)=0 AND ifnull(d.PayForType,'')" & notTaken & "d.TradeTime>=@Start AND d.TradeTime<@End" &
                " UNION ALL SELECT 3,'会员充值'," & PayColumn("v.PayMent_Type") & ",v.PayFor_Val FROM VIP_Consume_List v WHERE v.Chain_No=@ChainNo AND ifnull(v.PayFor_Val,0)<>0" &
                " AND ifnull(v.PayMent_Type,'')" & notTaken & "v.Trade_Date>=@Start AND v.Trade_Date<@End" &
                " UNION ALL SELECT 4,e.DepartName," & PayColumn("p.PayForType") & ",p.PayForVal FROM TCP_Bill_Inform a,TCP_Bill_PayFor p,TCP_Depart_Inform e WHERE p.Bill_No=a.Bill_No AND a.DListNo=e.ListNo" &
                " AND a.BillState=2 AND e.Chain_No=@ChainNo AND ifnull(p.PayForVal,0)<>0 AND ifnull(p.PayForType,'')" & notTaken & "ifnull(p.PayForType,'') NOT LIKE '%房账%' AND a.ReckonTime>=@Start AND a.ReckonTime<@End" &
                " UNION ALL SELECT 5,a.DepartName," & PayColumn("r.PayForType") & ",r.PayForVal FROM GXIFM_CommPos_Bill a,GXIFM_CommPos_Reckon r WHERE r.Bill_No=a.Bill_No AND a.Chain_No=@ChainNo" &
                " AND ifnull(r.PayForVal,0)<>0 AND ifnull(r.PayForType,'')" & notTaken & "ifnull(r.PayForType,'') NOT LIKE '%房账%' AND a.ReckonTime>=@Start AND a.ReckonTime<@End"
            Dim sums As New List(Of String)
            For i As Integer = 1 To 7
                sums.Add("round(SUM(CASE WHEN t.Col=" & i & " THEN t.Val ELSE 0 END),2) AS SumPay" & i)
            Next
            c.Returns("SELECT t.MyRID,t.ItemName," & String.Join(",", sums) & " FROM (" & src & ") t GROUP BY t.MyRID,t.ItemName ORDER BY t.MyRID,t.ItemName")
        End Sub

        ' TR_CustomReceiveTJ(chain,start,end): each agreement customer of the chain with its
        ' account (TR_Custom_Dubt_List): SumALL owed before the period, SumValue put on account in
        ' the period, SumPayFor repaid in it, SumSendVal given (FreeFlag 1) in it.
        Private Shared Sub CustomReceiveTJ(ByVal c As ProcCall)
            WindowArgs(c)
            Const lines As String = " FROM TR_Custom_Dubt_List d WHERE d.CustomListNo=c.ListNo"
            Const inPeriod As String = " AND d.TradeTime>=@Start AND d.TradeTime<=@End"
            c.Returns("SELECT c.ListNo,c.CustomNo,c.CustomName,c.CustomSpell,c.CustomType,c.CustomState,c.LinkMan,c.LinkTelNo," &
                      "round(ifnull((SELECT SUM(ifnull(d.ScoreValue,0)-ifnull(d.PayForValue,0))" & lines & " AND d.TradeTime<@Start),0),2) AS SumALL," &
                      "round(ifnull((SELECT SUM(d.ScoreValue)" & lines & inPeriod & "),0),2) AS SumValue," &
                      "round(ifnull((SELECT SUM(d.PayForValue)" & lines & inPeriod & " AND ifnull(d.FreeFlag,0)=0),0),2) AS SumPayFor," &
                      "round(ifnull((SELECT SUM(d.PayForValue)" & lines & inPeriod & " AND ifnull(d.FreeFlag,0)=1),0),2) AS SumSendVal" &
                      " FROM TR_Custom_Inform c WHERE c.Chain_No=@ChainNo")
        End Sub

        ' the kind of charge k: bar (minibar), tel, meet, meal, sn (sauna), room, other
        Private Const c_strChargeKind As String = "CASE WHEN ifnull(k.RoomBar,0)=1 THEN 'bar' WHEN k.Item_Name LIKE '%电话%' THEN 'tel'" &
            " WHEN k.Item_Type LIKE '%会议%' OR k.Item_Name LIKE '%会议%' THEN 'meet' WHEN k.Item_Type LIKE '%餐%' THEN 'meal'" &
            " WHEN k.Item_Type LIKE '%桑拿%' OR k.Item_Type LIKE '%洗浴%' THEN 'sn' WHEN k.Item_Type='客房' THEN 'room' ELSE 'other' END"

        ' TR_CustomTJFX(chain,start,end): a row for each agreement customer of the chain (CustomNo):
        ' InCount the orders of it with rooms that came in in the period, RoomCount those rooms,
        ' and its orders' charges made in the period by kind.
        Private Shared Sub CustomTJFX(ByVal c As ProcCall)
            WindowArgs(c)
            Const orders As String = " FROM TR_Order_Inform o,TR_Order_Room_List l WHERE o.Order_No=l.Order_No AND o.Chain_No=@ChainNo AND o.Custom_No=c.CustomNo" &
                " AND l.Room_BillState IN (2,3) AND l.SelectRoomTime>=@Start AND l.SelectRoomTime<=@End"
            Dim sql As String = "SELECT c.CustomNo,(SELECT COUNT(DISTINCT o.Order_No)" & orders & ") AS InCount,(SELECT COUNT(*)" & orders & ") AS RoomCount"
            For Each kv As String() In {New String() {"SumRoomScore", "room"}, New String() {"SumMeetScore", "meet"}, New String() {"SumTelScore", "tel"}, New String() {"SumRoomBar", "bar"},
                                        New String() {"SumOtherScore", "other"}, New String() {"SumMealScore", "meal"}, New String() {"SumSnScore", "sn"}}
                sql &= ",round(ifnull((SELECT SUM(k.Item_Value) FROM TR_Consume_List k,TR_Order_Inform o WHERE k.Order_No=o.Order_No AND o.Chain_No=@ChainNo AND o.Custom_No=c.CustomNo" &
                       " AND k.TradeTime>=@Start AND k.TradeTime<=@End AND ifnull(k.Item_Value,0)<>0 AND (" & c_strChargeKind & ")='" & kv(1) & "'),0),2) AS " & kv(0)
            Next
            c.Returns(sql & " FROM TR_Custom_Inform c WHERE c.Chain_No=@ChainNo AND ifnull(c.CustomNo,'')<>''")
        End Sub

        ' TR_RoomSettllSum(chain,start,end): a row for each order of the chain settled in the
        ' period: TradeTime and TradeUser the settling (ReckonTime, ReckonMan), Item_Name 结账, and
        ' its charges: SumRoomVal room, SumBarVal minibar, SumTelVal telephone, SumOtherVal the rest.
        Private Shared Sub RoomSettllSum(ByVal c As ProcCall)
            WindowArgs(c)
            Dim kind As String = "(CASE WHEN ifnull(k.RoomBar,0)=1 THEN 'bar' WHEN k.Item_Name LIKE '%电话%' THEN 'tel' WHEN k.Item_Type='客房' THEN 'room' ELSE 'other' END)"
            Dim sql As String = "SELECT o.Order_No,o.Custom_Name,o.Custom_Type,o.ReckonTime AS TradeTime,'结账' AS Item_Name,o.ReckonMan AS TradeUser"
            For Each kv As String() In {New String() {"SumRoomVal", "room"}, New String() {"SumBarVal", "bar"}, New String() {"SumTelVal", "tel"}, New String() {"SumOtherVal", "other"}}
                sql &= ",round(ifnull((SELECT SUM(k.Item_Value) FROM TR_Consume_List k WHERE k.Order_No=o.Order_No AND ifnull(k.Item_Value,0)<>0 AND " & kind & "='" & kv(1) & "'),0),2) AS " & kv(0)
            Next
            c.Returns(sql & " FROM TR_Order_Inform o WHERE o.Chain_No=@ChainNo AND o.Order_State=3 AND o.ReckonTime>=@Start AND o.ReckonTime<=@End")
        End Sub

        ' TR_RoomTypeUsedTJ(chain,start,end): for each room type of the chain, RoomCount the rooms
        ' taken in the period: the rooms in house that stay into it, and the bookings that overlap
        ' it: for each booking and type the larger of the rooms booked (TR_Book_RoomType) and the
        ' rooms it has been given.
        Private Shared Sub RoomTypeUsedTJ(ByVal c As ProcCall)
            WindowArgs(c)
            Dim used As New Dictionary(Of String, Integer)
            For Each r As DataRow In c.Rows("SELECT Room_Type FROM TR_Room_Type WHERE Chain_No=@ChainNo GROUP BY Room_Type").Rows
                used(Convert.ToString(r(0)).Trim()) = 0
            Next
            Dim add As Action(Of Object, Integer) = Sub(p_type, p_count)
                                                          Dim t As String = Convert.ToString(p_type).Trim()
                                                          If t = "" Then Return
                                                          If Not used.ContainsKey(t) Then used(t) = 0
                                                          used(t) += p_count
                                                      End Sub
            For Each r As DataRow In c.Rows("SELECT l.Room_Type,COUNT(DISTINCT l.Room_No) FROM TR_Order_Room_List l,TR_Order_Inform o WHERE l.Order_No=o.Order_No AND o.Chain_No=@ChainNo" &
                                            " AND o.Order_State IN (0,1) AND l.Room_BillState=2 AND l.SelectRoomTime<@End AND ifnull(l.Cancel_Date,'9999-12-31')>@Start GROUP BY l.Room_Type").Rows
                add(r(0), CInt(Number(r(1))))
            Next
            For Each r As DataRow In c.Rows("SELECT t.Room_Type,SUM(t.Booked),SUM(t.Given) FROM (" &
                    "SELECT o.Order_No,b.Room_Type,SUM(ifnull(b.Room_Count,0)) AS Booked,0 AS Given FROM TR_Book_RoomType b,TR_Order_Inform o WHERE b.Order_No=o.Order_No AND o.Chain_No=@ChainNo" &
                    " AND o.Order_State=0 AND o.CheckInTime<@End AND ifnull(o.CheckOutTime,'9999-12-31')>@Start GROUP BY o.Order_No,b.Room_Type" &
                    " UNION ALL SELECT o.Order_No,l.Room_Type,0,COUNT(*) FROM TR_Order_Room_List l,TR_Order_Inform o WHERE l.Order_No=o.Order_No AND o.Chain_No=@ChainNo" &
                    " AND o.Order_State IN (0,1) AND l.Room_BillState IN (0,1) AND ifnull(l.Into_Date,l.SelectRoomTime)<@End AND ifnull(l.Cancel_Date,'9999-12-31')>@Start GROUP BY o.Order_No,l.Room_Type" &
                    ") t GROUP BY t.Order_No,t.Room_Type").Rows
                add(r(0), CInt(Math.Max(Number(r(1)), Number(r(2)))))
            Next
            Dim dt As New DataTable("Table")
            dt.Columns.Add("Room_Type", GetType(String))
            dt.Columns.Add("RoomCount", GetType(Integer))
            For Each kv As KeyValuePair(Of String, Integer) In used
                dt.Rows.Add(kv.Key, kv.Value)
            Next
            c.Result.Tables.Add(dt)
        End Sub

        ' the member types open to the chain: those tied to no chain in VIP_Type_List, and those
        ' with a row for the chain
        Private Const c_strVIPTypesOfChain As String = " FROM VIP_Type v WHERE NOT EXISTS(SELECT 1 FROM VIP_Type_List l WHERE l.Type_Name=v.Type_Name AND ifnull(l.Chain_No,'')<>'')" &
            " OR EXISTS(SELECT 1 FROM VIP_Type_List l WHERE l.Type_Name=v.Type_Name AND l.Chain_No=@ChainNo)"

        ' TRF_AppGetChainFromUser(user): Chain_No, Chain_Name of the hotels the user may work in:
        ' the group's own hotel and those of its User_Group_Chain rows (an empty Chain_No there
        ' stands for all).
        Private Shared Sub AppGetChainFromUser(ByVal c As ProcCall)
            c.Returns("SELECT h.Chain_No,h.Chain_Name FROM Chain_Infor h WHERE EXISTS(SELECT 1 FROM User_QuanXian u LEFT JOIN User_Group g ON g.Group_No=u.Group_No WHERE u.Use_No=@UserNo" &
                      " AND (g.Chain_No=h.Chain_No OR EXISTS(SELECT 1 FROM User_Group_Chain x WHERE x.Group_No=u.Group_No AND (x.Chain_No=h.Chain_No OR ifnull(x.Chain_No,'')=''))))" &
                      " ORDER BY h.Chain_No")
        End Sub

        ' TR_GetRVSitedBillValue(chain): each order of the chain in house (or booked with rooms
        ' taken) with what the whole order has paid (PayForValB), been charged (ScoreValB) and
        ' holds in open pre-authorisations (CreditValB).
        Private Shared Sub GetRVSitedBillValue(ByVal c As ProcCall)
            c.Returns("SELECT o.Order_No,round(ifnull((SELECT SUM(k.PayFor_Value) FROM TR_Consume_List k WHERE k.Order_No=o.Order_No),0),2) AS PayForValB," &
                      "round(ifnull((SELECT SUM(k.Item_Value) FROM TR_Consume_List k WHERE k.Order_No=o.Order_No),0),2) AS ScoreValB," &
                      "round(ifnull((SELECT SUM(p.CreditVal) FROM TR_RoomCreditPre_List p WHERE p.OrderNo=o.Order_No AND ifnull(p.StateFlag,0)=0),0),2) AS CreditValB" &
                      " FROM TR_Order_Inform o WHERE o.Chain_No=@ChainNo AND o.Order_State IN (0,1) AND o.SelRoomState=1")
        End Sub

        ' TRS_BasicItemSaveDo type,old,new,chain: a basic item renamed (TR_Basic_Item); the chain's
        ' records that carry the old name take the new one. Types whose name is kept nowhere else
        ' change nothing more.
        Private Shared Sub BasicItemSaveDo(ByVal c As ProcCall)
            If c.Str("OldName") = "" OrElse c.Str("NewName") = "" OrElse c.Str("OldName") = c.Str("NewName") Then Return
            c.SetArg("OldName", c.Str("OldName"))
            c.SetArg("NewName", c.Str("NewName"))
            Const orderOfChain As String = " AND Order_No IN (" & c_strChainOrders & ")"
            Dim targets As New List(Of String())
            Select Case c.Str("ItemType")
                Case "客源类型"
                    targets.Add({"TR_Order_Inform", "Custom_Type", " AND Chain_No=@ChainNo"})
                    targets.Add({"TR_Custom_Inform", "CustomType", " AND Chain_No=@ChainNo"})
                    targets.Add({"TR_Room_Rate_List", "CustomType", " AND Chain_No=@ChainNo"})
                Case "付款方式"
                    targets.Add({"TR_Consume_List", "PayFor_Type", orderOfChain})
                    targets.Add({"TR_Custom_Dubt_List", "PayForType", " AND Chain_No=@ChainNo"})
                Case "营销员"
                    targets.Add({"TR_Order_Inform", "SalerName", " AND Chain_No=@ChainNo"})
                    targets.Add({"TR_Custom_Inform", "AgreeSaler", " AND Chain_No=@ChainNo"})
                Case "预订方式"
                    targets.Add({"TR_Order_Inform", "Book_Type", " AND Chain_No=@ChainNo"})
                Case "客源渠道"
                    targets.Add({"TR_Order_Inform", "Custom_Source", " AND Chain_No=@ChainNo"})
                Case "协议类型"
                    targets.Add({"TR_Custom_Inform", "AgreeType", " AND Chain_No=@ChainNo"})
                Case "证件类型"
                    targets.Add({"TR_Order_Room_List", "Man_IDType", orderOfChain})
                Case "国籍"
                    targets.Add({"TR_Order_Room_List", "Man_Nationality", orderOfChain})
                Case "民族"
                    targets.Add({"TR_Order_Room_List", "Man_Nation", orderOfChain})
            End Select
            For Each t As String() In targets
                c.Run("UPDATE " & t(0) & " SET " & t(1) & "=@NewName WHERE " & t(1) & "=@OldName" & t(2))
            Next
        End Sub

        ' TRS_VIPSendCancelRoom user,roomline,1,type: the front desk sends a request for the room
        ' in house (type 0 check the room, 1 clean it, 2 room service) to TR_RoomCancelList; a
        ' request of that type not yet seen is sent again (SendCount+1).
        Private Shared Sub VIPSendCancelRoom(ByVal c As ProcCall)
            Dim room As Object = c.Scalar("SELECT Room_No FROM TR_Order_Room_List WHERE ListNo=@BListNo AND Room_BillState=2")
            If room Is DBNull.Value Then Throw New InvalidOperationException("room line " & c.Str("BListNo") & " is not in house")
            c.SetArg("RoomNo", room)
            c.SetArg("SendID", CInt(c.Num("SendID")))
            If c.Run("UPDATE TR_RoomCancelList SET SendTime=datetime('now','localtime'),SendCount=ifnull(SendCount,0)+1,SubNo=@UserName" &
                     " WHERE BListNo=@BListNo AND ifnull(ViewFlag,0)=0 AND ifnull(SendID,'0')=CAST(@SendID AS TEXT)") > 0 Then Return
            c.Run("INSERT INTO TR_RoomCancelList(RoomNo,BListNo,ViewFlag,SubNo,TradeTime,SendTime,SendCount,SendID)" &
                  " VALUES(@RoomNo,@BListNo,0,@UserName,datetime('now','localtime'),datetime('now','localtime'),1,@SendID)")
        End Sub

        ' TRTS_VIPRoomPriceToPriceCode chain: each member type open to the chain whose room prices
        ' are kept in VIP_Type_List for the chain (Modul_Name a room type of the chain) becomes a
        ' price code of its own name in TR_Room_Rate_List (one of that name is replaced), and the
        ' type's T6房价代码 row for the chain points to it.
        Private Shared Sub VIPRoomPriceToPriceCode(ByVal c As ProcCall)
            Dim types As DataTable = c.Rows("SELECT v.Type_Name" & c_strVIPTypesOfChain)
            For Each r As DataRow In types.Rows
                c.SetArg("TypeName", r(0))
                Const prices As String = " FROM VIP_Type_List l WHERE l.Type_Name=@TypeName AND l.Chain_No=@ChainNo AND l.Modul_Name IN (SELECT Room_Type FROM TR_Room_Type WHERE Chain_No=@ChainNo)"
                If Number(c.Scalar("SELECT COUNT(*)" & prices)) = 0 Then Continue For
                c.Run("DELETE FROM TR_Room_Rate_List WHERE Chain_No=@ChainNo AND RateName=@TypeName")
                c.Run("INSERT INTO TR_Room_Rate_List(Room_Type,RatePrice,Chain_No,RateName,NoShow,Remarks,CustomType,DelayRZ,DelayZD,RateValue)" &
                      " SELECT l.Modul_Name,MAX(ifnull(l.Modul_Price,0)),@ChainNo,@TypeName,0,'会员类型房价','会员',MAX(ifnull(l.Modul_DelayRZTime,0)),MAX(ifnull(l.Modul_DelayZDTime,0)),1" &
                      prices & " GROUP BY l.Modul_Name ORDER BY MIN(l.List_No)")
                If c.Run("UPDATE VIP_Type_List SET RateName=@TypeName WHERE Type_Name=@TypeName AND Chain_No=@ChainNo AND Modul_Name='T6房价代码'") = 0 Then
                    c.Run("INSERT INTO VIP_Type_List(Type_Name,Modul_Name,Modul_Type,Modul_Price,Modul_Rebate,Modul_DelayRZTime,Modul_DelayZDTime,Chain_No,Modul_PriceTop,Modul_RateType,Modul_PriceZD,WXPrice,RateName)" &
                          " VALUES(@TypeName,'T6房价代码',0,0,0,0,0,@ChainNo,0,0,0,0,@TypeName)")
                End If
            Next
        End Sub

        ' TR_ClearAllTable chain,0: all the business data of the one hotel (chain) goes, as the
        ' caller's question says (清空本分店的所有营业数据): its orders with their rooms, charges,
        ' prices, bookings and the lists kept about them, its agreement customers' account lines,
        ' the night audit's logs and saved reports, the departments' POS bills, messages and
        ' requests. Its settings, rooms, room types, rates, items, users, customers, members,
        ' stock and the operation log stay; the rooms taken by orders become vacant and the
        ' customers' totals owed go to 0. Any other clear type than 0 is refused.
        Private Shared Sub ClearAllTable(ByVal c As ProcCall)
            If c.Str("ChainNo") = "" Then Throw New InvalidOperationException("no hotel given")
            If c.Num("ClearType") <> 0 Then Throw New InvalidOperationException("clear type " & c.Str("ClearType") & " is not known")
            Const orders As String = " IN (" & c_strChainOrders & ")"
            Const lines As String = " IN (SELECT l.ListNo FROM TR_Order_Room_List l,TR_Order_Inform o WHERE l.Order_No=o.Order_No AND o.Chain_No=@ChainNo)"
            Const tcpBills As String = " IN (SELECT a.Bill_No FROM TCP_Bill_Inform a WHERE a.Chain_No=@ChainNo OR a.DListNo IN (SELECT ListNo FROM TCP_Depart_Inform WHERE Chain_No=@ChainNo))"
            Const posBills As String = " IN (SELECT Bill_No FROM GXIFM_CommPos_Bill WHERE Chain_No=@ChainNo)"
            Const snBills As String = " IN (SELECT Bill_No FROM GXIFM_Sn_Bill WHERE Chain_No=@ChainNo)"
            c.Run("UPDATE TR_Room_Inform SET Room_State=0 WHERE Room_State IN (1,2,3) AND TypeListNo IN (SELECT ListNo FROM TR_Room_Type WHERE Chain_No=@ChainNo)")
            c.Run("UPDATE TR_Custom_Inform SET HangSumAll=0,ScoreSumAll=0 WHERE Chain_No=@ChainNo")
            ' the rows kept about the orders' room lines, then about the orders, then the orders
            For Each t As String In {"TR_Order_RoomPrice_List", "TR_RoomCancelList"}
                c.Run("DELETE FROM " & t & " WHERE BListNo" & lines)
            Next
            For Each t As String In {"TR_Consume_List", "TR_Book_RoomType", "TR_Order_Book_TakeIn", "TR_ReckonBack_List", "TR_Strike_List", "TR_Agency_RoomList"}
                c.Run("DELETE FROM " & t & " WHERE Order_No" & orders)
            Next
            c.Run("DELETE FROM TR_Order_Room_List WHERE Order_No" & orders)
            c.Run("DELETE FROM TR_Order_Inform WHERE Chain_No=@ChainNo")
            For Each t As String In {"TCP_Bill_Item", "TCP_Bill_PayFor", "TCP_Item_Delete_List", "TCP_Item_Free_List"}
                c.Run("DELETE FROM " & t & " WHERE Bill_No" & tcpBills)
            Next
            c.Run("DELETE FROM TCP_Bill_Inform WHERE Bill_No" & tcpBills)
            For Each t As String In {"GXIFM_CommPos_Bill_Item", "GXIFM_CommPos_Reckon"}
                c.Run("DELETE FROM " & t & " WHERE Bill_No" & posBills)
            Next
            For Each t As String In {"GXIFM_Sn_Bill_Item", "GXIFM_Sn_Reckon"}
                c.Run("DELETE FROM " & t & " WHERE Bill_No" & snBills)
            Next
            For Each t As String In {"TR_Custom_Dubt_List", "TR_Night_Check_List", "TR_Night_Rent_List", "TR_RepHotelCustomSource", "TR_Rephoteldaylist", "TR_RepHotelDayReport",
                                     "TR_RepNightSitedList", "TR_Room_BreakFast_List", "TR_Room_Parking_List", "TR_RoomCancelOkList", "TR_RoomChange_List", "TR_RoomCreditPre_List",
                                     "TR_RoomInvoice_List", "TR_RoomPrice_List", "TR_Room_MadeLock_List", "TR_LendOut_List", "TR_Message_List", "TR_PayOther_List", "TR_PayUp_List",
                                     "TR_CashOut_List", "TR_Consume_TransList", "TR_Room_State_List", "TR_Goods_Check", "TR_Lost_List", "TCP_ReckonBack_List",
                                     "GXIFM_CommPos_Bill", "GXIFM_CommPos_ReckonBack", "GXIFM_Sn_Bill", "GXIFM_Sn_ReckonBack", "GXIFM_Meal_Bill"}
                c.Run("DELETE FROM " & t & " WHERE Chain_No=@ChainNo")
            Next
        End Sub

    End Class

End Namespace
